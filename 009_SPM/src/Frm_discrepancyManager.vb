' Hosts a WPF discrepancy manager view inside a WinForms MDI child form through the element host
' eh. The constructor builds a DiscrepancyManagerViewModel, makes it the view's DataContext and
' subscribes to its events. Each event is answered here by opening a customer or vendor picker or
' a detail form, or by exporting a grid. The host stays hidden until Load, and when the form
' closes the view model is asked to update its descriptor.
Imports SPM_WPF
Imports FarPoint.Win.Spread
Imports SPM_Core
Imports WelreRex
Imports System.Windows.Forms.Integration
Imports LorneNo

Public Class Frm_discrepancyManager

#Region "Functions of Winform"

    ''' <summary>
    ''' Each call opens a new instance as a child of m_MDI, so several can be open at once.
    ''' </summary>
    Public Shared Sub ShowWin()
        Dim f As New Frm_discrepancyManager
        f.MdiParent = m_MDI
        f.Show()
    End Sub

#End Region

#Region "Code for WPF"

    Private vm As DiscrepancyManagerViewModel

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        'creation of view mode
        vm = New DiscrepancyManagerViewModel(rs_Site, rs_PN, DonneesStandard.WPFGridConfig, User, rs_Receipt)

        'on force le hvm
        With CType(eh.Child, DiscrepancyManagerView)
            ' The view model is built just above from shared data sources and the current User;
            ' making it the DataContext is what lets the view's bindings reach it.
            .DataContext = vm
        End With

        ' Hidden here and made visible in Load, so the WPF content is not shown before the form
        ' has loaded.
        eh.Visible = False
        eh.Child.InvalidateVisual()


        ' Every view model event this form answers is wired here, once, for the form's lifetime.
        AddHandler vm.Excel.ExcelEvent, AddressOf excel
        AddHandler vm.SetCustomerEvent, AddressOf setCustomer
        AddHandler vm.SetVendorEvent, AddressOf setVendor
        AddHandler vm.ViewReqEvent, AddressOf viewReq
        AddHandler vm.ViewPOEvent, AddressOf viewPO
        AddHandler vm.ViewItemEvent, AddressOf viewItem
        AddHandler vm.ViewCustomerEvent, AddressOf viewCustomer
        AddHandler vm.ViewVendorEvent, AddressOf viewVendor
        AddHandler vm.ViewPNEvent, AddressOf viewPN

    End Sub

    Private Sub setCustomer()

        Dim w As New frm_openTiers(frm_openTiers.eSearchMode.customer, False)
        ' Only an OK result copies both the id and the name into the view model; cancelling leaves
        ' the current customer as it was.
        If w.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            vm.IdCustomer = w.IdTiers
            vm.Customer = w.Tiers
        End If

    End Sub

    Private Sub setVendor()

        Dim w As New frm_openTiers(frm_openTiers.eSearchMode.vendor, False)
        ' As for the customer, an OK result sets the vendor id and name together.
        If w.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            vm.IdVendor = w.IdTiers
            vm.Vendor = w.Tiers
        End If

    End Sub

#Region "view method"
    Private Sub viewPN(ByVal idref As Integer)
        DebutAttente()
        Dim w As New FRM_PN
        w.IDPN = idref
        w.MdiParent = m_MDI
        ' The part number form is shown only when open returns True; FinAttente runs either way.
        If w.open Then w.Show()
        FinAttente(False)
    End Sub

    Private Sub viewReq(ByVal id As Integer)
        Dim w As New FRM_REQUISITION()
        w.IDRequisition = id
        w.MdiParent = m_MDI
        If w.open() Then w.Show()
    End Sub
    Private Sub viewPO(ByVal id As Integer)
        Dim w As New FRM_PO(SPM_Core.Module1.ModeOuverture.Modification, id)
        w.MdiParent = m_MDI
        If w.open() Then w.Show()
    End Sub
    Private Sub viewItem(ByVal id As Integer)
        Dim w As New frm_Item(id)
        w.MdiParent = m_MDI
        ' Unlike the other view methods, this form is shown without an open check.
        w.Show()
    End Sub
    Private Sub viewCustomer(ByVal id As Integer)
        Dim w As New FRM_CUSTOMER
        w.IDTiers = id
        w.MdiParent = m_MDI
        If w.open Then w.Show()

    End Sub
    Private Sub viewVendor(ByVal id As Integer)
        Dim w As New FRM_VENDOR
        w.IDTiers = id
        w.MdiParent = m_MDI
        If w.open Then w.Show()

    End Sub

#End Region

#Region "export"
    Private Sub excel(ByVal grid As Microsoft.Windows.Controls.DataGrid, ByVal gb As LorneNo.CGridBinderWPF)
        ' The grid and its binder arrive with the view model's Excel event and are passed on
        ' unchanged.
        CExcelWithSmartXLS.ExportGrid(grid, gb, "")
    End Sub
#End Region

#End Region

#Region "Events"

    Private Sub Frm_discrepancyManager_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs before the form closes, while vm is still in place.
        vm.updateDescriptor()
    End Sub

    Private Sub Frm_discrepancyManager_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        eh.Visible = True

    End Sub

#End Region

End Class
