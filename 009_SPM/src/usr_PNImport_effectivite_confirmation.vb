' Confirmation page of the import wizard whose AllowNext always returns true, so it never blocks
' progress.
Imports SPM_Core.Module1
Imports TalvoVia

Public Class usr_PNImport_effectivite_confirmation
    Inherits AMS_Wizard.USR_Wizard
    Private m_result As List(Of CImportPN)
    Private obj As CWiz_importObject_PNImport
    Private m_pns As New ArrayList

    Public Overrides Function AllowNext() As Boolean
        Return True
    End Function

    Public Overrides Sub onGoNext()

    End Sub

    Public Overrides ReadOnly Property LeftName() As String
        Get
            Return "Confirm effectivity"
        End Get
    End Property

    Private Sub chk_notFound_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_notFound.CheckedChanged
        If chk_notFound.Checked Then
            ' Shows only rows whose Found column equals 0; unchecking removes the filter and shows
            ' every row again.
            Me.bind.Filter = "Found = 0"
        Else
            Me.bind.RemoveFilter()
        End If
    End Sub

End Class
