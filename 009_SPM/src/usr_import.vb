' Lets the user pick an .xls file and, when the wizard moves on, loads that file's data into the
' shared import object and shows its first table. The browse button stores the chosen path in
' m_filename. AllowNext blocks the move until a path exists. onGoNext reloads only when the path
' differs from the last one loaded, so going forward again with the same file keeps the current
' import.
Imports WelreRex
Public Class usr_import

    Private m_filename As String
    Private m_lastFileName As String


    Private Sub btn_import_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_import.Click
        Dim ofd As New OpenFileDialog
        ofd.Filter = "Excel file (*.xls)|*.xls"
        ' Cancelling returns without touching the previously chosen path.
        If ofd.ShowDialog = Windows.Forms.DialogResult.OK Then
            m_filename = ofd.FileName
            tbx_filename.Text = m_filename
        Else
            Exit Sub
        End If
    End Sub

    Public Overrides Sub EnterFromNext()
        EP.Clear()
    End Sub
    Public Overrides Sub onGoNext()
        Try
            ' When the file is unchanged, the import already in the data object is kept and
            ' nothing is cleared.
            If m_filename = m_lastFileName Then

                Return
            End If
            Dim dse As DataSet
            Dim wz_obj As CWiz_importObject = CType(Me.m_process.DataObject, CWiz_importObject)
            ' Data from an earlier import is cleared before the new file is loaded.
            wz_obj.clearFromImport()
            DebutAttente()

            CType(m_process.DataObject, CWiz_importObject).DtsRaw = CExcelWithSmartXLS.ImportDataTable(m_filename)
            ' AcceptChanges marks every loaded row as unchanged, so later row states show only
            ' edits made after the import.
            CType(m_process.DataObject, CWiz_importObject).DtsRaw.AcceptChanges()
            dse = CType(m_process.DataObject, CWiz_importObject).DtsRaw

            Bind.DataSource = dse
            Bind.DataMember = dse.Tables(0).TableName
            ' The path is recorded only after a successful load, so a failed import is retried on
            ' the next attempt.
            m_lastFileName = m_filename
        Finally
            FinAttente(False)
        End Try

    End Sub
    Public Overrides Function AllowNext() As Boolean
        ' m_filename is Nothing until a file is picked, and VB's = treats Nothing as equal to "",
        ' so this also catches that case.
        If m_filename = "" Then
            EP.SetError(tbx_filename, "Please select an Excel file before continue")
            Return False
        Else
            EP.Clear()
            Return True
        End If
    End Function
    Public Overrides ReadOnly Property LeftName() As String
        Get
            Return "File selection"
        End Get
    End Property
End Class
