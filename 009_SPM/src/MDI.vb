' Declares the state of the main Windows Forms window, which implements IDocManager: fixed toolbar
' positions, WithEvents references to its menus, toolbar buttons and hosted controls, and a few
' private helpers. Because every control field is WithEvents, any handler bound with a Handles
' clause is attached when the field is assigned and detached when it is replaced or set to
' Nothing. Three helpers are built by New initializers, so they exist as soon as the form is
' constructed. The VB alias imports Microsoft.VisualBasic so its functions can be called as
' VB.Left and similar, without clashing with the form's own members of the same names.
#Region " Imports "

Imports SPM_DBUpdater
Imports System.Data.SqlClient
Imports VB = Microsoft.VisualBasic
Imports VelveVik
Imports SPM.SECURITY
Imports System.ComponentModel
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports SPM.Menu

#End Region

Partial Public Class MDI
    Inherits System.Windows.Forms.Form
    Implements IDocManager

    ''' <summary>
    ''' Toolbar positions are compile-time constants, and each use gets the literal value, so
    ''' nothing here follows the toolbar if buttons are inserted, removed or reordered. The values
    ''' are not contiguous: 5, 10 to 15, 17, 18, 20, 22 and 26 have no constant. Adding a button
    ''' before position 6 would leave every later constant naming the wrong button until all of them
    ''' are renumbered by hand.
    ''' </summary>
    Const POS_BTN_NEW As Integer = 0
    Const POS_BTN_OPEN As Integer = 1
    Const POS_BTN_SAVE As Integer = 2
    Const POS_BTN_REFRESH As Integer = 3
    Const POS_BTN_PRINT As Integer = 4
    ''' <summary>
    ''' Position 5 is skipped, so QUOTATIONS is 6 rather than following PRINT at 4.
    ''' </summary>
    Const POS_BTN_QUOTATIONS As Integer = 6
    Const POS_BTN_REQUISITIONS As Integer = 7
    Const POS_BTN_RFQ As Integer = 8
    Const POS_BTN_PO As Integer = 9
    ''' <summary>
    ''' Positions 10 to 15 have no constant, so CONTACTS jumps from PO at 9 to 16.
    ''' </summary>
    Const POS_BTN_CONTACTS As Integer = 16
    Const POS_BTN_STORES As Integer = 19
    Const POS_BTN_PN As Integer = 21
    ''' <summary>
    ''' GENERALDATA, PERSONNALDATA and EXCHANGERATE take the consecutive positions 23, 24 and 25.
    ''' Any button placed between them would shift the last two.
    ''' </summary>
    Const POS_BTN_GENERALDATA As Integer = 23
    Const POS_BTN_PERSONNALDATA As Integer = 24
    Const POS_BTN_EXCHANGERATE As Integer = 25
    ''' <summary>
    ''' Position 26 is skipped. OpenWeb and SpmNotes at 27 and 28 are the highest positions
    ''' declared.
    ''' </summary>
    Const POS_BTN_OpenWeb As Integer = 27
    Const POS_BTN_SpmNotes As Integer = 28

    ''' <summary>
    ''' Each menu field is Friend, so any code in the same assembly can reach it, not only this
    ''' form. Giving one of these fields a new MenuItem moves every Handles-bound handler to that
    ''' new item.
    ''' </summary>
    Friend WithEvents MNU_RECENT_DOC As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_BCE_ExchangeRatesImport As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_smtp As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_stockimport As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_REMINDER As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_rep As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_rep_new As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_rep_newReq As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_rep_open As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_rep_openReq As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_binNumberManagement As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_rep_list As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_rep_listReq As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_rep_newRO As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_rep_openRO As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_rep_listRO As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents ctx_searchVendorFromPN As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_exc_newFlatClient As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem15 As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_exc_listFlatClient As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_exc_flatClientCost As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_exc_listEO As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_telemaintenance As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem16 As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_exc_openExc As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_exc_openEO As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_statistics_process As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_statistics_vendor As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem19 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem20 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem22 As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_pricelistimport As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_ACC_New_Accounting As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_New_Vendor_Invoice As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_Acc_New_Customer_Invoice As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem23 As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_List As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_Acc_Liste_VENDORINVOICE As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_Acc_Liste_CustomerInvoice As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem30 As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_Acc_Liste_VendorCN As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_Accc_Liste_CustomerCN As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_wo_sep As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_wo As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_wo_new As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_wo_open As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_wo_list As System.Windows.Forms.MenuItem
    Friend WithEvents ctx_accounting_sep As System.Windows.Forms.MenuItem
    Friend WithEvents ctx_accounting_annualBreak As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_generaldata As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_format As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_pnimport As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_sendmessage As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_STOCKANALYSIS As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem24 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem27 As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_NEW_THIRD As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_NEW_THIRD_SEPARATOR As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_NEW_CUSTOMER As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_NEW_VENDOR As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_NEW_CONTACT As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_NEW_FORWARDING_AGENT As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_EXCLUSIVITY As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_COMPENSATION As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_CLOSE_ALL As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_supplierLeadtimeAnalysis As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem25 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem32 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem33 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem28 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem31 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem34 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem35 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem36 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem37 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem38 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem39 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem40 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem41 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem42 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem43 As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_LICENCE As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem44 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem45 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem46 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem47 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem48 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem49 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem50 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem51 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem52 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem53 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem54 As System.Windows.Forms.MenuItem
    Friend WithEvents ctx_open_customer As System.Windows.Forms.MenuItem
    Friend WithEvents ctx_open_vendor As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_PICKING As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' This field's type is SPM.USR_RecentDoc rather than a standard Windows Forms control, and it
    ''' is declared WithEvents, so its events can be handled with Handles clauses like any other
    ''' control here.
    ''' </summary>
    Friend WithEvents UsR_RecentDoc1 As SPM.USR_RecentDoc
    Friend WithEvents mnu_barometer As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_vendorCertifications As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_rf As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_RF_NEW As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_RF_OPEN As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_RF_LIST As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_dn As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_DN_NEW As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_DN_OPEN As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_DN_LIST As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_packingList As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_PACKINGLIST_NEW As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem55 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' An ElementHost places a WPF element inside this Windows Forms window, so the project depends
    ''' on the WindowsFormsIntegration and WPF assemblies.
    ''' </summary>
    Friend WithEvents ElementHost1 As System.Windows.Forms.Integration.ElementHost
    Friend WithEvents mnu_PackageReceipt As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_customer_invoice_status As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem56 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem57 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem58 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem59 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Button1 and Button2 are the only plain Button fields. All other commands are MenuItem or
    ''' ToolBarButton fields.
    ''' </summary>
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents MenuItem61 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem60 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' This is the last field declared outside the designer region. Fields from here down to the
    ''' region's end follow the same WithEvents pattern.
    ''' </summary>
    Friend WithEvents Button2 As System.Windows.Forms.Button
#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' In the standard designer pattern, components such as the ToolTip and ImageList are added to
    ''' this container, so disposing the container releases all of them together.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' MainMenu, MenuItem, ToolBar and ContextMenu are the classic Windows Forms menu and toolbar
    ''' classes, not MenuStrip or ToolStrip. The two families do not share item types, so any item
    ''' moved between them must be rebuilt.
    ''' </summary>
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MNU_STOCK As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_THIRD As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_WINDOWS As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A classic ToolBar raises a single ButtonClick event carrying the clicked ToolBarButton. A
    ''' handler therefore has to tell buttons apart by reference or by position in the Buttons
    ''' collection, and a position only stays valid while the button order stays fixed.
    ''' </summary>
    Friend WithEvents TLB_TOOLBAR As System.Windows.Forms.ToolBar
    Friend WithEvents MNU_PN As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_CUSTOMERS As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_CASCADE As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_TILE As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_PARAMETERS As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_USER As System.Windows.Forms.MenuItem
    Friend WithEvents MenuExtender1 As VelveVik.MenuExtender
    Friend WithEvents MNU_AIDE As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_HELP As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_APROPOS As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_CONTACTS As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_SITES As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Each toolbar button is declared as its own field, which lets code compare the clicked button
    ''' by reference instead of relying on a numeric position.
    ''' </summary>
    Friend WithEvents TLB_BTN_PN As System.Windows.Forms.ToolBarButton
    Friend WithEvents TLB_BTN_CUSTOMERS As System.Windows.Forms.ToolBarButton
    Friend WithEvents TLB_BTN_GENERALDATA As System.Windows.Forms.ToolBarButton
    Friend WithEvents TLB_BTN_CONTACTS As System.Windows.Forms.ToolBarButton
    Friend WithEvents MNU_STORES As System.Windows.Forms.MenuItem
    Friend WithEvents TLB_BTN_SITES As System.Windows.Forms.ToolBarButton
    Friend WithEvents TLB_BTN_STORES As System.Windows.Forms.ToolBarButton
    Friend WithEvents MNU_PERSONNAL_DATA As System.Windows.Forms.MenuItem
    Friend WithEvents TLB_BTN_REQUISITIONS As System.Windows.Forms.ToolBarButton
    Friend WithEvents TLB_BTN_RFQ As System.Windows.Forms.ToolBarButton
    Friend WithEvents MNU_CHANGEPWD As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_FORWARDAGENTS As System.Windows.Forms.MenuItem
    Friend WithEvents TLB_BTN_FORWARDAGENTS As System.Windows.Forms.ToolBarButton
    Friend WithEvents TLB_BTN_EXCHANGERATE As System.Windows.Forms.ToolBarButton
    Friend WithEvents TLB_SEPARATOR1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TLB_SEPARATOR2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TLB_SEPARATOR3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TLB_BTN_PERSONNALDATA As System.Windows.Forms.ToolBarButton
    Friend WithEvents TLB_BTN_PO As System.Windows.Forms.ToolBarButton
    Friend WithEvents MNU_CURRENCYCONVERT As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_TOOLS As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' One ToolTip component can supply tips for many controls. Each control's text is registered
    ''' on this instance rather than on the control itself.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents MNU_MENU As System.Windows.Forms.MenuItem
    Friend WithEvents TLB_BTN_RECEIPT As System.Windows.Forms.ToolBarButton
    Friend WithEvents MNU_VENDORS As System.Windows.Forms.MenuItem
    Friend WithEvents TLB_BTN_VENDORS As System.Windows.Forms.ToolBarButton
    Friend WithEvents CTXMNU_QUERIES As System.Windows.Forms.MenuItem
    Friend WithEvents TLB_BTN_DELIVERY As System.Windows.Forms.ToolBarButton
    Friend WithEvents MNU_ACCOUNTING As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A classic ToolBar shows button images by ImageIndex into an assigned ImageList. Reordering
    ''' the images changes which picture each button shows without any change to the buttons.
    ''' </summary>
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents MNU_INVENTORY As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_PN_PUBLICATION_LIST As System.Windows.Forms.MenuItem
    Friend WithEvents TLB_BTN_QUOTATIONS As System.Windows.Forms.ToolBarButton
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_EXCHANGERATE As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_PN_NEW As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_PN_OPEN As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_PN_LIST As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_STATISTICS As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_DISCREPANCY As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_Open As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_Refresh As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_Save As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_Print As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_Cancel As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_Close As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem18 As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_New As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_NewQuotation As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_NewRFQ As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_NewReq As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_NewPO As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_NewReceipt As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_NewDelivery As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem21 As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_OpenQuotation As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_OpenRFQ As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem26 As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_OpenReq As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_OpenPO As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem29 As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_OpenReceipt As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_OpenDelivery As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_File2 As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_SEP As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_ListQuotation As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_ListFRQ As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_ListReq As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_ListPO As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem17 As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_ListReceipt As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_ListDelivery As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_Disco As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_Exit As System.Windows.Forms.MenuItem
    Friend WithEvents TLB_BTN_NEW As System.Windows.Forms.ToolBarButton
    Friend WithEvents TLB_BTN_OPEN As System.Windows.Forms.ToolBarButton
    Friend WithEvents TLB_BTN_SAVE As System.Windows.Forms.ToolBarButton
    Friend WithEvents TLB_BTN_REFRESH As System.Windows.Forms.ToolBarButton
    Friend WithEvents TLB_SEPARATOR0 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TLB_BTN_PRINT As System.Windows.Forms.ToolBarButton
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents CTX_QUOT As System.Windows.Forms.MenuItem
    Friend WithEvents CTX_RFQ As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' CTX_NEW is the only ContextMenu field here. The CTX_ fields around it are MenuItems, and
    ''' declaring them as fields does not by itself make them entries of this menu.
    ''' </summary>
    Friend WithEvents CTX_NEW As System.Windows.Forms.ContextMenu
    Friend WithEvents CTX_REQ As System.Windows.Forms.MenuItem
    Friend WithEvents CTX_PO2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents CTX_RF As System.Windows.Forms.MenuItem
    Friend WithEvents CTX_DN As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_ShortCuts As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_KitBuilder As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_WoNew As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_WoExisting As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_TestPOStatus As System.Windows.Forms.MenuItem
    Friend WithEvents MNU_POStatus As System.Windows.Forms.MenuItem
    Friend WithEvents TLB_BTN_POStatus As System.Windows.Forms.ToolBarButton
    Friend WithEvents TLB_OPENWEB As System.Windows.Forms.ToolBarButton
    Friend WithEvents TLB_BLOCNOTE As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents MNU_TESTBANDEPASSANTE As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' This is the last designer-declared field. Like the others, it is Nothing until the form's
    ''' controls are created and assigned.
    ''' </summary>
    Friend WithEvents ctxmnu_testcachelan As System.Windows.Forms.MenuItem
#End Region

    ''' <summary>
    ''' Holds at most one instance for this window, created with it: closing the converter only
    ''' hides it, so open() shows the same one again.
    ''' </summary>
    Private frm_calculDevise As New FRM_CalculDevise
    ''' <summary>
    ''' Public and never initialized here, so it reads 0 until something assigns it. Readers cannot
    ''' tell "never set" apart from a document type coded as 0.
    ''' </summary>
    Public lastNewDocType As Integer
    ''' <summary>
    ''' Has no initializer, unlike the other helper forms, so it stays Nothing until assigned. Any
    ''' use must check for Nothing or create the instance first.
    ''' </summary>
    Private m_frmBarometreMagasin As frm_barometreMagasin
    ''' <summary>
    ''' A Boolean field defaults to False, so the window starts out not flagged for disconnection.
    ''' </summary>
    Private Disconnect As Boolean
    ''' <summary>
    ''' Field initializers run in declaration order, after the base constructor call and before the
    ''' rest of the constructor body. That means the converter is created before this note form, and
    ''' this one before the session checker. A form closed with Close after Show is disposed, and
    ''' showing that same instance again raises ObjectDisposedException. Reusing this single
    ''' instance therefore depends on hiding it rather than closing it.
    ''' </summary>
    Private m_frmBlocnote As New FRM_BlockNote
    ''' <summary>
    ''' The session check, started by the load; created with the window, after the standard data
    ''' (its interval is a constant of DonneesStandard).
    ''' </summary>
    Private m_serverChecker As New CServerChecker

End Class
