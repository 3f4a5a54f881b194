' Lets the user pick a .rpt report from a subfolder of the configured report folder and choose a
' printer, then hands the choice back through properties once the dialog closes with OK or Cancel.
' On load it fills the report list from that subfolder and the printer list from the installed
' printers, and starts with the default printer selected. If the report folder setting is empty or
' the subfolder is absent, it shows a warning and sets Cancel. Callers read FileName and
' GetPrinter after the dialog returns.
Imports System.Drawing.Printing
Public Class Frm_SelectOnlyReport
    ''' <summary>
    ''' Subfolder name under K_REPORT_FOLDER, set by the constructor and used both to list reports
    ''' and to rebuild the full path in FileName.
    ''' </summary>
    Dim Folder As String

    Public Sub New(ByVal Folder As String)
        ' Cet appel est requis par le concepteur.
        InitializeComponent()
        Me.Folder = Folder
        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().

    End Sub

    Private Sub BTN_CANCEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_CANCEL.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub BTN_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_OK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Frm_SelectOnlyReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Module1.InitStyle(Me)
        If Constantes.K_REPORT_FOLDER <> "" Then
            Dim rDirInfo As New System.IO.DirectoryInfo(Constantes.K_REPORT_FOLDER & "\" & Me.Folder)
            If rDirInfo.Exists Then
                ' Binding FileInfo objects with DisplayMember "Name" shows bare file names, which
                ' FileName later joins back onto the folder path; an empty folder leaves the list
                ' empty, so FileName returns "".
                Dim rFileInfo() As System.IO.FileInfo = rDirInfo.GetFiles("*.rpt")
                Me.CBX_REPORT.DisplayMember = "Name"
                Me.CBX_REPORT.DataSource = rFileInfo
            Else
                Dim F As New FRM_InfoErreur(ressource.GetString("Title_Configuration"), ressource.GetString("Error_InvalidReportFolder"), 0, FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.Normal, False)
                F.ShowDialog()
                F.Dispose()
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
            End If
            Dim Printer As String

            ' A new PrintDocument carries the system's default printer settings, so its
            ' PrinterName gives the default printer to preselect.
            Dim t As New PrintDocument()
            Printer = t.PrinterSettings.PrinterName

            Dim ps As New System.Drawing.Printing.PrinterSettings

            For Each InstalledPrinter As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
                Me.CBX_PRINTER.Items.Add(InstalledPrinter)
            Next
            Me.CBX_PRINTER.Text = Printer
        Else
            Dim F As New FRM_InfoErreur(ressource.GetString("Title_Report"), ressource.GetString("Error_InvalidReportFolder"), 0, FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.Normal, False)
            F.ShowDialog()
            F.Dispose()
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    Public ReadOnly Property GetPrinter() As String
        Get
            ' Nothing means preview instead of printing, but it is also returned when no printer
            ' name is present, so callers cannot tell these apart.
            If Me.CHB_PRINT_PREVIEW.Checked Then
                Return Nothing
            Else
                If Me.CBX_PRINTER.Text <> "" Then
                    Return Me.CBX_PRINTER.Text
                Else

                    Return Nothing
                End If

            End If

        End Get
    End Property
    Public ReadOnly Property FileName() As String
        Get
            If Me.CBX_REPORT.Text <> "" Then
                ' With K_REPORT_FOLDER "R", Folder "Sales" and report "A.rpt", this returns
                ' "R\Sales\A.rpt".
                Return Constantes.K_REPORT_FOLDER & "\" & Me.Folder & "\" & Me.CBX_REPORT.Text
            Else
                Return ""
            End If
        End Get
    End Property
    Private Sub CHB_PRINT_PREVIEW_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHB_PRINT_PREVIEW.CheckedChanged
        ' While preview is checked the printer choice is disabled and its label hidden, matching
        ' GetPrinter ignoring the list.
        Me.CBX_PRINTER.Enabled = Not Me.CHB_PRINT_PREVIEW.Checked
        Me.LBL_PRINTER.Visible = Not Me.CHB_PRINT_PREVIEW.Checked
    End Sub
End Class
