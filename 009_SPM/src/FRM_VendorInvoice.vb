' Holds the state of the vendor invoice form and declares its controls. The invoice being edited
' and a second invoice instance are each created when the form is constructed. The form also keeps
' per-row Etat arrays for the invoice lines, costs and payments, each with a paired "Save" array,
' plus matching index arrays. It keeps spread-combo helpers for status, currency, payment mode and
' payment delay, and WithEvents fields for the WinForms and FarPoint Spread controls. The
' constructor only calls InitializeComponent, which runs after every field initializer below.
Imports TalvoVia
Imports SPM_Core

Partial Public Class FRM_VendorInvoice
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument

#Region "Declarations"

    ' Référence vers l'uc Facture
    Private Facture As New CVendorInvoice
    ''' <summary>
    ''' A separate instance from Facture, so at construction the two fields never point to the same
    ''' object; assigning one to the other later would make them share it.
    ''' </summary>
    Private FactureSave As New CVendorInvoice

    ' Mode d'ouverture de la fiche
    Private ModeOuverture As ModeOuverture
    ' Flag indiquant si la donnée a été modifiée
    Private Changement As Boolean = False
    ''' <summary>
    ''' Both flags start False because Boolean fields default to False in VB.
    ''' </summary>
    Private ChargementEnCours As Boolean
    Private ModificationEnCours As Boolean

    ' etat des Lignes et des Lots
    Private EtatsLignes() As Etat
    ''' <summary>
    ''' Arrays declared without a size are Nothing until allocated, so any code that reads these
    ''' parallel state arrays must first check for Nothing or ReDim them.
    ''' </summary>
    Private EtatsLignesSave() As Etat
    Private EtatsFrais() As Etat
    Private EtatsFraisSave() As Etat
    Private EtatsPaiements() As Etat
    Private EtatsPaiementsSave() As Etat

    ''' <summary>
    ''' These index arrays are also Nothing until sized, and nothing here ties their length to the
    ''' matching Etat arrays.
    ''' </summary>
    Private IndexLigne() As Integer
    Private IndexFrais() As Integer
    Private IndexPaiement() As Integer

    ' Fenetres lancéees à partir de cette fiche
    Private FenetresEnfants As New ArrayList

    'Rang de la nouvelle ligne
    Private RangNouvelleLigne As Integer = 1

    'Combobox des status,devise, modes de paiement, delai de paiement
    Private TauxChange As DataTable

    ' Liste des spreadcombo 
    Private ComboSpreadStatus As CSpreadCombo
    ''' <summary>
    ''' None of the CSpreadCombo fields is created with New, so each stays Nothing until it is
    ''' assigned.
    ''' </summary>
    Private ComboSpreadCurrency As CSpreadCombo
    Private ComboSpreadPaymentMode As CSpreadCombo
    Private ComboSpreadPaymentDelay As CSpreadCombo

    ' Pour savoir si on est en mode suppression
    Private K_COLSPAN As Integer = 2
    ''' <summary>
    ''' Starts False. The comment above this pair of fields describes this deletion flag, not
    ''' K_COLSPAN. K_COLSPAN is an ordinary mutable field set to 2, not a Const.
    ''' </summary>
    Private Suppression As Boolean

    ''' <summary>
    ''' A new CConversionDevise is created for each form instance, so conversion data is never
    ''' shared between two open invoice forms.
    ''' </summary>
    Private m_InfosTauxConversion As New CConversionDevise

    ''' <summary>
    ''' Defaults to False, and m_idFactureParent defaults to 0 until set.
    ''' </summary>
    Private m_flagCN As Boolean
    Private m_idFactureParent As Integer

    ''' <summary>
    ''' Stays Nothing until assigned, because it is declared without New.
    ''' </summary>
    Private m_numdoc As CInvoiceNumDoc

    ''' <summary>
    ''' Because these fields are declared WithEvents, Handles clauses can attach to them, and
    ''' reassigning a field moves those handlers to the new control.
    ''' </summary>
    Friend WithEvents cbx_typefacture As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Bind_TypeFacture As System.Windows.Forms.BindingSource

    ''' <summary>
    ''' Unlike Facture, no instance is created here, so FactureParent is Nothing until something
    ''' assigns it.
    ''' </summary>
    Private FactureParent As CVendorInvoice

    ''' <summary>
    ''' This is the container that WinForms designer code conventionally uses to track components
    ''' for disposal.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TAB_MAIN As System.Windows.Forms.TabControl
    Friend WithEvents TAB_GENERAL As System.Windows.Forms.TabPage
    Friend WithEvents CBX_SITE As System.Windows.Forms.ComboBox
    Friend WithEvents LBL_OUTLET As System.Windows.Forms.Label
    Friend WithEvents LBL_DATE As System.Windows.Forms.Label
    Friend WithEvents DTP_DATE As System.Windows.Forms.DateTimePicker
    Friend WithEvents LBL_NUMBER As System.Windows.Forms.Label
    Friend WithEvents TBX_NUMBER As System.Windows.Forms.TextBox
    Friend WithEvents BTN_NUMBER As System.Windows.Forms.Button
    Friend WithEvents LBL_STARTINGDATE As System.Windows.Forms.Label
    Friend WithEvents DTP_STARTINGDATE As System.Windows.Forms.DateTimePicker
    Friend WithEvents LBL_DATEOFPAYMENT As System.Windows.Forms.Label
    Friend WithEvents DTP_DATEOFPAYMENT As System.Windows.Forms.DateTimePicker
    Friend WithEvents LBL_VENDORREF As System.Windows.Forms.Label
    Friend WithEvents TBX_VENDORREF As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Spread grid that shows invoice lines. Its column positions come from the
    ''' FPS_COL_VENDORINVOICE_* values copied below.
    ''' </summary>
    Friend WithEvents FPS_INVOICE As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_INVOICE_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents LBL_CURRENCY As System.Windows.Forms.Label
    Friend WithEvents LBL_TOTALAMOUNT_ET As System.Windows.Forms.Label
    Friend WithEvents LBL_TOTALPAID_ET As System.Windows.Forms.Label
    Friend WithEvents LBL_DUETOTAL_ET As System.Windows.Forms.Label
    Friend WithEvents LBL_DUETOTAL_IT As System.Windows.Forms.Label
    Friend WithEvents LBL_TOTALAMOUNT_IT As System.Windows.Forms.Label
    Friend WithEvents LBL_TOTALAMOUNT_ET_CURRENCY As System.Windows.Forms.Label
    Friend WithEvents LBL_TOTALPAID_ET_CURRENCY As System.Windows.Forms.Label
    Friend WithEvents LBL_DUETOTAL_ET_CURRENCY As System.Windows.Forms.Label
    Friend WithEvents LBL_TOTALPAID_IT_CURRENCY As System.Windows.Forms.Label
    Friend WithEvents LBL_TOTALAMOUNT_IT_CURRENCY As System.Windows.Forms.Label
    Friend WithEvents CBX_VAT As System.Windows.Forms.ComboBox
    Friend WithEvents LBL_VAT As System.Windows.Forms.Label
    Friend WithEvents TBX_USER As System.Windows.Forms.TextBox
    Friend WithEvents LBL_USER As System.Windows.Forms.Label
    Friend WithEvents MenuExtender1 As VelveVik.MenuExtender
    Friend WithEvents LBL_STATUS As System.Windows.Forms.Label
    Friend WithEvents TBX_STATUS As System.Windows.Forms.TextBox
    Friend WithEvents CHB_WAITINGVALIDATION As System.Windows.Forms.CheckBox
    Friend WithEvents CHB_VALIDATED As System.Windows.Forms.CheckBox
    Friend WithEvents TBX_VALIDATEDBY As System.Windows.Forms.TextBox
    Friend WithEvents TAB_NOTE As System.Windows.Forms.TabPage
    ''' <summary>
    ''' A second spread grid, separate from FPS_INVOICE, used for the costs rows.
    ''' </summary>
    Friend WithEvents FPS_COSTS As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_COSTS_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents TBX_TOTALPAID_ET As System.Windows.Forms.TextBox
    Friend WithEvents TBX_DUETOTAL_ET As System.Windows.Forms.TextBox
    Friend WithEvents TBX_DUETOTAL_IT As System.Windows.Forms.TextBox
    Friend WithEvents TBX_TOTALAMOUNT_IT As System.Windows.Forms.TextBox
    Friend WithEvents CTXMNU_INVOICE As System.Windows.Forms.ContextMenu

#Region "Constantes"
    ''' <summary>
    ''' These are instance fields, not constants. Each copies the shared FPS_COL_VENDORINVOICE_*
    ''' value when the form is created, so a form can change its own copy without affecting the
    ''' source value or other forms.
    ''' </summary>
    Private SAVE_FPS_COL_INVOICE_INDEX As Integer = FPS_COL_VENDORINVOICE_INDEX
    Private SAVE_FPS_COL_INVOICE_IDLIGNE As Integer = FPS_COL_VENDORINVOICE_IDLIGNE
    Private SAVE_FPS_COL_INVOICE_IDPN As Integer = FPS_COL_VENDORINVOICE_IDPN
    Private SAVE_FPS_COL_INVOICE_SELECTION As Integer = FPS_COL_VENDORINVOICE_SELECTION
    Private SAVE_FPS_COL_INVOICE_PN As Integer = FPS_COL_VENDORINVOICE_PN
    Private SAVE_FPS_COL_INVOICE_DESCRIPTION As Integer = FPS_COL_VENDORINVOICE_DESCRIPTION

    Private SAVE_FPS_COL_INVOICE_INVOICEDQTY As Integer = FPS_COL_VENDORINVOICE_INVOICEDQTY
    Private SAVE_FPS_COL_INVOICE_INVOICEDQTY_UOM As Integer = FPS_COL_VENDORINVOICE_INVOICEDQTY_UOM


    Private SAVE_FPS_COL_INVOICE_REMAININGQTY As Integer = FPS_COL_VENDORINVOICE_REMAININGQTY
    Private SAVE_FPS_COL_INVOICE_REMAININGQTY_UOM As Integer = FPS_COL_VENDORINVOICE_REMAININGQTY_UOM

    Private SAVE_FPS_COL_INVOICE_QTY As Integer = FPS_COL_VENDORINVOICE_QTY
    Private SAVE_FPS_COL_INVOICE_UOM As Integer = FPS_COL_VENDORINVOICE_UOM
    Private SAVE_FPS_COL_INVOICE_COND As Integer = FPS_COL_VENDORINVOICE_COND
    Private SAVE_FPS_COL_INVOICE_SN As Integer = FPS_COL_VENDORINVOICE_SN
    Private SAVE_FPS_COL_INVOICE_BN As Integer = FPS_COL_VENDORINVOICE_BN
    Private SAVE_FPS_COL_INVOICE_MANUFDATE As Integer = FPS_COL_VENDORINVOICE_MANUFDATE
    Private SAVE_FPS_COL_INVOICE_CUREDATE As Integer = FPS_COL_VENDORINVOICE_CUREDATE
    Private SAVE_FPS_COL_INVOICE_EXPDATE As Integer = FPS_COL_VENDORINVOICE_EXPDATE
    Private SAVE_FPS_COL_INVOICE_CHARACTERISTIC As Integer = FPS_COL_VENDORINVOICE_CHARACTERISTIC
    Private SAVE_FPS_COL_INVOICE_UNITPRICE As Integer = FPS_COL_VENDORINVOICE_UNITPRICE
    Private SAVE_FPS_COL_INVOICE_CURRENCY As Integer = FPS_COL_VENDORINVOICE_CURRENCY
    Private SAVE_FPS_COL_INVOICE_DISCOUNT As Integer = FPS_COL_VENDORINVOICE_DISCOUNT
    Private SAVE_FPS_COL_INVOICE_TOTALPRICE As Integer = FPS_COL_VENDORINVOICE_TOTALPRICE
    Private SAVE_FPS_COL_INVOICE_TOTALPRICE_CURRENCY As Integer = FPS_COL_VENDORINVOICE_TOTALPRICE_CURRENCY
    Private SAVE_FPS_COL_INVOICE_COSTS As Integer = FPS_COL_VENDORINVOICE_COSTS
    Private SAVE_FPS_COL_INVOICE_COSTS_CURRENCY As Integer = FPS_COL_VENDORINVOICE_COSTS_CURRENCY
    Private SAVE_FPS_COL_INVOICE_COSTS_BUTTON As Integer = FPS_COL_VENDORINVOICE_COSTS_BUTTON

    Private SAVE_FPS_COL_INVOICE_CERTIFICATION As Integer = FPS_COL_VENDORINVOICE_CERTIFICATION
    Private SAVE_FPS_COL_INVOICE_CERTIFICATION_BUTTON As Integer = FPS_COL_VENDORINVOICE_CERTIFICATION_BUTTON
    Private SAVE_FPS_COL_INVOICE_ORDERNUMBER As Integer = FPS_COL_VENDORINVOICE_ORDERNUMBER
    Private SAVE_FPS_COL_INVOICE_RECEIPTNUMBER As Integer = FPS_COL_VENDORINVOICE_RECEIPTNUMBER

    ''' <summary>
    ''' Starts at 0 and, unlike the SAVE_ fields, is not copied from any shared column value.
    ''' </summary>
    Private FPS_COL_INVOICE_NBCHARACTERISTIC As Integer = 0
#End Region

#End Region

    ''' <summary>
    ''' The field initializers above have already run when this body executes, so Facture,
    ''' FactureSave and the SAVE_ column copies exist before the controls are built.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
