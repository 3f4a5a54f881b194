''' <summary>
''' Lets the user pick an .xls file and, on moving on, loads it into the shared import object's raw
''' data set and binds the step's binding source to its first table. onGoNext reloads only when the
''' file name differs from the last one loaded, so stepping back and forward with the same file
''' keeps the data already read. m_lastFileName is set only after a load succeeds, so a failed
''' import is tried again next time.
''' </summary>
Public Class usr_PNImport_import_2

    Private m_filename As String, m_lastFileName As String


    Private Sub btn_import_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_import.Click
        Dim dlg As OpenFileDialog = New OpenFileDialog
        dlg.Filter = "Excel file (*.xls)|*.xls"
        If (dlg.ShowDialog = DialogResult.OK) Then
            m_filename = dlg.FileName
            tbx_filename.Text = m_filename
        Else
            ' Cancelling keeps any file chosen earlier.
            Return
        End If

    End Sub

    Public Overrides Sub EnterFromNext()
        EP.Clear()
    End Sub

    Public Overrides Sub onGoNext()
        Dim dtsR As DataSet

        Try

            If m_filename = m_lastFileName Then Return
            Dim obj As CWiz_importObject_PNImport
            obj = Me.m_process.DataObject()

            DebutAttente()

            CType(Me.m_process.DataObject, CWiz_importObject_PNImport).DtsRaw = WelreRex.CExcelWithSmartXLS.ImportDataTable(m_filename)
            CType(Me.m_process.DataObject, CWiz_importObject_PNImport).DtsRaw.AcceptChanges()

            dtsR = CType(Me.m_process.DataObject, CWiz_importObject_PNImport).DtsRaw
            Me.Bind.DataSource = dtsR

            Me.Bind.DataMember = dtsR.Tables(0).TableName

            m_lastFileName = m_filename

        Finally
            ' The wait state begun by DebutAttente ends even if the import throws.
            FinAttente(False)
        End Try


    End Sub

    Public Overrides Function AllowNext() As Boolean

        ' In Visual Basic, Nothing = "" is True, so a name never set also blocks the step.
        If m_filename = "" Then
            EP.SetError(tbx_filename, "Please select an Excel file before continue")
            Return False
        End If
        EP.Clear()
        Return True

    End Function


    Public Overrides ReadOnly Property LeftName() As String
        Get
            Return "File selection"
        End Get
    End Property
End Class
