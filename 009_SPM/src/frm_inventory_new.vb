Imports SPM_Core.Module1
Imports SPM_Core
Imports SPM_WPF
Imports System.Windows.Controls
Imports System.Windows.Forms.Integration
Imports LorneNo
Imports WelreRex

Public Class frm_inventory_new

    Private vm As InventaireViewModel

    Public Shared Sub ShowWin()
        Dim frm As New frm_inventory_new
        frm.MdiParent = m_MDI
        frm.Show()
    End Sub

    Sub New()

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' CREER LE VIEW-MODEL et le connecter à la vue
        ' ajouter le viewmodel comme datacontext dans la vue
        vm = New InventaireViewModel(rs_Site, rs_Store, DonneesStandard.WPFGridConfig)
        ' The designer sets Child to InventaireView1, so this implicit cast always holds.
        Dim iv As InventaireView = eh.Child
        iv.DataContext = vm

        ' Ajout pour rafraichir la vue
        eh.Visible = False
        iv.InvalidateVisual()

        ' gestion d'évènement
        AddHandler vm.ExcelEvent, AddressOf excel
        AddHandler vm.ViewPNEvent, AddressOf viewPN
        AddHandler vm.RefreshBySiteEvent, AddressOf refreshDataBySite
        AddHandler vm.RefreshByStoreEvent, AddressOf refreshDataByStore

    End Sub

    Private Sub viewPN(ByVal idref As Integer)
        DebutAttente()

        Dim frm As New FRM_PN
        frm.IDPN = idref
        frm.MdiParent = m_MDI
        ' The detail window is shown only when open returns True.
        If frm.open() Then frm.Show()

        FinAttente(False)
    End Sub

    Private Sub excel(ByVal grid As Microsoft.Windows.Controls.DataGrid, ByVal gb As CGridBinderWPF)
        CExcelWithSmartXLS.ExportGrid(grid, gb, "")
    End Sub

    Public Sub open()
        ' Restore a minimized window first so that Activate brings it back into view.
        If Me.WindowState = FormWindowState.Minimized Then Me.WindowState = FormWindowState.Normal
        Me.Show()
        Me.Activate()
    End Sub

    ''' <summary>
    ''' rafraichir le dataset à l'aide de l'id du site
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub refreshDataBySite(ByVal idSite As Integer, ByVal flagOnlyAccount As Boolean, ByVal inventoryDate As Date)

        Dim ds As DRADEREX_DBTools.CDatasetBinarySerializer = rs_Site.getStockInventoryBySite(idSite, flagOnlyAccount, inventoryDate)

        ' A fresh dataset on each refresh keeps earlier rows from accumulating.
        Dim dts As New TalvoVia.dts_getOutletInventory
        ds.ReadDataIntoDataSet(dts)

        vm.Data = dts

    End Sub
    ''' <summary>
    ''' rafraichir le dataset à l'aide de l'id du magasin
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub refreshDataByStore(ByVal idStore As Integer, ByVal inventoryDate As Date)


        Dim ds As DRADEREX_DBTools.CDatasetBinarySerializer = rs_Site.getStockInventoryByStore(idStore, inventoryDate)
        Dim dts As New TalvoVia.dts_getOutletInventory
        ds.ReadDataIntoDataSet(dts)

        vm.Data = dts

    End Sub

    Private Sub frm_inventory_new_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close and relies on vm having been set in the constructor.
        vm.updateDescriptor()
    End Sub

    Private Sub frm_inventory_new_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The host was hidden in the constructor; it is shown again only once the form loads, so
        ' removing this leaves the view invisible.
        eh.Visible = True
    End Sub
End Class
