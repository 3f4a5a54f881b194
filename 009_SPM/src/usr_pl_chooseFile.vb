''' <summary>
''' Wizard page for picking an .xls file. The chosen path is kept in m_fileName, which decides in
''' AllowNext whether the user may continue and is copied into the shared price-list object in
''' onGoNext.
''' </summary>
Public Class usr_pl_chooseFile
    Inherits AMS_Wizard.USR_Wizard

    Dim obj As CWiz_PriceListObject
    Dim m_fileName As String

    Private Sub usr_pl_chooseFile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        obj = m_process.DataObject

    End Sub

    Public Overrides ReadOnly Property LeftName() As String
        Get
            Return "File selection"
        End Get
    End Property

    Private Sub btn_import_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_import.Click
        Dim OpenFileDialog As New OpenFileDialog

        OpenFileDialog.Filter = "Excel file (*.xls)|*.xls"

        Dim DR As DialogResult = OpenFileDialog.ShowDialog

        If DR = Windows.Forms.DialogResult.OK Then
            m_fileName = OpenFileDialog.FileName
            Me.tbx_filename.Text = m_fileName
        Else
            ' A cancelled dialog keeps any earlier selection unchanged.
            Exit Sub
        End If
    End Sub

    Public Overrides Sub onGoNext()
        obj.FileName = m_fileName

    End Sub

    Public Overrides Function AllowNext() As Boolean
        ' m_fileName is Nothing until a file is picked, and VB's string "=" treats Nothing as
        ' equal to "", so an untouched page blocks Next.
        If m_fileName = "" Then

            EP.SetError(tbx_filename, "Please select an Excel file before continue")
            Return False
        Else
            EP.Clear()
            Return True
        End If

    End Function

    Public Overrides Sub EnterFromNext()
        ' Clears a leftover error marker when this page is entered again.
        EP.Clear()
    End Sub

End Class
