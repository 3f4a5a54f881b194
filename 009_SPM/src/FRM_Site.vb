Imports TalvoVia.Third
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread
Imports VelveVik
Imports SPM_Core.Module1
Imports SPM_Core.ConstantesSPM

Partial Public Class FRM_Site
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument

#Region "Déclaration des variables"
    ''' <summary>
    ''' The field shares its name with its type, which Visual Basic allows. Until something assigns
    ''' it, it holds its type's default value, or Nothing if the type is a reference type.
    ''' </summary>
    Private ModeOuverture As ModeOuverture
    ''' <summary>
    ''' Starts as False like the change flags.
    ''' </summary>
    Private ChargementEnCours As Boolean

    ''' <summary>
    ''' WithEvents lets methods in this class attach through Handles clauses. Assigning a new
    ''' instance moves those handlers to it, and setting the field to Nothing detaches them.
    ''' </summary>
    Private WithEvents ComboSpreadInvoicingVAT As CSpreadCombo
    ''' <summary>
    ''' The filter combos are separate instances from the ones above them. A handler attached to one
    ''' field through Handles does not fire for the other unless its Handles clause lists both.
    ''' </summary>
    Private WithEvents ComboSpreadInvoicingVATFiltre As CSpreadCombo
    Private WithEvents ComboSpreadInvoicingCurrency As CSpreadCombo
    Private WithEvents ComboSpreadInvoicingCurrencyFiltre As CSpreadCombo

    ''' <summary>
    ''' Only VAT combos are declared for delivery, so no delivery currency combo field exists to
    ''' match the invoicing pair.
    ''' </summary>
    Private WithEvents ComboSpreadDeliveryVAT As CSpreadCombo
    Private WithEvents ComboSpreadDeliveryVATFiltre As CSpreadCombo

    ''' <summary>
    ''' Arrays declared without bounds stay Nothing until ReDim or an assignment gives them one, so
    ''' reading Length or an element before that throws.
    ''' </summary>
    Private EtatsCoordLiv() As Module1.Etat
    ''' <summary>
    ''' Each array is sized on its own. Nothing in these declarations keeps their lengths equal, so
    ''' code that uses one array's index on another must keep their sizes in step.
    ''' </summary>
    Private EtatsCoordFact() As Module1.Etat
    Private EtatsContacts() As Module1.Etat
    Private EtatsDepots() As Module1.Etat
    Private EtatsLicences() As Module1.Etat

    ''' <summary>
    ''' These arrays are separate references from the ones above. Assigning one array variable to
    ''' another copies only the reference, so both names then see and change the same elements.
    ''' </summary>
    Private EtatsCoordLivSave() As Module1.Etat
    ''' <summary>
    ''' The save arrays share the element type of the working arrays. Whether copying an array also
    ''' copies its elements depends on whether Etat is a structure or a class.
    ''' </summary>
    Private EtatsCoordFactSave() As Module1.Etat
    Private EtatsContactsSave() As Module1.Etat
    Private EtatsDepotsSave() As Module1.Etat
    Private EtatsLicencesSave() As Module1.Etat
    ''' <summary>
    ''' Friend gives code anywhere in the same assembly access to this control, not only code in
    ''' this form.
    ''' </summary>
    Friend WithEvents CHB_AUTODS As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' The field holds only a reference to the form and stays Nothing until assigned.
    ''' </summary>
    Private FenParent As System.Windows.Forms.Form

    ''' <summary>
    ''' The index arrays are also Nothing until they are sized or assigned.
    ''' </summary>
    Private IndexCoordLiv() As Integer
    ''' <summary>
    ''' Once sized, every element starts at 0, so an unset slot cannot be told apart from a real
    ''' index 0. ReDim without Preserve sets all elements back to 0.
    ''' </summary>
    Private IndexCoordFact() As Integer

    Private IndexContact() As Integer

    Private IndexDepot() As Integer
    ''' <summary>
    ''' A classic MenuItem reports clicks through its Click event, and WithEvents lets a handler
    ''' here bind to it through Handles.
    ''' </summary>
    Friend WithEvents mnu_store_link As System.Windows.Forms.MenuItem
    Friend WithEvents tbx_capital As System.Windows.Forms.TextBox
    Friend WithEvents bind_print As System.Windows.Forms.BindingSource
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbx_vat As System.Windows.Forms.TextBox
    Friend WithEvents Capital As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tbx_agent As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tbx_siret As System.Windows.Forms.TextBox
    Friend WithEvents btn_bank As System.Windows.Forms.Button
    Friend WithEvents chk_distributor As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chk_customer As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chk_vendor As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' Declared apart from the other index arrays but follows the same rule: Nothing until sized or
    ''' assigned.
    ''' </summary>
    Private IndexLicence() As Integer


    ''' <summary>
    ''' In the usual Windows Forms pattern, components created with this container are disposed
    ''' along with it. The field is Nothing until assigned.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Friend WithEvents TBX_CODE As System.Windows.Forms.TextBox
    Friend WithEvents TBX_NAME As System.Windows.Forms.TextBox
    Friend WithEvents LBL_CODE As System.Windows.Forms.Label
    Friend WithEvents LBL_NAME As System.Windows.Forms.Label
    ''' <summary>
    ''' SelectedIndex is -1 while nothing is selected, so code reading the selection must handle
    ''' that case.
    ''' </summary>
    Friend WithEvents CBX_CURRENCY As System.Windows.Forms.ComboBox
    Friend WithEvents LBL_CURRENCY As System.Windows.Forms.Label
    ''' <summary>
    ''' A TabPage field shows as a tab only while the page is in this control's TabPages collection.
    ''' </summary>
    Friend WithEvents TAB_SITE As System.Windows.Forms.TabControl
    Friend WithEvents TAB_MAIN_ADDRESS As System.Windows.Forms.TabPage
    Friend WithEvents TAB_CONTACT As System.Windows.Forms.TabPage
    Friend WithEvents TAB_STORES As System.Windows.Forms.TabPage
    Friend WithEvents PCT_MAIL As System.Windows.Forms.PictureBox
    Friend WithEvents CBX_MAIN_COUNTRY As System.Windows.Forms.ComboBox
    Friend WithEvents LBL_MAIN_ADDRESS As System.Windows.Forms.Label
    Friend WithEvents LBL_MAIN_ZC As System.Windows.Forms.Label
    Friend WithEvents LBL_MAIN_CITY As System.Windows.Forms.Label
    Friend WithEvents LBL_MAIN_COUNTRY As System.Windows.Forms.Label
    Friend WithEvents TBX_MAIN_ADDRESS_1 As System.Windows.Forms.TextBox
    Friend WithEvents TBX_MAIN_ZC As System.Windows.Forms.TextBox
    Friend WithEvents CTXMNU_INVOICING_NEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_INVOICING_DEL As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_INVOICING_DISPLAYALL As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_INVOICING_CREATEFROM As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_DELIVERY As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_DELIVERY_VIEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_DELIVERY_NEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_DELIVERY_DEL As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_DELIVERY_DISPLAYALL As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_DELIVERY_CREATEFROM As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, and only while Enabled is True. Interval
    ''' is in milliseconds and defaults to 100.
    ''' </summary>
    Friend WithEvents Timer_Invoicing As System.Windows.Forms.Timer
    Friend WithEvents Timer_Delivery As System.Windows.Forms.Timer
    Friend WithEvents LBL_MAIN_STATE As System.Windows.Forms.Label
    Friend WithEvents TBX_MAIN_STATE As System.Windows.Forms.TextBox
    Friend WithEvents TAB_IMPORTLICENCE As System.Windows.Forms.TabPage
    ''' <summary>
    ''' A SheetView is one sheet inside an FpSpread's Sheets collection, not a control of its own,
    ''' so it is declared apart from the FpSpread fields below.
    ''' </summary>
    Friend WithEvents FPS_IMPORTLICENCE_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents CTXMNU_IMPORTLICENCE As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_IMPORTLICENCE_ADD As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_IMPORTLICENCE_REMOVE As System.Windows.Forms.MenuItem
    Friend WithEvents FPS_IMPORTLICENCE_FILTRE_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents CTXMNU_IMPORTLICENCE_DISPLAYALL As System.Windows.Forms.MenuItem
    Friend WithEvents Timer_ImportLicence As System.Windows.Forms.Timer

    ''' <summary>
    ''' TextBox.Text is always a String. Numeric use needs a conversion, and CInt or CDec throws on
    ''' text that is not a number.
    ''' </summary>
    Friend WithEvents LBL_MOV As System.Windows.Forms.Label
    Friend WithEvents TBX_MOV As System.Windows.Forms.TextBox
    Friend WithEvents TBX_MLV As System.Windows.Forms.TextBox
    Friend WithEvents LBL_MLV As System.Windows.Forms.Label
    Friend WithEvents TBX_AOGFEE As System.Windows.Forms.TextBox
    Friend WithEvents LBL_AOGFEE As System.Windows.Forms.Label
    ''' <summary>
    ''' The filter spread is a separate FpSpread control from the address spread, with its own
    ''' sheets and events.
    ''' </summary>
    Friend WithEvents FPS_INVOICING_ADDRESS_FILTRE As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_INVOICING_ADDRESS As FarPoint.Win.Spread.FpSpread
    Friend WithEvents TAB_NOTE As System.Windows.Forms.TabPage
    ''' <summary>
    ''' A TextBox accepts at most MaxLength characters, which defaults to 32767, and it shows line
    ''' breaks only when Multiline is True.
    ''' </summary>
    Friend WithEvents TBX_NOTE As System.Windows.Forms.TextBox
#End Region

End Class
