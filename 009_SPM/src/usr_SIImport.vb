' Lets the user choose an .xls file and, when Next is pressed, loads it into a new
' CWiz_StockImportObject that becomes the wizard's shared data object, then binds the first table
' of the loaded DataSet. AllowNext only checks that a file has been chosen. The actual import
' happens in onGoNext, and it is skipped when the chosen file is the one already loaded.
Imports PeldeRex
Imports WelreRex
Imports System.Windows.Forms

Public Class usr_SIImport

    Private m_filename As String
    Private m_lastFileName As String

    'Ouvre un navigateur afin de sÃ©lectionner le fichier excel Ã  importer
    Private Sub btn_import_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_import.Click

        Dim ofd As New OpenFileDialog

        ofd.Filter = "Excel file (*.xls)|*.xls"

        If (ofd.ShowDialog = Windows.Forms.DialogResult.OK) Then
            m_filename = ofd.FileName
            Me.tbx_filename.Text = m_filename
        Else
            Exit Sub
        End If
    End Sub

    Public Overrides Sub EnterFromNext()
        Me.EP.Clear()
    End Sub

    ' EvÃ¨nement automatique du clique sur Next : Importe le tableau excel dans le processObject
    Public Overrides Sub onGoNext()
        Try
            ' Choosing the same file again keeps the existing data object, so values set by later
            ' steps survive going back and forward.
            If Me.m_filename = Me.m_lastFileName Then
                Exit Sub
            End If

            ' A new object replaces the previous one, which discards every result gathered from an
            ' earlier file.
            m_process.DataObject = New CWiz_StockImportObject
            Dim process As CWiz_StockImportObject = CType(m_process.DataObject, CWiz_StockImportObject)
            process.clearFromImport()
            Module1.DebutAttente()

            CType(m_process.DataObject, CWiz_StockImportObject).DtsRaw = WelreRex.CExcelWithSmartXLS.ImportDataTable(Me.m_filename)
            CType(m_process.DataObject, CWiz_StockImportObject).DtsRaw.AcceptChanges()

            Dim dts As DataSet = CType(m_process.DataObject, CWiz_StockImportObject).DtsRaw

            Me.Bind.DataSource = dts
            Me.Bind.DataMember = dts.Tables(0).TableName

            ' The file name is recorded only after the import and binding succeed, so a failed
            ' import is retried on the next click.
            Me.m_lastFileName = Me.m_filename
        Finally
            ' The wait state is ended even when the import throws, and the exception still
            ' propagates to the caller.
            Module1.FinAttente(False)
        End Try
    End Sub

    Public Overrides Function AllowNext() As Boolean
        If Me.m_filename = "" Then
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
