''' <summary>
''' Hosts a WPF view in an MDI child and gives it a view model built from shared site, currency,
''' invoice and grid-configuration data. The view model's events drive Excel export and the opening
''' of an invoice window, and closing the form calls vm.updateDescriptor.
''' </summary>
Public Class frm_etatFacturation
    Dim vm As SPM_WPF.EtatFacturationViewModel

    Public Shared Sub ShowWin()
        Dim frm As New frm_etatFacturation
        frm.MdiParent = m_MDI
        frm.Show()
    End Sub

    Public Sub New()

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        Dim EtatFacturationView As SPM_WPF.EtatFacturationView

        vm = New SPM_WPF.EtatFacturationViewModel(SPM_Core.Module1.rs_Site, DonneesStandard.Devises, SPM_Core.Module1.rs_CustomerInvoice, DonneesStandard.WPFGridConfig)


        EtatFacturationView = CType(EH.Child, SPM_WPF.EtatFacturationView)

        EtatFacturationView.DataContext = vm

        ' Hidden here and shown again in the Load handler.
        EH.Visible = False

        AddHandler vm.Excel.ExcelEvent, AddressOf excel
        AddHandler vm.ViewInvoiceEvent, AddressOf viewInvoice

    End Sub


    Private Sub viewInvoice(ByVal id As Integer)

        DebutAttente()

        Dim frm As New frm_customerInvoice
        frm.IDFacture = id
        frm.MdiParent = m_MDI

        ' The invoice window is shown only when open() returns True; the wait state ends either
        ' way.
        If frm.open() Then
            frm.Show()
        End If

        FinAttente(False)
    End Sub

    Private Sub frm_etatFacturation_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        vm.updateDescriptor()

    End Sub

    Private Sub frm_etatFacturation_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        EH.Visible = True

    End Sub


    Private Sub excel(ByVal grid As Microsoft.Windows.Controls.DataGrid, ByVal gb As LorneNo.CGridBinderWPF)
        WelreRex.CExcelWithSmartXLS.ExportGrid(grid, gb, "")
    End Sub

End Class
