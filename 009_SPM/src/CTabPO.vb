' Declares the fields, events and designer-placed child controls of a Windows Forms UserControl
' built around FarPoint Spread grids, tab pages, address text boxes and classic context menus.
' Several fields come in pairs of the same type, one plain and one with a Save suffix. The per-row
' state arrays sit beside integer index arrays of the same declared shape. The SAVE_ column
' positions are Public and are copied from grid column constants each time an instance is created.
' Every array and object field starts as Nothing and every flag as False, so each must be
' allocated or set before it is read.
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports System.Windows.Forms

Partial Public Class CTabPO
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' PO and POSave share the type TalvoVia.CPO and both start as Nothing, so either must be
    ''' assigned before any of its members is used.
    ''' </summary>
    Private PO As TalvoVia.CPO
    Private POSave As TalvoVia.CPO
    ''' <summary>
    ''' The field has the same name as the type it is declared with, so inside this class an
    ''' unqualified ModeOuverture refers to the field and the type must be written with its
    ''' SPM_Core.Module1 qualifier.
    ''' </summary>
    Private ModeOuverture As SPM_Core.Module1.ModeOuverture
    ''' <summary>
    ''' These Boolean flags get no initial value here, so each starts as False for every new
    ''' instance and stays False until some code sets it.
    ''' </summary>
    Private InterSite As Boolean
    Private AEditer As Boolean

    Private ChargementEnCours As Boolean
    Private ModificationEnCours As Boolean
    Private Changement As Boolean
    Private ChangementCoordLiv As Boolean
    Private ChangementCoordFact As Boolean
    Private ChangementContact As Boolean
    Private ChangementTransitaire As Boolean
    Private ChangementPO As Boolean
    Private ChangementCommentaires As Boolean
    ''' <summary>
    ''' EtatsLignes, EtatsContacts and their Save counterparts are declared without bounds, so each
    ''' is Nothing and has no Length until a ReDim or an assignment gives it elements; reading
    ''' Length or an element before then throws.
    ''' </summary>
    Private EtatsLignes() As Module1.Etat
    Private EtatsLignesSave() As Module1.Etat
    Private EtatsContacts() As Module1.Etat
    Private EtatsContactsSave() As Module1.Etat
    ''' <summary>
    ''' These are jagged arrays: allocating the outer array leaves every inner slot Nothing, so
    ''' after ReDim EtatsCommentaires(2) the element EtatsCommentaires(0) is still Nothing and
    ''' EtatsCommentaires(0)(0) cannot be written until EtatsCommentaires(0) gets its own array.
    ''' </summary>
    Private EtatsCommentaires()() As Module1.Etat
    Private EtatsCommentairesSave()() As Module1.Etat
    ''' <summary>
    ''' LignesPN holds elements of a type nested in TalvoVia.CDevisClient and, like the other
    ''' unbounded arrays, is Nothing until allocated.
    ''' </summary>
    Private LignesPN() As TalvoVia.CDevisClient.InfoslignePN
    ''' <summary>
    ''' There are seven of these flags, one for each of the contact, invoicing, delivery, forwarding
    ''' agent, receipt, requisition and invoice tabs, and they are independent: setting one has no
    ''' effect on the others.
    ''' </summary>
    Private TABCONTACTDejaActive As Boolean
    Private TABINVOICINGDejaActive As Boolean
    Private TABDELIVERYDejaActive As Boolean
    Private TABFORWARDINGAGENTDejaActive As Boolean
    Private TABRECEIPTDejaActive As Boolean
    Private TABREQUISITIONDejaActive As Boolean
    Private TABInvoiceDejaActive As Boolean
    Private RefreshComment As Boolean
    Private RefreshNeeded As Boolean

    ''' <summary>
    ''' IndexLigne and IndexContact have the same rank as EtatsLignes and EtatsContacts, and
    ''' IndexCommentaires is jagged like EtatsCommentaires, but they are separate arrays: resizing a
    ''' state array does not resize its index array, so any code that grows one has to grow the
    ''' other to keep positions lined up.
    ''' </summary>
    Private IndexLigne() As Integer
    Private IndexContact() As Integer
    Private IndexCommentaires()() As Integer
    ''' <summary>
    ''' DelaisMax is a Double and starts at 0.0 for each new instance.
    ''' </summary>
    Private DelaisMax As Double
    ''' <summary>
    ''' Declared WithEvents, so any Handles clause on these combo fields follows whichever
    ''' CSpreadCombo is currently assigned; assigning a new instance detaches the handlers from the
    ''' old object and attaches them to the new one, and while a field is Nothing none of its
    ''' handlers run.
    ''' </summary>
    Private WithEvents ComboSpreadStockUOM As CSpreadCombo
    Private WithEvents ComboSpreadPOStore As CSpreadCombo
    Private WithEvents ComboSpreadPOLeadTimeUnit As CSpreadCombo
    Private WithEvents ComboSpreadPOIncoterm As CSpreadCombo
    Private WithEvents ComboSpreadStatus As CSpreadCombo
    ''' <summary>
    ''' RangNouvelleLigne starts at 0, which is also the first row index of a Spread sheet, so its
    ''' starting value cannot by itself tell apart "no row yet" from row 0.
    ''' </summary>
    Private RangNouvelleLigne As Integer
    Private Fournisseur As TalvoVia.RSVendor.SVendor
    ''' <summary>
    ''' Because FenParent is WithEvents, this control can handle events raised by the FRM_PO
    ''' assigned to it; until it is assigned, no such events reach this control.
    ''' </summary>
    Private WithEvents FenParent As FRM_PO
    ''' <summary>
    ''' TabCaracteristiques is an untyped ArrayList, so every element comes back as Object and needs
    ''' a cast or conversion before use; TauxChange is Nothing until a DataTable is assigned.
    ''' </summary>
    Private TabCaracteristiques As ArrayList
    Private TauxChange As DataTable
    ''' <summary>
    ''' These five controls and menu items are Private WithEvents and are declared outside the
    ''' Designer region, so unlike the Friend controls below they cannot be reached from other
    ''' classes in the assembly.
    ''' </summary>
    Private WithEvents BTN_Send As System.Windows.Forms.Button
    Private WithEvents CHB_CLOSEDATE As System.Windows.Forms.CheckBox
    Private WithEvents BTN_REMINDER As System.Windows.Forms.Button
    Private WithEvents ctx_changeDeliveryDate As System.Windows.Forms.MenuItem
    Private WithEvents ctx_changeCurrency As System.Windows.Forms.MenuItem


#Region "EVENEMENTS FORMULAIRE PO"
    ''' <summary>
    ''' Public events that a host form can subscribe to with AddHandler or a WithEvents field;
    ''' RaiseEvent on any of them does nothing when no handler is attached, so raising them needs no
    ''' Nothing check.
    ''' </summary>
    Public Event IndexLigneSpreadChanged As IndexLigneSpreadChangedEventHandler
    Public Event CellChanged As CellChangedEventHandler
    Public Event FermerFRMPOInfos As FermerFRMPOInfosEventHandler
    Public Event FraisChanged As FraisChangedEventHandler
    Public Event CertificationsChanged As CertificationsChangedEventHandler
    Public Event Edit As EditEventHandler
#End Region

    ''' <summary>
    ''' m_droitModif starts as False for each new instance.
    ''' </summary>
    Private m_droitModif As Boolean

    ' INDEX COLONNES FPS_PO_PN FOR SAVE
    Public SAVE_FPS_COL_PO_PN_INDEX As Integer = FPS_COL_PO_PN_INDEX
    ''' <summary>
    ''' Like the INDEX field above, every column index here starts at its FPS_COL_PO_PN_ constant, as in
    ''' CTabGlobalPO. Because they are Public fields, any caller holding this control can change them.
    ''' </summary>
    Public SAVE_FPS_COL_PO_PN_IDLIGNE As Integer = FPS_COL_PO_PN_IDLIGNE
    ''' <summary>
    ''' Field initializers run once per instance at construction, so each control gets its own copy
    ''' of these column positions, and changing one instance's value moves only that instance's
    ''' mapping.
    ''' </summary>
    Public SAVE_FPS_COL_PO_PN_IDLIGNEPARENT As Integer = FPS_COL_PO_PN_IDLIGNEPARENT
    Public SAVE_FPS_COL_PO_PN_IDLIGNEREAPPRO As Integer = FPS_COL_PO_PN_IDLIGNEREAPPRO
    Public SAVE_FPS_COL_PO_PN_IDPN As Integer = FPS_COL_PO_PN_IDPN
    Public SAVE_FPS_COL_PO_PN_IDCOND As Integer = FPS_COL_PO_PN_IDCOND
    Public SAVE_FPS_COL_PO_PN_IDUOM As Integer = FPS_COL_PO_PN_IDUOM
    Public SAVE_FPS_COL_PO_PN_CONVUOMREF As Integer = FPS_COL_PO_PN_CONVUOMREF
    Public SAVE_FPS_COL_PO_PN_DIVUOM As Integer = FPS_COL_PO_PN_DIVUOM
    Public SAVE_FPS_COL_PO_PN_IDCURRENCY As Integer = FPS_COL_PO_PN_IDCURRENCY
    Public SAVE_FPS_COL_PO_PN_IDVENDOR As Integer = FPS_COL_PO_PN_IDVENDOR
    Public SAVE_FPS_COL_PO_PN_IDKITPARENT As Integer = FPS_COL_PO_PN_IDKITPARENT
    Public SAVE_FPS_COL_PO_PN_KIT As Integer = FPS_COL_PO_PN_KIT
    Public SAVE_FPS_COL_PO_PN_SELECTION As Integer = FPS_COL_PO_PN_SELECTION
    Public SAVE_FPS_COL_PO_PN_PN As Integer = FPS_COL_PO_PN_PN
    Public SAVE_FPS_COL_PO_PN_DESCRIPTION As Integer = FPS_COL_PO_PN_DESCRIPTION
    Public SAVE_FPS_COL_PO_PN_TYPEALTERNATE As Integer = FPS_COL_PO_PN_TYPEALTERNATE
    Public SAVE_FPS_COL_PO_PN_CHARACTERISTIC As Integer = FPS_COL_PO_PN_CHARACTERISTIC
    Public SAVE_FPS_COL_PO_PN_COND As Integer = FPS_COL_PO_PN_COND
    Public SAVE_FPS_COL_PO_PN_UOM As Integer = FPS_COL_PO_PN_UOM
    ''' <summary>
    ''' The quantity, price, currency and vendor positions are stored one field each, so a layout
    ''' change that shifts several grid columns needs every affected SAVE_ field updated to the new
    ''' index.
    ''' </summary>
    Public SAVE_FPS_COL_PO_PN_QTY As Integer = FPS_COL_PO_PN_QTY
    Public SAVE_FPS_COL_PO_PN_QTYRECEIVED As Integer = FPS_COL_PO_PN_QTYRECEIVED
    Public SAVE_FPS_COL_PO_PN_STORERECE As Integer = FPS_COL_PO_PN_STORERECE
    Public SAVE_FPS_COL_PO_PN_STOCKUOM As Integer = FPS_COL_PO_PN_STOCKUOM
    Public SAVE_FPS_COL_PO_PN_UNITPRICE As Integer = FPS_COL_PO_PN_UNITPRICE
    Public SAVE_FPS_COL_PO_PN_CURRENCY As Integer = FPS_COL_PO_PN_CURRENCY
    Public SAVE_FPS_COL_PO_PN_VENDOR As Integer = FPS_COL_PO_PN_VENDOR
    Public SAVE_FPS_COL_PO_PN_MOQ As Integer = FPS_COL_PO_PN_MOQ
    Public SAVE_FPS_COL_PO_PN_MOV As Integer = FPS_COL_PO_PN_MOV
    Public SAVE_FPS_COL_PO_PN_MLV As Integer = FPS_COL_PO_PN_MLV
    Public SAVE_FPS_COL_PO_PN_MIN As Integer = FPS_COL_PO_PN_MIN
    Public SAVE_FPS_COL_PO_PN_MAX As Integer = FPS_COL_PO_PN_MAX
    Public SAVE_FPS_COL_PO_PN_LEADTIME As Integer = FPS_COL_PO_PN_LEADTIME
    Public SAVE_FPS_COL_PO_PN_LEADTIMEUNIT As Integer = FPS_COL_PO_PN_LEADTIMEUNIT
    Public SAVE_FPS_COL_PO_PN_LEADTIMEDATE As Integer = FPS_COL_PO_PN_LEADTIMEDATE
    Public SAVE_FPS_COL_PO_PN_COSTS As Integer = FPS_COL_PO_PN_COSTS
    Public SAVE_FPS_COL_PO_PN_COSTS_CURRENCY As Integer = FPS_COL_PO_PN_COSTS_CURRENCY
    Public SAVE_FPS_COL_PO_PN_COSTS_BUTTON As Integer = FPS_COL_PO_PN_COSTS_BUTTON
    Public SAVE_FPS_COL_PO_PN_CERTIFICATION As Integer = FPS_COL_PO_PN_CERTIFICATION
    Public SAVE_FPS_COL_PO_PN_CERTIFICATION_BUTTON As Integer = FPS_COL_PO_PN_CERTIFICATION_BUTTON
    Public SAVE_FPS_COL_PO_PN_INCOTERM As Integer = FPS_COL_PO_PN_INCOTERM
    Public SAVE_FPS_COL_PO_PN_TIERSDEST As Integer = FPS_COL_PO_PN_TIERSDEST
    Public SAVE_FPS_COL_PO_PN_REQNUMBER As Integer = FPS_COL_PO_PN_REQNUMBER
    Public SAVE_FPS_COL_PO_PN_PRIORITY As Integer = FPS_COL_PO_PN_PRIORITY
    Public SAVE_FPS_COL_PO_PN_RFQNUMBER As Integer = FPS_COL_PO_PN_RFQNUMBER
    ''' <summary>
    ''' Unlike the fields above, this one has no initializer, so it holds 0 until assigned; being a
    ''' member of this class, it is what an unqualified FPS_COL_PO_PN_NBCHARACTERISTIC means inside
    ''' the class, ahead of any module-level name spelled the same.
    ''' </summary>
    Public FPS_COL_PO_PN_NBCHARACTERISTIC As Integer


#Region "Designer"

    'REQUIRED BY THE WINDOWS FORM DESIGNER
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The Designer fields are Friend WithEvents: any class in the same assembly can read or
    ''' replace them, and a Handles clause on one of them binds to whichever control instance is
    ''' currently assigned.
    ''' </summary>
    Friend WithEvents TAB_MAIN As System.Windows.Forms.TabPage
    Friend WithEvents TBX_NUMBER As System.Windows.Forms.TextBox
    Friend WithEvents DTP_DATE As System.Windows.Forms.DateTimePicker
    Friend WithEvents LBL_NUMBER As System.Windows.Forms.Label
    Friend WithEvents LBL_DATE As System.Windows.Forms.Label
    Friend WithEvents TBX_USER As System.Windows.Forms.TextBox
    Friend WithEvents LBL_USER As System.Windows.Forms.Label
    Friend WithEvents LBL_SITE As System.Windows.Forms.Label
    Friend WithEvents CBX_SITE As System.Windows.Forms.ComboBox
    Friend WithEvents TAB_CONTACT As System.Windows.Forms.TabPage
    Friend WithEvents TAB_INVOICING_ADDRESS As System.Windows.Forms.TabPage
    Friend WithEvents LBL_PAYMENT_MODE As System.Windows.Forms.Label
    Friend WithEvents LBL_PAYMENT_DELAY As System.Windows.Forms.Label
    Friend WithEvents CBX_PAYMENT_MODE As System.Windows.Forms.ComboBox
    Friend WithEvents CBX_PAYMENT_DELAY As System.Windows.Forms.ComboBox
    Friend WithEvents BTN_INVOICING_SITE As System.Windows.Forms.Button
    Friend WithEvents LBL_INVOICING_ADDRESS_ADDRESS As System.Windows.Forms.Label
    Friend WithEvents LBL_INVOICING_ADDRESS_ZC As System.Windows.Forms.Label
    Friend WithEvents LBL_INVOICING_ADDRESS_CITY As System.Windows.Forms.Label
    Friend WithEvents LBL_INVOICING_ADDRESS_COUNTRY As System.Windows.Forms.Label
    Friend WithEvents LBL_INVOICING_ADDRESS_PHONE As System.Windows.Forms.Label
    Friend WithEvents LBL_INVOICING_ADDRESS_FAX As System.Windows.Forms.Label
    Friend WithEvents LBL_INVOICING_ADDRESS_MAIL As System.Windows.Forms.Label
    Friend WithEvents LBL_INVOICING_ADDRESS_SITE As System.Windows.Forms.Label
    ''' <summary>
    ''' The delivery, invoicing and forwarding agent tabs each declare the same set of address
    ''' controls: three address lines, postal code, city, state, phone, fax, mail and site text
    ''' boxes plus a country combo, so a change to one group's fields usually has a matching place
    ''' in the other two.
    ''' </summary>
    Friend WithEvents TAB_DELIVERY_ADDRESS As System.Windows.Forms.TabPage
    Friend WithEvents BTN_DELIVERY_SITE As System.Windows.Forms.Button
    Friend WithEvents LBL_DELIVERY_ADDRESS_ADDRESS As System.Windows.Forms.Label
    Friend WithEvents LBL_DELIVERY_ADDRESS_ZC As System.Windows.Forms.Label
    Friend WithEvents LBL_DELIVERY_ADDRESS_CITY As System.Windows.Forms.Label
    Friend WithEvents LBL_DELIVERY_ADDRESS_COUNTRY As System.Windows.Forms.Label
    Friend WithEvents LBL_DELIVERY_ADDRESS_PHONE As System.Windows.Forms.Label
    Friend WithEvents LBL_DELIVERY_ADDRESS_FAX As System.Windows.Forms.Label
    Friend WithEvents LBL_DELIVERY_ADDRESS_MAIL As System.Windows.Forms.Label
    Friend WithEvents LBL_DELIVERY_ADDRESS_SITE As System.Windows.Forms.Label
    Friend WithEvents TAB_COMMENT As System.Windows.Forms.TabPage
    Friend WithEvents RTB_COMMENT As System.Windows.Forms.RichTextBox
    Friend WithEvents LBL_TOTAL_WT As System.Windows.Forms.Label
    Friend WithEvents TBX_TOTAL_WT As System.Windows.Forms.TextBox
    Friend WithEvents TBX_TOTAL_IAT As System.Windows.Forms.TextBox
    Friend WithEvents LBL_TOTAL_IAT As System.Windows.Forms.Label
    Friend WithEvents LBL_VAT As System.Windows.Forms.Label
    Friend WithEvents TAB_RECEIPT As System.Windows.Forms.TabPage
    Friend WithEvents TAB_REQUISITION As System.Windows.Forms.TabPage
    Friend WithEvents CBX_VAT As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' The context menus use the classic ContextMenu and MenuItem classes rather than
    ''' ContextMenuStrip, so sub-items hang in a parent MenuItem's MenuItems collection and each
    ''' item reacts through its Click event.
    ''' </summary>
    Friend WithEvents CTXMNU_RECEIPT As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuExtender1 As VelveVik.MenuExtender
    Friend WithEvents CTXMNU_PO_VIEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_PO_VIEW_PN As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_PO_VIEW_RFQ As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_PO_ADD As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_PO_REMOVE As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' The ErrorProvider shows an error icon beside a control whose message has been set with
    ''' SetError, with the message as its tooltip.
    ''' </summary>
    Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents CTXMNU_PO As System.Windows.Forms.ContextMenu
    Friend WithEvents FPS_CONTACT As FarPoint.Win.Spread.FpSpread
    Friend WithEvents CTXMNU_CONTACT As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_CONTACT_VIEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_CONTACT_ADD As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_CONTACT_REMOVE As System.Windows.Forms.MenuItem
    Friend WithEvents CBX_CURRENCY As System.Windows.Forms.ComboBox
    Friend WithEvents LBL_CURRENCY As System.Windows.Forms.Label
    Friend WithEvents CTXMNU_KIT As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_KIT_VIEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_KIT_VIEW_INFOS As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_KIT_VIEW_PN As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_KIT_REMOVE As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_COMMENT As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_COMMENT_ADD As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_COMMENT_REMOVE As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_PO_VIEW_INFOS As System.Windows.Forms.MenuItem
    Friend WithEvents CBX_DELIVERY_COUNTRY As System.Windows.Forms.ComboBox
    Friend WithEvents TBX_DELIVERY_ADDRESS_1 As System.Windows.Forms.TextBox
    Friend WithEvents TBX_DELIVERY_ZC As System.Windows.Forms.TextBox
    Friend WithEvents TBX_DELIVERY_CITY As System.Windows.Forms.TextBox
    Friend WithEvents TBX_DELIVERY_ADDRESS_2 As System.Windows.Forms.TextBox
    Friend WithEvents TBX_DELIVERY_ADDRESS_3 As System.Windows.Forms.TextBox
    Friend WithEvents TBX_DELIVERY_PHONE As System.Windows.Forms.TextBox
    Friend WithEvents TBX_DELIVERY_FAX As System.Windows.Forms.TextBox
    Friend WithEvents TBX_DELIVERY_MAIL As System.Windows.Forms.TextBox
    Friend WithEvents TBX_DELIVERY_SITE As System.Windows.Forms.TextBox
    Friend WithEvents CBX_INVOICING_COUNTRY As System.Windows.Forms.ComboBox
    Friend WithEvents TBX_INVOICING_ADDRESS_1 As System.Windows.Forms.TextBox
    Friend WithEvents TBX_INVOICING_ZC As System.Windows.Forms.TextBox
    Friend WithEvents TBX_INVOICING_CITY As System.Windows.Forms.TextBox
    Friend WithEvents TBX_INVOICING_ADDRESS_2 As System.Windows.Forms.TextBox
    Friend WithEvents TBX_INVOICING_ADDRESS_3 As System.Windows.Forms.TextBox
    Friend WithEvents TBX_INVOICING_PHONE As System.Windows.Forms.TextBox
    Friend WithEvents TBX_INVOICING_FAX As System.Windows.Forms.TextBox
    Friend WithEvents TBX_INVOICING_MAIL As System.Windows.Forms.TextBox
    Friend WithEvents TBX_INVOICING_SITE As System.Windows.Forms.TextBox
    ''' <summary>
    ''' FPS_PO is the only grid here declared with two SheetView fields; the receipt, requisition
    ''' and invoice grids each have one, and FPS_CONTACT has no sheet field of its own.
    ''' </summary>
    Friend WithEvents FPS_PO As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_PO_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FPS_PO_Sheet2 As FarPoint.Win.Spread.SheetView
    ''' <summary>
    ''' TAB_GENERALINFOS and TAB_PO_FOLLOWUP are TabControl containers, while the TAB_ fields named
    ''' after a single topic are TabPage objects.
    ''' </summary>
    Friend WithEvents TAB_GENERALINFOS As System.Windows.Forms.TabControl
    Friend WithEvents TAB_PO_FOLLOWUP As System.Windows.Forms.TabControl
    Friend WithEvents FPS_PO_RECEIPT As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_PO_RECEIPT_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents TBX_VENDOR As System.Windows.Forms.TextBox
    Friend WithEvents LBL_VENDOR As System.Windows.Forms.Label
    Friend WithEvents TBX_VENDOR_REF As System.Windows.Forms.TextBox
    Friend WithEvents LBL_VENDOR_REF As System.Windows.Forms.Label
    Friend WithEvents TBX_STATUS As System.Windows.Forms.TextBox
    Friend WithEvents TBX_VALIDATEDBY As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The two validation check boxes are separate controls with no grouping declared between them,
    ''' so both can be checked or unchecked at the same time unless code prevents it.
    ''' </summary>
    Friend WithEvents CHB_VALIDATED As System.Windows.Forms.CheckBox
    Friend WithEvents CHB_WAITINGVALIDATION As System.Windows.Forms.CheckBox
    Friend WithEvents LBL_DELIVERY_STATE As System.Windows.Forms.Label
    Friend WithEvents TBX_DELIVERY_STATE As System.Windows.Forms.TextBox
    Friend WithEvents LBL_INVOICING_STATE As System.Windows.Forms.Label
    Friend WithEvents TBX_INVOICING_STATE As System.Windows.Forms.TextBox
    Friend WithEvents GPB_GENERAL As System.Windows.Forms.GroupBox
    Friend WithEvents GPB_STATUS As System.Windows.Forms.GroupBox
    Friend WithEvents LBL_DEADLINE As System.Windows.Forms.Label
    ''' <summary>
    ''' There are three DateTimePicker fields in this group (deadline, close-before and due date)
    ''' but only two labels for them.
    ''' </summary>
    Friend WithEvents DTP_DEADLINE As System.Windows.Forms.DateTimePicker
    Friend WithEvents LBL_DUEDATE As System.Windows.Forms.Label
    Friend WithEvents DTP_TOCLOSEBEFORE As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTP_DUEDATE As System.Windows.Forms.DateTimePicker
    Friend WithEvents BTN_NUMBER As System.Windows.Forms.Button
    Friend WithEvents CBX_PRIORITYLEVEL As System.Windows.Forms.ComboBox
    Friend WithEvents LBL_PRIORITYLEVEL As System.Windows.Forms.Label
    Friend WithEvents TAB_FORWARDINGAGENT As System.Windows.Forms.TabPage
    Friend WithEvents LBL_FORWARDING_AGENT_ACCOUNT As System.Windows.Forms.Label
    ''' <summary>
    ''' The forwarding agent group adds account and name combo boxes to the shared address field
    ''' set, so it has two more inputs than the delivery and invoicing groups.
    ''' </summary>
    Friend WithEvents CBX_FORWARDING_AGENT_ACCOUNT As System.Windows.Forms.ComboBox
    Friend WithEvents CBX_FORWARDING_AGENT_NAME As System.Windows.Forms.ComboBox
    Friend WithEvents LBL_FORWARDING_AGENT_NAME As System.Windows.Forms.Label
    Friend WithEvents LBL_FORWARDING_AGENT_STATE As System.Windows.Forms.Label
    Friend WithEvents TBX_FORWARDING_AGENT_STATE As System.Windows.Forms.TextBox
    Friend WithEvents CBX_FORWARDING_AGENT_COUNTRY As System.Windows.Forms.ComboBox
    Friend WithEvents BTN_FORWARDING_AGENT_SITE As System.Windows.Forms.Button
    Friend WithEvents LBL_FORWARDING_AGENT_ADDRESS As System.Windows.Forms.Label
    Friend WithEvents LBL_FORWARDING_AGENT_ZC As System.Windows.Forms.Label
    Friend WithEvents LBL_FORWARDING_AGENT_CITY As System.Windows.Forms.Label
    Friend WithEvents LBL_FORWARDING_AGENT_COUNTRY As System.Windows.Forms.Label
    Friend WithEvents TBX_FORWARDING_AGENT_ADDRESS_1 As System.Windows.Forms.TextBox
    Friend WithEvents TBX_FORWARDING_AGENT_ZC As System.Windows.Forms.TextBox
    Friend WithEvents TBX_FORWARDING_AGENT_CITY As System.Windows.Forms.TextBox
    Friend WithEvents TBX_FORWARDING_AGENT_ADDRESS_2 As System.Windows.Forms.TextBox
    Friend WithEvents TBX_FORWARDING_AGENT_ADDRESS_3 As System.Windows.Forms.TextBox
    Friend WithEvents TBX_FORWARDING_AGENT_PHONE As System.Windows.Forms.TextBox
    Friend WithEvents TBX_FORWARDING_AGENT_FAX As System.Windows.Forms.TextBox
    Friend WithEvents TBX_FORWARDING_AGENT_MAIL As System.Windows.Forms.TextBox
    Friend WithEvents LBL_FORWARDING_AGENT_PHONE As System.Windows.Forms.Label
    Friend WithEvents LBL_FORWARDING_AGENT_FAX As System.Windows.Forms.Label
    Friend WithEvents LBL_FORWARDING_AGENT_MAIL As System.Windows.Forms.Label
    Friend WithEvents LBL_FORWARDING_AGENT_SITE As System.Windows.Forms.Label
    Friend WithEvents TBX_FORWARDING_AGENT_SITE As System.Windows.Forms.TextBox
    Friend WithEvents CTXMNU_RECEIPT_VIEW As System.Windows.Forms.MenuItem
    Friend WithEvents CHB_ACKNOWLEDGEMENT As System.Windows.Forms.CheckBox
    Friend WithEvents CTXMNU_REQUI As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_REQUI_VIEW As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' DTP_ACKRECEIPT is a DateTimePicker declared next to the CHB_ACKNOWLEDGEMENT check box;
    ''' nothing declared here links the date to the check box state.
    ''' </summary>
    Friend WithEvents DTP_ACKRECEIPT As System.Windows.Forms.DateTimePicker
    Friend WithEvents CTXMNU_PO_INSERTKITDATA As System.Windows.Forms.MenuItem
    Friend WithEvents LBL_CURRENCY_IAT As System.Windows.Forms.Label
    Friend WithEvents LBL_CURRENCY_WT As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PTB_DROPSHIPMENT As System.Windows.Forms.PictureBox
    Friend WithEvents CTXMNU_PO_PNCOPY As System.Windows.Forms.MenuItem
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents BTN_NEW_RF As System.Windows.Forms.Button
    Friend WithEvents PCB_INTERSITE As System.Windows.Forms.PictureBox
    Friend WithEvents TAB_INVOICE As System.Windows.Forms.TabPage
    Friend WithEvents CTXMNU_INVOICE As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_INVOICE_VIEW As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' The requisition and invoice grids follow the same pattern as the receipt grid: one FpSpread
    ''' field paired with one SheetView field.
    ''' </summary>
    Friend WithEvents FPS_PO_REQUISITION As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_PO_REQUISITION_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FPS_PO_INVOICE As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_PO_INVOICE_Sheet1 As FarPoint.Win.Spread.SheetView
    ''' <summary>
    ''' Visual Basic identifiers are case-insensitive, so this mixed-case name would clash with any
    ''' other member that differs from it only in letter case.
    ''' </summary>
    Friend WithEvents CTXMNU_PO_VIEW_Requisition As System.Windows.Forms.MenuItem
#End Region

End Class
