''' <summary>
''' The preview of a printed document: the report viewer (CRV_Viewer) holding the report set as
''' its ReportSource, inside the main window. ExportFileName is the name offered when the report
''' is saved; Print sends it to the printer chosen in the print dialog.
''' </summary>
Public Class FRM_Report
    Inherits System.Windows.Forms.Form

    Public WithEvents CRV_Viewer As New CrystalDecisions.Windows.Forms.CrystalReportViewer
    Private WithEvents TLB_REPORT As New ToolStrip
    Private WithEvents BTN_PRINT As New ToolStripButton
    Private m_ExportFileName As String
    Private FenParent As Form

    Public Sub New(ByVal Titre As String)
        MyBase.New()
        Me.Text = Titre
        Me.ClientSize = New Size(800, 600)
        BTN_PRINT.Text = "Print"
        TLB_REPORT.Items.Add(BTN_PRINT)
        CRV_Viewer.Dock = DockStyle.Fill
        Me.Controls.Add(CRV_Viewer)
        Me.Controls.Add(TLB_REPORT)
    End Sub

    Public Property ExportFileName() As String
        Get
            Return m_ExportFileName
        End Get
        Set(ByVal value As String)
            m_ExportFileName = value
        End Set
    End Property

    Public WriteOnly Property FenetreParent() As Form
        Set(ByVal value As Form)
            FenParent = value
        End Set
    End Property

    Private Sub BTN_PRINT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTN_PRINT.Click
        Dim Rapport As CrystalDecisions.CrystalReports.Engine.ReportDocument = TryCast(CRV_Viewer.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument)
        If Rapport Is Nothing Then Return
        Using dlg As New PrintDialog
            If dlg.ShowDialog(Me) = DialogResult.OK Then
                Rapport.PrintOptions.PrinterName = dlg.PrinterSettings.PrinterName
                Rapport.PrintToPrinter(1, False, 0, 0)
            End If
        End Using
    End Sub

End Class
