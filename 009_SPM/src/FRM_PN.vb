Imports SPM.CustomControls
Imports SPM.Messages
Imports TalvoVia
Imports PeldeRex

Partial Public Class FRM_PN
    Inherits Form
    Implements I_MdiDocument

#Region "Client variables"
    ''' <summary>
    ''' Both start as Nothing for each new form instance. Reading a member of either before it is
    ''' assigned throws NullReferenceException.
    ''' </summary>
    Dim PN As CPN
    ''' <summary>
    ''' Dim at class level gives Private access, so this field and the others declared with Dim are
    ''' visible only inside FRM_PN. PNSave has the same type as PN but is a separate field; if CPN
    ''' is a class, assigning one to the other shares one object rather than making a copy.
    ''' </summary>
    Dim PNSave As CPN
    ''' <summary>
    ''' An Integer starts at 0, which is also a valid first index, so a zero here cannot tell
    ''' whether the field was ever set.
    ''' </summary>
    Dim IndexInterchange As Integer
    Dim IndexKit As Integer
    ''' <summary>
    ''' The field has the same name as its type, so inside this class the bare name means the field.
    ''' The type must stay fully qualified, as written here.
    ''' </summary>
    Dim ModeOuverture As SPM_Core.Module1.ModeOuverture
    ''' <summary>
    ''' VB initialises fields to their defaults, so every flag in this block starts False for each
    ''' new form instance.
    ''' </summary>
    Dim Changement As Boolean
    ''' <summary>
    ''' Each flag below is its own field, so setting the general Changement does not set any
    ''' specific flag, and setting a specific one does not set Changement; code that needs both must
    ''' assign both.
    ''' </summary>
    Dim ChangementInterchange As Boolean
    Dim ChangementPotential As Boolean
    Dim ChangementKit As Boolean
    Dim ChangementUOM As Boolean
    Dim ChangementEffectivite As Boolean
    Dim ChangementCaracteristique As Boolean
    Dim ChangementDepots As Boolean
    Dim ChangementCatalogue As Boolean
    Dim ModifCatEnCours As Boolean
    Dim ConvertUOMBaseNeeded As Boolean
    ''' <summary>
    ''' Being a plain field, its value persists across event handlers; once set True it stays True,
    ''' for every later handler, until code resets it.
    ''' </summary>
    Dim ChargementEnCours As Boolean
    ''' <summary>
    ''' These arrays are Nothing until assigned. Arrays are reference types, so assigning one to its
    ''' Save partner makes both names point at the same array. Edits through either name then show
    ''' in both unless the elements are copied.
    ''' </summary>
    Dim EtatsPotentiels As Etat()
    ''' <summary>
    ''' Once allocated, a VB array keeps a fixed length. ReDim, or ReDim Preserve, builds a new
    ''' array object, so after either one this name no longer points at any array it shared with its
    ''' Save partner.
    ''' </summary>
    Dim EtatsInterchanges As Etat()
    Dim EtatsComponentsKit As Etat()
    Dim EtatsUOM As Etat()
    Dim EtatsEffectivites As Etat()
    Dim EtatsCaracteristiques As Etat()
    Dim EtatsDepots As Etat()
    Dim EtatsCatalogue As Etat()
    ''' <summary>
    ''' Each Save array matches the Etats array with the same suffix above. It only keeps an earlier
    ''' state if it refers to a different array object from its partner.
    ''' </summary>
    Dim EtatsPotentielsSave As Etat()
    ''' <summary>
    ''' Array.Clone gives a separate array of the same length with the elements copied shallowly: if
    ''' Etat is a structure each slot holds its own value, but if Etat is a class both arrays still
    ''' point at the same Etat objects.
    ''' </summary>
    Dim EtatsInterchangesSave As Etat()
    Dim EtatsComponentsKitSave As Etat()
    Dim EtatsUOMSave As Etat()
    Dim EtatsEffectivitesSave As Etat()
    Dim EtatsCaracteristiquesSave As Etat()
    Dim EtatsDepotsSave As Etat()
    Dim EtatsCatalogueSave As Etat()

    ''' <summary>
    ''' These start False for every new instance and keep whatever value code last gave them for the
    ''' form's lifetime.
    ''' </summary>
    Dim TABSTORESDejaActive As Boolean
    ''' <summary>
    ''' Each flag is independent of the others and of the TabPage it is named after; nothing in
    ''' these declarations links a flag to a page.
    ''' </summary>
    Dim TABALTERNATEDejaActive As Boolean
    Dim TABPOTENTIALDejaActive As Boolean
    Dim TABKITDejaActive As Boolean
    Dim TABUOMDejaActive As Boolean
    Dim TABQUOTATIONDejaActive As Boolean
    Dim TABREQUISITIONDejaActive As Boolean
    Dim TABRFQDejaActive As Boolean
    Dim TABPODejaActive As Boolean
    Dim TABVENDORSDejaActive As Boolean
    Dim TABHISTORYDejaActive As Boolean
    Dim TABCHARACTERISTICDejaActive As Boolean
    ''' <summary>
    ''' VB identifiers ignore case, so tabCustomerInvoiceDejaActive and TABCUSTOMERINVOICEDEJAACTIVE
    ''' name this same field, and declaring another field that differs only in case would not
    ''' compile.
    ''' </summary>
    Dim tabCustomerInvoiceDejaActive As Boolean
    Dim tabVendorInvoiceDejaActive As Boolean
    Dim TabPicturesDejaActive As Boolean
#End Region

#Region "Client Variable spécifiques à TAB_Order"
    ''' <summary>
    ''' WithEvents lets Handles clauses in this class receive this combo's events. Assigning a new
    ''' instance unhooks the handlers from the old object and hooks them to the new one, and setting
    ''' it to Nothing unhooks them.
    ''' </summary>
    Dim WithEvents ComboSpreadQuotationStatusFiltre As CSpreadCombo
    ''' <summary>
    ''' WithEvents accepts only class or interface types, so CSpreadCombo is a reference type and
    ''' two fields can hold the same instance; if they do, that object's events reach the Handles
    ''' clauses of both fields.
    ''' </summary>
    Dim WithEvents ComboSpreadRequisitionStatusFiltre As CSpreadCombo
    Dim WithEvents ComboSpreadRFQStatusFiltre As CSpreadCombo
    Dim WithEvents ComboSpreadPOStatusFiltre As CSpreadCombo
#End Region

#Region "Client Variable spécifique à priceList"
    ''' <summary>
    ''' The same WithEvents rule applies: replacing any of these combos moves its Handles handlers
    ''' to the new object.
    ''' </summary>
    Dim WithEvents ComboSpreadPriceListCond As CSpreadCombo
    ''' <summary>
    ''' Each combo and its Filtre twin are separate fields, so replacing one leaves the other's
    ''' handlers attached to its own object.
    ''' </summary>
    Dim WithEvents ComboSpreadPriceListCondFiltre As CSpreadCombo
    Dim WithEvents ComboSpreadPriceListUOM As CSpreadCombo
    Dim WithEvents ComboSpreadPriceListUOMFiltre As CSpreadCombo
    Dim WithEvents ComboSpreadPriceListCurrency As CSpreadCombo
    Dim WithEvents ComboSpreadPriceListCurrencyFiltre As CSpreadCombo
    ''' <summary>
    ''' Starts at 0 like every Integer field, so before any assignment it reads as 0 rather than as
    ''' a marker for no line.
    ''' </summary>
    Dim LignePriceList As Integer
#End Region

#Region "gb_history"
    ''' <summary>
    ''' Not declared WithEvents, so no Handles clause can bind to this binder's events; any handler
    ''' has to be attached with AddHandler and removed with RemoveHandler.
    ''' </summary>
    Dim m_gb_history As CGridBinder
    Dim m_selmanager_history As CDatagridviewSelectionManager
#End Region

    ''' <summary>
    ''' Its starting value is the default of SpreadActif: Nothing if that type is a class, or a zero
    ''' value if it is a structure or enum.
    ''' </summary>
    Dim Spread As SpreadActif
    ''' <summary>
    ''' Starts at 0 and, as an Integer, can never be Nothing, so a state of no active line can only
    ''' be shown by a value the code itself sets aside.
    ''' </summary>
    Dim IndexLigneActive As Integer
    ''' <summary>
    ''' This combo is WithEvents too, so its Handles handlers follow whatever instance is assigned
    ''' here.
    ''' </summary>
    Dim WithEvents ComboSpreadInterchangeRelation As CSpreadCombo

#Region "Client Variables"
    ''' <summary>
    ''' Typed as the base Form, so members of a more specific form class can be reached only after a
    ''' cast; TryCast gives Nothing when the object is of another type.
    ''' </summary>
    Dim FenParent As Form
    ''' <summary>
    ''' Both start as Nothing and must be created with New before Add or indexing. Items are stored
    ''' as Object.
    ''' </summary>
    Dim FenetresEnfants As ArrayList
    Dim TabCaracteristiques As ArrayList
    ''' <summary>
    ''' Each name has its own parentheses and the single As clause covers them all, so all five are
    ''' Integer arrays. None has bounds, so each stays Nothing until assigned or ReDim'd, and
    ''' indexing one before that throws NullReferenceException.
    ''' </summary>
    Dim IndexPotentiels(), IndexInterchanges(), IndexComponentsKit(), IndexUOM(), IndexEffectivites() As Integer
    ''' <summary>
    ''' These follow the same rule as the line above: three Integer arrays that are Nothing until
    ''' allocated.
    ''' </summary>
    Dim IndexCaracteristiques(), IndexDepots(), IndexCatalogue() As Integer
    ''' <summary>
    ''' One As clause covers both names, so both are ArrayList. Neither is created here, so both
    ''' stay Nothing until assigned with New. Their items come back as Object and need a cast.
    ''' </summary>
    Dim m_IDPrixCatFromIndex, m_IDRefFromIndex As ArrayList
    ''' <summary>
    ''' Starts at 0, so until assigned it reads as the ID 0 rather than as no ID at all.
    ''' </summary>
    Dim m_oldBaseUOMid As Integer
    Dim m_droitConversionUOM As Boolean

#End Region

#Region "Standard member variable"
    ''' <summary>
    ''' Handles clauses bind to these fields by name, so renaming one means renaming every Handles
    ''' clause that names it. Friend makes them reachable from any code in the same assembly.
    ''' </summary>
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents chb_rotable As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' MenuItem is the item type of the ContextMenu and MainMenu classes; it cannot be added to a
    ''' ContextMenuStrip, whose items are ToolStrip items such as the ctx_history entries below.
    ''' </summary>
    Friend WithEvents CTXMNU_KIT_RANG_UP As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_KIT_RANG_DOWN As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents ctx_store_details_available As System.Windows.Forms.MenuItem
    Friend WithEvents ctx_store_details_notavailable As System.Windows.Forms.MenuItem
#End Region

#Region "Changement Base Unit Variable"
    ''' <summary>
    ''' Its starting value is the default of typeChangementUOM: Nothing for a class, or a zero value
    ''' for a structure or enum.
    ''' </summary>
    Dim m_typeChangementUOM As typeChangementUOM
#End Region
    Friend WithEvents TAB_PICTURES As System.Windows.Forms.TabPage
    Friend WithEvents UsR_PictureList1 As USR_PictureList
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents ctx_pictures As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A standard DataGridView rather than one of the FpSpread grids; the binder and selection
    ''' manager in the gb_history region are separate fields, and nothing in these declarations
    ''' attaches them to this grid.
    ''' </summary>
    Friend WithEvents gv_history As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' A ContextMenuStrip whose ToolStripMenuItem fields mirror the MenuItem fields of
    ''' CTXMNU_HISTORY; they are different objects, so a Handles clause on one never fires for a
    ''' click on the other.
    ''' </summary>
    Friend WithEvents ctx_history As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctx_history_order As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctx_history_order_view As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctx_history_receipt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctx_history_receipt_view As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctx_history_delivery As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctx_history_delivery_view As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A SplitContainer has two panels, Panel1 and Panel2, each holding its own child controls,
    ''' with the split position shared between them.
    ''' </summary>
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents ctx_history_item As System.Windows.Forms.MenuItem
    Friend WithEvents ctx_detail_item As System.Windows.Forms.MenuItem
    Dim m_allowAvailable As Boolean
    Dim m_idIsSupplier As Integer

    ''' <summary>
    ''' These are Public instance fields, so any code holding a reference to this form can read or
    ''' overwrite them. Renaming or retyping one changes what that code compiles against.
    ''' </summary>
    Public SAVE_FPS_COL_PN_KIT_RANG As Integer
    Public SAVE_FPS_COL_PN_KIT_INDEX As Integer
    Public SAVE_FPS_COL_PN_KIT_IDREF As Integer
    Public SAVE_FPS_COL_PN_KIT_PN As Integer
    Public SAVE_FPS_COL_PN_KIT_QTY As Integer
    Public SAVE_FPS_COL_PN_KIT_UOM As Integer
    Public SAVE_FPS_COL_PN_KIT_CHARACTERISTIC As Integer
    ''' <summary>
    ''' Public like the SAVE_ fields above it, and likewise starting at 0 for each new form.
    ''' </summary>
    Public FPS_COL_PN_KIT_NBCHARACTERISTIC As Integer

    ''' <summary>
    ''' IContainer is the type that components such as Timer and ImageList accept in their
    ''' constructors, letting one Dispose call on the container release them together; the field is
    ''' Nothing until created.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Friend WithEvents LBL_PN As System.Windows.Forms.Label
    Friend WithEvents LBL_FAMILY As System.Windows.Forms.Label
    Friend WithEvents TBX_PN As System.Windows.Forms.TextBox
    Friend WithEvents LBL_DESCRIPTION As System.Windows.Forms.Label
    Friend WithEvents TAB_HISTORY As System.Windows.Forms.TabPage
    Friend WithEvents TAB_KIT As System.Windows.Forms.TabPage
    Friend WithEvents TAB_POTENTIALS As System.Windows.Forms.TabPage
    Friend WithEvents LBL_NEW As System.Windows.Forms.Label
    Friend WithEvents TBX_NEW As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A TabPage field alone shows nothing; a page appears only once it is in a TabControl's
    ''' TabPages collection, and a control has one parent, so one page cannot sit in two tab
    ''' controls at once.
    ''' </summary>
    Friend WithEvents TAB_PN As System.Windows.Forms.TabControl
    Friend WithEvents LBL_OVERHAULED As System.Windows.Forms.Label
    Friend WithEvents LBL_INSPECTION As System.Windows.Forms.Label
    Friend WithEvents LBL_MAINTENANCE As System.Windows.Forms.Label
    ''' <summary>
    ''' A RichTextBox keeps plain text in Text and the formatted markup in Rtf; the two strings
    ''' differ, so saving one and later loading it as the other loses or garbles formatting.
    ''' </summary>
    Friend WithEvents RTB_POTENTIALS_COMMENT As System.Windows.Forms.RichTextBox
    Friend WithEvents TBX_OVERHAULED As System.Windows.Forms.TextBox
    Friend WithEvents TBX_INSPECTION As System.Windows.Forms.TextBox
    Friend WithEvents TBX_MAINTENANCE As System.Windows.Forms.TextBox
    Friend WithEvents LBL_POTENTIALS_COMMENT As System.Windows.Forms.Label
    ''' <summary>
    ''' Each ComboBox has its own items and selection, and SelectedIndex is -1 while nothing is
    ''' selected.
    ''' </summary>
    Friend WithEvents CBX_FAMILY As System.Windows.Forms.ComboBox
    Friend WithEvents CBX_NEW As System.Windows.Forms.ComboBox
    Friend WithEvents CBX_OVERHAULED As System.Windows.Forms.ComboBox
    Friend WithEvents CBX_INSPECTION As System.Windows.Forms.ComboBox
    Friend WithEvents CBX_MAINTENANCE As System.Windows.Forms.ComboBox
    Friend WithEvents TAB_STORES As System.Windows.Forms.TabPage
    Friend WithEvents TBX_STOCK_QTY As System.Windows.Forms.TextBox
    Friend WithEvents TBX_ORD_QTY As System.Windows.Forms.TextBox
    Friend WithEvents LBL_ORD_QTY As System.Windows.Forms.Label
    Friend WithEvents TBX_RES_QTY As System.Windows.Forms.TextBox
    Friend WithEvents LBL_RES_QTY As System.Windows.Forms.Label
    ''' <summary>
    ''' An FpSpread shows the SheetView objects in its Sheets collection; the matching _Sheet1 field
    ''' is a separate reference, so it is the displayed sheet only if that same object is in the
    ''' collection.
    ''' </summary>
    Friend WithEvents FPS_STORES_DETAILS As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_STORES_DETAILS_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FPS_STORES As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_STORES_Sheet1 As FarPoint.Win.Spread.SheetView
    ''' <summary>
    ''' Each spread pairs with its _Sheet1 field by name alone; FPS_KIT_Sheet1 is declared here,
    ''' apart from FPS_KIT, and no declaration links the two.
    ''' </summary>
    Friend WithEvents FPS_KIT_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FPS_QUOTATION As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_QUOTATION_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FPS_RFQ As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_RFQ_Sheet1 As FarPoint.Win.Spread.SheetView
    ''' <summary>
    ''' The field has the same name as its type, so inside this class the bare name refers to this
    ''' field. That is why the declaration spells the type out in full.
    ''' </summary>
    Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents CTXMNU_KIT As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_KIT_ADD As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_KIT_NEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_KIT_REMOVE As System.Windows.Forms.MenuItem
    Friend WithEvents MenuExtender1 As VelveVik.MenuExtender
    Friend WithEvents CTXMNU_KIT_VIEW As System.Windows.Forms.MenuItem
    Friend WithEvents TBX_DESCRIPTION As System.Windows.Forms.TextBox
    Friend WithEvents BTN_DESCRIPTION As System.Windows.Forms.Button
    Friend WithEvents FPS_KIT_FILTRE As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_KIT_FILTRE_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FPS_KIT As FarPoint.Win.Spread.FpSpread
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread through the message loop, so its handler
    ''' can read these controls and flags without locking, but a slow handler freezes the form while
    ''' it runs.
    ''' </summary>
    Friend WithEvents Timer_Kit As System.Windows.Forms.Timer
    Friend WithEvents CTXMNU_KIT_DISPLAYALL As System.Windows.Forms.MenuItem
    Friend WithEvents TAB_ALTERNATE As System.Windows.Forms.TabPage
    Friend WithEvents FPS_ALTERNATE As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_ALTERNATE_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FPS_ALTERNATE_FILTRE As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_ALTERNATE_FILTRE_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents CTXMNU_ALTERNATE As System.Windows.Forms.ContextMenu
    ''' <summary>
    ''' Each timer has its own Interval and Enabled state, and Tick fires only while Enabled is
    ''' True; stopping one timer does not stop the others.
    ''' </summary>
    Friend WithEvents Timer_Alternate As System.Windows.Forms.Timer
    Friend WithEvents CTXMNU_ALTERNATE_VIEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_ALTERNATE_ADD As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_ALTERNATE_NEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_ALTERNATE_REMOVE As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_ALTERNATE_DISPLAYALL As System.Windows.Forms.MenuItem
    Friend WithEvents FPS_ALTERNATE2 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_ALTERNATE2_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents TAB_UOM As System.Windows.Forms.TabPage
    Friend WithEvents FPS_UOM As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_UOM_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents CTXMNU_UOM As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_UOM_ADD As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_UOM_REMOVE As System.Windows.Forms.MenuItem
    Friend WithEvents LBL_BASEUNIT As System.Windows.Forms.Label
    Friend WithEvents FPS_QUOTATION_FILTRE As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_QUOTATION_FILTRE_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Timer_Quotation As System.Windows.Forms.Timer
    Friend WithEvents CTXMNU_QUOTATION As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_QUOTATION_QUOT As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_QUOTATION_VIEWQUOT As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_QUOTATION_DISPLAYALL As System.Windows.Forms.MenuItem
    Friend WithEvents Timer_CustOrders As System.Windows.Forms.Timer
    Friend WithEvents CTXMNU_STORES As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_STORES_ADD As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_STORES_REMOVE As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_STORES_STORE As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_STORES_VIEWSTORE As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_STORES_MODIFYSTORE As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A second TabControl, separate from TAB_PN; each TabPage field that follows belongs to
    ''' whichever of the two holds it in its TabPages collection.
    ''' </summary>
    Friend WithEvents TAB_ORDERS As System.Windows.Forms.TabControl
    Friend WithEvents TAB_QUOTATION As System.Windows.Forms.TabPage
    Friend WithEvents TAB_RFQ As System.Windows.Forms.TabPage
    Friend WithEvents TAB_DIMENSION As System.Windows.Forms.TabPage
    Friend WithEvents TBX_WIDTH As System.Windows.Forms.TextBox
    Friend WithEvents TBX_HEIGHT As System.Windows.Forms.TextBox
    Friend WithEvents TBX_LENGTH As System.Windows.Forms.TextBox
    Friend WithEvents TBX_WEIGHT As System.Windows.Forms.TextBox
    Friend WithEvents TBX_VOLWEIGHT As System.Windows.Forms.TextBox
    Friend WithEvents LBL_LENGTH As System.Windows.Forms.Label
    Friend WithEvents LBL_WEIGHT As System.Windows.Forms.Label
    Friend WithEvents LBL_VOLWEIGHT As System.Windows.Forms.Label
    Friend WithEvents TBX_VOLUME As System.Windows.Forms.TextBox
    Friend WithEvents LBL_VOLUME As System.Windows.Forms.Label
    Friend WithEvents LBL_VOLWEIGHT_UNIT As System.Windows.Forms.Label
    Friend WithEvents LBL_VOLUME_UNIT As System.Windows.Forms.Label
    Friend WithEvents CBX_DIM_UNIT As System.Windows.Forms.ComboBox
    Friend WithEvents CBX_WEIGHT_UNIT As System.Windows.Forms.ComboBox
    Friend WithEvents LBL_DIM_UNIT As System.Windows.Forms.Label
    Friend WithEvents FPS_RFQ_FILTRE As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_RFQ_FILTRE_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents CTXMNU_RFQ As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_RFQ_RFQ As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_RFQ_VIEWRFQ As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_RFQ_DISPLAYALL As System.Windows.Forms.MenuItem
    Friend WithEvents Timer_RFQ As System.Windows.Forms.Timer
    Friend WithEvents Splitter3 As System.Windows.Forms.Splitter
    ''' <summary>
    ''' A TreeView's SelectedNode is Nothing while no node is selected, so reading a member of it
    ''' then throws NullReferenceException.
    ''' </summary>
    Friend WithEvents TRV_SITESTORE As System.Windows.Forms.TreeView
    Friend WithEvents CTXMNU_HISTORY As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_HISTORY_ORDER As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_HISTORY_ORDER_VIEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_HISTORY_RECEIPT As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_HISTORY_RECEIPT_VIEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_HISTORY_DELIVERY As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_HISTORY_DELIVERY_VIEW As System.Windows.Forms.MenuItem
    Friend WithEvents TAB_VENDORS As System.Windows.Forms.TabPage
    Friend WithEvents Timer_Vendors As System.Windows.Forms.Timer
    Friend WithEvents TAB_PO As System.Windows.Forms.TabPage
    Friend WithEvents TAB_REQUISITION As System.Windows.Forms.TabPage
    Friend WithEvents CTXMNU_REQUISITION As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_REQUISITION_VIEWREQ As System.Windows.Forms.MenuItem
    Friend WithEvents FPS_REQUISITION As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_REQUISITION_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FPS_REQUISITION_FILTRE As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_REQUISITION_FILTRE_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FPS_PO As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_PO_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FPS_PO_FILTRE As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_PO_FILTRE_Sheet1 As FarPoint.Win.Spread.SheetView
    ''' <summary>
    ''' Radio buttons with AutoCheck exclude each other only among siblings in the same container,
    ''' so whether crate and box clear each other depends on which control holds them.
    ''' </summary>
    Friend WithEvents RDB_CRATE As System.Windows.Forms.RadioButton
    Friend WithEvents RDB_BOX As System.Windows.Forms.RadioButton
    Friend WithEvents TBX_NHA As System.Windows.Forms.TextBox
    Friend WithEvents LBL_NHA As System.Windows.Forms.Label
    Friend WithEvents LBL_MANUFACTURER As System.Windows.Forms.Label
    Friend WithEvents TAB_GENERALDATA As System.Windows.Forms.TabPage
    ''' <summary>
    ''' CheckBox.Checked is True for both the Checked and Indeterminate states, so code reading
    ''' Checked cannot tell those apart when ThreeState is on.
    ''' </summary>
    Friend WithEvents CHB_SERIALISED As System.Windows.Forms.CheckBox
    Friend WithEvents CHB_DANGER_GOODS As System.Windows.Forms.CheckBox
    Friend WithEvents CHB_REPAIRABLE As System.Windows.Forms.CheckBox
    Friend WithEvents CHB_SHELF_LIFE As System.Windows.Forms.CheckBox
    Friend WithEvents CHB_TOOL As System.Windows.Forms.CheckBox
    Friend WithEvents CHB_CALIBRATION As System.Windows.Forms.CheckBox
    Friend WithEvents CHB_INGREDIENT As System.Windows.Forms.CheckBox
    Friend WithEvents CHB_EXPIRY_TIME As System.Windows.Forms.CheckBox
    Friend WithEvents CHB_KIT As System.Windows.Forms.CheckBox
    Friend WithEvents LBL_ATA As System.Windows.Forms.Label
    Friend WithEvents CHB_ETOPS As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A GroupBox is a container, so radio buttons placed in it form an exclusive set of their own,
    ''' apart from radio buttons elsewhere on the form.
    ''' </summary>
    Friend WithEvents GBP_GONOGOGOIF As System.Windows.Forms.GroupBox
    Friend WithEvents RDB_GOIF As System.Windows.Forms.RadioButton
    Friend WithEvents RDB_NOGO As System.Windows.Forms.RadioButton
    Friend WithEvents RDB_GO As System.Windows.Forms.RadioButton
    Friend WithEvents GBP_CIVILMILITARYPART As System.Windows.Forms.GroupBox
    Friend WithEvents GBP_EFFECTIVITY As System.Windows.Forms.GroupBox
    Friend WithEvents FPS_EFFECTIVITY As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_EFFECTIVITY_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents CTXMNU_EFFECTIVITY As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_EFFECTIVITY_ADD As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_EFFECTIVITY_REMOVE As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' GPB_ here and GBP_ above are different spellings, so searching for every group box field by
    ''' name needs both prefixes.
    ''' </summary>
    Friend WithEvents GPB_ITEM As System.Windows.Forms.GroupBox
    Friend WithEvents GPB_BOX As System.Windows.Forms.GroupBox
    Friend WithEvents LBL_BOX_LENGTH As System.Windows.Forms.Label
    Friend WithEvents TBX_BOX_LENGTH As System.Windows.Forms.TextBox
    Friend WithEvents TBX_BOX_WEIGHT As System.Windows.Forms.TextBox
    Friend WithEvents TBX_BOX_VOLWEIGHT As System.Windows.Forms.TextBox
    Friend WithEvents LBL_BOX_WEIGHT As System.Windows.Forms.Label
    Friend WithEvents LBL_BOX_VOLWEIGHT As System.Windows.Forms.Label
    Friend WithEvents LBL_BOX_DIM_UNIT As System.Windows.Forms.Label
    Friend WithEvents LBL_BOX_VOLUME_UNIT As System.Windows.Forms.Label
    Friend WithEvents LBL_BOX_VOLWEIGHT_UNIT As System.Windows.Forms.Label
    Friend WithEvents CBX_BOX_WEIGHT_UNIT As System.Windows.Forms.ComboBox
    Friend WithEvents CBX_BOX_DIM_UNIT As System.Windows.Forms.ComboBox
    Friend WithEvents TBX_BOX_VOLUME As System.Windows.Forms.TextBox
    Friend WithEvents TBX_BOX_WIDTH As System.Windows.Forms.TextBox
    Friend WithEvents LBL_BOX_VOLUME As System.Windows.Forms.Label
    Friend WithEvents TBX_BOX_HEIGHT As System.Windows.Forms.TextBox
    Friend WithEvents TAB_CHARACTERISTIC As System.Windows.Forms.TabPage
    Friend WithEvents FPS_CHARACTERISTIC As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_CHARACTERISTIC_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents CTXMNU_CHARACTERISTIC As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_CHARACTERISTIC_ADD As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_CHARACTERISTIC_REMOVE As System.Windows.Forms.MenuItem
    Friend WithEvents TAB_OTHERDATA As System.Windows.Forms.TabPage
    Friend WithEvents LBL_MILSPEC As System.Windows.Forms.Label
    Friend WithEvents LBL_NATOSPEC As System.Windows.Forms.Label
    Friend WithEvents LBL_DOCUMENTATION As System.Windows.Forms.Label
    Friend WithEvents TBX_DOCNUMBER As System.Windows.Forms.TextBox
    Friend WithEvents LBL_DOCNUMBER As System.Windows.Forms.Label
    Friend WithEvents LBL_IMPORTLICENCE As System.Windows.Forms.Label
    Friend WithEvents LBL_CUSTOMTARIFFHEADING As System.Windows.Forms.Label
    Friend WithEvents LBL_OTHERSPEC As System.Windows.Forms.Label
    Friend WithEvents TBX_MILSPEC As System.Windows.Forms.TextBox
    Friend WithEvents BTN_MILSPEC As System.Windows.Forms.Button
    Friend WithEvents BTN_NATOSPEC As System.Windows.Forms.Button
    Friend WithEvents TBX_NATOSPEC As System.Windows.Forms.TextBox
    Friend WithEvents BTN_OTHERSPEC As System.Windows.Forms.Button
    Friend WithEvents TBX_OTHERSPEC As System.Windows.Forms.TextBox
    Friend WithEvents BTN_DOCUMENTATION As System.Windows.Forms.Button
    Friend WithEvents TBX_DOCUMENTATION As System.Windows.Forms.TextBox
    Friend WithEvents BTN_CUSTOMTARIFFHEADING As System.Windows.Forms.Button
    Friend WithEvents TBX_CUSTOMTARIFFHEADING As System.Windows.Forms.TextBox
    Friend WithEvents BTN_IMPORTLICENCE As System.Windows.Forms.Button
    Friend WithEvents TBX_IMPORTLICENCE As System.Windows.Forms.TextBox
    Friend WithEvents TBX_BASEUOM As System.Windows.Forms.TextBox
    Friend WithEvents BTN_BASEUOM As System.Windows.Forms.Button
    Friend WithEvents BTN_ATA As System.Windows.Forms.Button
    Friend WithEvents TBX_ATA As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Check boxes are never mutually exclusive, so the civil and military boxes can both be
    ''' checked, or both cleared, at the same time.
    ''' </summary>
    Friend WithEvents CHB_CIVILPART As System.Windows.Forms.CheckBox
    Friend WithEvents CHB_MILITARYPART As System.Windows.Forms.CheckBox
    Friend WithEvents Timer_PO As System.Windows.Forms.Timer
    Friend WithEvents CTXMNU_PO As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_PO_VIEWPO As System.Windows.Forms.MenuItem
    Friend WithEvents FPS_PRICELIST_FILTRE As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_PRICELIST_FILTRE_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents CTXMNU_PRICELIST As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_PRICELIST_VIEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_PRICELIST_ADD As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_PRICELIST_NEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_PRICELIST_SELECTALL As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_PRICELIST_REMOVE_SELECTION As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_PRICELIST_REMOVE_PN As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_PRICELIST_DISPLAYALL As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_QUOTATION_NEWQUOT As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_RFQ_NEWRFQ As System.Windows.Forms.MenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CHB_UNITCANBESPLIT As System.Windows.Forms.CheckBox
    Friend WithEvents CHB_UNITCANBECOMBINED As System.Windows.Forms.CheckBox
    Friend WithEvents CHB_SPLITGENERATESUBPN As System.Windows.Forms.CheckBox
    Friend WithEvents TAB_COMMENT As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Like RTB_POTENTIALS_COMMENT, this box holds plain text in Text and markup in Rtf, and the
    ''' two are not interchangeable.
    ''' </summary>
    Friend WithEvents RTB_COMMENT As System.Windows.Forms.RichTextBox
    Friend WithEvents TBX_DIS_QTY As System.Windows.Forms.TextBox
    Friend WithEvents LBL_DIS_QTY As System.Windows.Forms.Label
    Friend WithEvents BTN_SAVEREFRESHVENDORS As System.Windows.Forms.Button
    Friend WithEvents BTN_PRECITEM As System.Windows.Forms.Button
    Friend WithEvents BTN_NEXTITEM As System.Windows.Forms.Button
    Friend WithEvents LBL_STOCK_QTY As System.Windows.Forms.Label
    Friend WithEvents CTXMNU_STORE_DETAILS As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_STORE_DETAILS_MODIFYPRICE As System.Windows.Forms.MenuItem
    Friend WithEvents TAB_CUSTOMERINVOICE As System.Windows.Forms.TabPage
    Friend WithEvents TAB_VENDORINVOICE As System.Windows.Forms.TabPage
    Friend WithEvents FPS_PRICELIST As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_PRICELIST_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FPS_CUSTOMERINVOICE As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_CUSTOMERINVOICE_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FPS_VENDORINVOICE As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_VENDORINVOICE_Sheet1 As FarPoint.Win.Spread.SheetView
    ''' <summary>
    ''' The type is written fully qualified, so this declaration does not rely on the Imports at the
    ''' top of the file to resolve it.
    ''' </summary>
    Friend WithEvents TBX_Manufacturer As SPM_Core.CacheTools.Tiers.TextBoxTiers
    Friend WithEvents CTXMNU_CustomerInvoice As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_CustomerInvoice_View As System.Windows.Forms.MenuItem
    Friend WithEvents MenuExtender2 As VelveVik.MenuExtender
    Friend WithEvents CTXMNU_VendorInvoice As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_VendorInvoice_View As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' PRICELISTE has an extra E compared with the CTXMNU_PRICELIST fields above, so these are
    ''' distinct names and a search on either prefix misses the other group.
    ''' </summary>
    Friend WithEvents CTXMNU_PRICELISTE_VIEWWEBSITE As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_PRICELISTE_WEBSPM As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_PRICELISTE_WEBBROWSER As System.Windows.Forms.MenuItem
    Friend WithEvents BTN_CONVERTUOMBASE As System.Windows.Forms.Button
    Friend WithEvents CTXMNU_STORE_DETAILS_BookingParts As System.Windows.Forms.MenuItem

    ''' <summary>
    ''' These start at False or 0 for each new instance, like every other field here.
    ''' </summary>
    Dim uomBaseUsed As Boolean
    Dim m_chbRep As Boolean
    Dim lastindexLigne As Integer
    Dim m_oldEtatCtxmnu_UOM_Remove As Boolean
    ''' <summary>
    ''' The lines whose availability for sale was changed in the stores tab, sent on the next save.
    ''' </summary>
    Dim m_availableforsale As New List(Of RSReceipt.sAvailableForSale)
    ''' <summary>
    ''' Kept apart from the list above: clearing m_availableforsale does not reset this flag, and
    ''' resetting the flag does not empty the list, so each needs its own reset.
    ''' </summary>
    Dim m_changementAvailableforSale As Boolean
End Class
