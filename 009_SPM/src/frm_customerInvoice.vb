' Holds the instance state of a Windows Forms form that implements I_MdiDocument: the working and
' saved copies of a TalvoVia.CCustomerInvoice, row-state and index arrays, flags, spread combo
' helpers and the controls it handles through WithEvents. Every field is declared without an
' initializer, so objects and arrays start as Nothing, Booleans as False and Integers as 0. Two
' parallel sets of integer column fields, one plain and one carrying CN in the name, are kept side
' by side for the same grid columns.
Imports System.ComponentModel
Imports SPM_Core.CacheTools.Tiers
Imports VB = Microsoft.VisualBasic
Imports SPM.Facture.C_Globale
Imports SPM.NumeroPrefixe

Partial Public Class frm_customerInvoice
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument
    ''' <summary>
    ''' Facture and FactureSave share one type, so a saved copy can stand in for the working one;
    ''' both are Nothing until assigned.
    ''' </summary>
    Dim Facture As TalvoVia.CCustomerInvoice
    Dim FactureSave As TalvoVia.CCustomerInvoice
    Dim m_ModeOuverture As SPM_Core.Module1.ModeOuverture
    Dim Changement As Boolean
    Dim ChangementListeCommande As Boolean
    ''' <summary>
    ''' One Dim declares two Private Boolean fields here, both False when the form is created.
    ''' </summary>
    Dim ChargementEnCours, m_flagCalculEnCours As Boolean
    ''' <summary>
    ''' Each of these three Dims declares a working array and a Save array of Module1.Etat, all
    ''' unsized. They stay Nothing until assigned or ReDim'd, so any indexing before that fails.
    ''' </summary>
    Dim EtatsLignes(), EtatsLignesSave() As Module1.Etat
    Dim EtatsFrais(), EtatsFraisSave() As Module1.Etat
    Dim EtatsPaiements(), EtatsPaiementsSave() As Module1.Etat
    ''' <summary>
    ''' These Integer arrays are unsized as well and hold nothing until they are assigned.
    ''' </summary>
    Dim IndexLigne() As Integer
    Dim IndexFrais() As Integer
    Dim IndexPaiement() As Integer
    ''' <summary>
    ''' ArrayList stores Object, so anything read back from FenetresEnfants must be cast to its real
    ''' type.
    ''' </summary>
    Dim FenetresEnfants As System.Collections.ArrayList
    Dim RangNouvelleLigne As Integer
    ''' <summary>
    ''' Four separate CSpreadCombo fields are kept, one for each kind of choice named in the field.
    ''' </summary>
    Dim ComboSpreadStatus As SPM.CSpreadCombo
    Dim ComboSpreadCurrency As SPM.CSpreadCombo
    Dim ComboSpreadPaymentMode As SPM.CSpreadCombo
    Dim ComboSpreadPaymentDelay As SPM.CSpreadCombo
    ''' <summary>
    ''' Although written in capitals, K_COLSPAN is a mutable Dim field, not a Const, and it reads 0
    ''' until set.
    ''' </summary>
    Dim K_COLSPAN As Integer
    Dim Suppression As Boolean
    Dim m_InfosTauxConversion As CConversionDevise  '///// variable qui contiendra les infos relatives au taux de conversion utilisé /////
    Private PrintType As FRM_ChoixImpression
    Private m_flagCN As Boolean
    Private m_idFactureParent As Integer
    Private m_numdoc As TalvoVia.RSCustomerInvoice.CInvoiceNumDoc   '///// contient les infos relatives au numero et numero prefixe, Num Document /////

#Region "Windows Form Designer generated code"

    Friend WithEvents cbx_typefacture As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Bind_TypeFacture As System.Windows.Forms.BindingSource
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_INVOICE_Characteristics As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_INVOICE_REGENERATE_CARACT As System.Windows.Forms.MenuItem
#End Region
	
#Region " Variables de spread "
    ''' <summary>
    ''' These are plain Integer fields and not constants, so until they are assigned every one of
    ''' them reads 0 and they all point at column 0 at once.
    ''' </summary>
    Dim SAVE_FPS_COL_INVOICE_INDEX As Integer
    Dim SAVE_FPS_COL_INVOICE_IDLIGNE As Integer
    Dim SAVE_FPS_COL_INVOICE_IDPN As Integer
    Dim SAVE_FPS_COL_INVOICE_SELECTION As Integer
    Dim SAVE_FPS_COL_INVOICE_PN As Integer
    Dim SAVE_FPS_COL_INVOICE_DESCRIPTION As Integer
    Dim SAVE_FPS_COL_INVOICE_INVOICEDQTY As Integer
    Dim SAVE_FPS_COL_INVOICE_INVOICEDQTY_UOM As Integer
    Dim SAVE_FPS_COL_INVOICE_REMAININGQTY As Integer
    Dim SAVE_FPS_COL_INVOICE_REMAININGQTY_UOM As Integer
    Dim SAVE_FPS_COL_INVOICE_QTY As Integer
    Dim SAVE_FPS_COL_INVOICE_UOM As Integer
    Dim SAVE_FPS_COL_INVOICE_COND As Integer
    Dim SAVE_FPS_COL_INVOICE_SN As Integer
    Dim SAVE_FPS_COL_INVOICE_BN As Integer
    Dim SAVE_FPS_COL_INVOICE_MANUFDATE As Integer
    Dim SAVE_FPS_COL_INVOICE_CUREDATE As Integer
    Dim SAVE_FPS_COL_INVOICE_EXPDATE As Integer
    Dim SAVE_FPS_COL_INVOICE_CHARACTERISTIC As Integer
    Dim SAVE_FPS_COL_INVOICE_UNITPRICE As Integer
    Dim SAVE_FPS_COL_INVOICE_CURRENCY As Integer
    Dim SAVE_FPS_COL_INVOICE_DISCOUNT As Integer
    Dim SAVE_FPS_COL_INVOICE_TOTALPRICE As Integer
    Dim SAVE_FPS_COL_INVOICE_TOTALPRICE_CURRENCY As Integer
    Dim SAVE_FPS_COL_INVOICE_COSTS As Integer
    Dim SAVE_FPS_COL_INVOICE_COSTS_CURRENCY As Integer
    Dim SAVE_FPS_COL_INVOICE_COSTS_BUTTON As Integer
    Dim SAVE_FPS_COL_INVOICE_CERTIFICATION As Integer
    Dim SAVE_FPS_COL_INVOICE_CERTIFICATION_BUTTON As Integer
    Dim SAVE_FPS_COL_INVOICE_ORDERNUMBER As Integer
    Dim SAVE_FPS_COL_INVOICE_DELIVERYNUMBER As Integer

    ''' <summary>
    ''' This field has no SAVE_ twin and stands apart from the set above; like the rest, it reads 0
    ''' until set.
    ''' </summary>
    Dim FPS_COL_INVOICE_NBCHARACTERISTIC As Integer

#End Region

#Region " Variables de spread CREDIT NOTE"
    ''' <summary>
    ''' This set mirrors the 31 fields above with CN in each name, but SELECTION comes before IDPN
    ''' here, while above IDPN comes first; declaration order has no effect on the values.
    ''' </summary>
    Dim SAVE_FPS_COL_INVOICE_CN_INDEX As Integer
    Dim SAVE_FPS_COL_INVOICE_CN_IDLIGNE As Integer
    Dim SAVE_FPS_COL_INVOICE_CN_SELECTION As Integer
    Dim SAVE_FPS_COL_INVOICE_CN_IDPN As Integer
    Dim SAVE_FPS_COL_INVOICE_CN_PN As Integer
    Dim SAVE_FPS_COL_INVOICE_CN_DESCRIPTION As Integer
    Dim SAVE_FPS_COL_INVOICE_CN_INVOICEDQTY As Integer
    Dim SAVE_FPS_COL_INVOICE_CN_INVOICEDQTY_UOM As Integer
    Dim SAVE_FPS_COL_INVOICE_CN_REMAININGQTY As Integer
    Dim SAVE_FPS_COL_INVOICE_CN_REMAININGQTY_UOM As Integer
    Dim SAVE_FPS_COL_INVOICE_CN_QTY As Integer
    Dim SAVE_FPS_COL_INVOICE_CN_UOM As Integer
    Dim SAVE_FPS_COL_INVOICE_CN_COND As Integer
    Dim SAVE_FPS_COL_INVOICE_CN_SN As Integer
    Dim SAVE_FPS_COL_INVOICE_CN_BN As Integer
    Dim SAVE_FPS_COL_INVOICE_CN_MANUFDATE As Integer
    Dim SAVE_FPS_COL_INVOICE_CN_CUREDATE As Integer
    Dim SAVE_FPS_COL_INVOICE_CN_EXPDATE As Integer
    Dim SAVE_FPS_COL_INVOICE_CN_CHARACTERISTIC As Integer
    Dim SAVE_FPS_COL_INVOICE_CN_UNITPRICE As Integer
    Dim SAVE_FPS_COL_INVOICE_CN_CURRENCY As Integer
    Dim SAVE_FPS_COL_INVOICE_CN_DISCOUNT As Integer
    Dim SAVE_FPS_COL_INVOICE_CN_TOTALPRICE As Integer
    Dim SAVE_FPS_COL_INVOICE_CN_TOTALPRICE_CURRENCY As Integer
    Dim SAVE_FPS_COL_INVOICE_CN_COSTS As Integer
    Dim SAVE_FPS_COL_INVOICE_CN_COSTS_CURRENCY As Integer
    Dim SAVE_FPS_COL_INVOICE_CN_COSTS_BUTTON As Integer
    Dim SAVE_FPS_COL_INVOICE_CN_CERTIFICATION As Integer
    Dim SAVE_FPS_COL_INVOICE_CN_CERTIFICATION_BUTTON As Integer
    Dim SAVE_FPS_COL_INVOICE_CN_ORDERNUMBER As Integer
    Dim SAVE_FPS_COL_INVOICE_CN_DELIVERYNUMBER As Integer

    ''' <summary>
    ''' This is the CN counterpart of FPS_COL_INVOICE_NBCHARACTERISTIC and likewise reads 0 until
    ''' assigned.
    ''' </summary>
    Dim FPS_COL_INVOICE_CN_NBCHARACTERISTIC As Integer

#End Region
    ''' <summary>
    ''' These four fields hold a location, a height, an anchor value stored as Integer and a window
    ''' size, so they can be kept apart from the live control values.
    ''' </summary>
    Private m_oldLocation As Point
    Private m_oldHeight As Integer
    Private m_oldanchor As Integer
    Private m_oldWinSize As Size
    ''' <summary>
    ''' m_frmCaract is Nothing until a FRM_LGNCARACTERISTIC instance is assigned to it.
    ''' </summary>
    Dim m_frmCaract As FRM_LGNCARACTERISTIC

    ''' <summary>
    ''' m_saveBank is False by default.
    ''' </summary>
    Private m_saveBank As Boolean

    '///// parent d'avoir
    Private FactureParent As TalvoVia.CCustomerInvoice

#Region " Variable propre au bon "
#End Region


#Region " Déclaration des objets graphiques "
    ''' <summary>
    ''' Friend WithEvents lets methods attach to these controls' events with Handles clauses and
    ''' gives code in the same assembly access to them.
    ''' </summary>
    Friend WithEvents cbx_optioncalculinvoice As System.Windows.Forms.ComboBox
    Friend WithEvents tbx_coeffinvoice As System.Windows.Forms.TextBox
    Friend WithEvents lbl_compensation As System.Windows.Forms.Label
    Friend WithEvents lbl_compensationmode As System.Windows.Forms.Label
    Friend WithEvents lbl_compensationPercent As System.Windows.Forms.Label
    Friend WithEvents cbx_account As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbx_bank As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    ''' <summary>
    ''' Bind_Bank and Bind_Account are BindingSource objects, so cbx_bank and cbx_account can be
    ''' bound through them rather than filled item by item.
    ''' </summary>
    Friend WithEvents Bind_Bank As System.Windows.Forms.BindingSource
    Friend WithEvents Bind_Account As System.Windows.Forms.BindingSource

#End Region

    ''' <summary>
    ''' m_isTga starts False.
    ''' </summary>
    Private m_isTga As Boolean

    ''' <summary>
    ''' components is typed as IContainer and declared Private, unlike the Friend WithEvents
    ''' controls below.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Friend WithEvents TAB_MAIN As System.Windows.Forms.TabControl
    Friend WithEvents TAB_GENERAL As System.Windows.Forms.TabPage
    Friend WithEvents CBX_SITE As System.Windows.Forms.ComboBox
    Friend WithEvents LBL_OUTLET As System.Windows.Forms.Label
    Friend WithEvents CTXMNU_ORDER_VIEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_ORDER_REMOVE As System.Windows.Forms.MenuItem
    Friend WithEvents FPS_ORDERS_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents CTXMNU_ORDER_ADD As System.Windows.Forms.MenuItem
    Friend WithEvents CBX_CURRENCY As System.Windows.Forms.ComboBox
    Friend WithEvents CTXMNU_COSTS As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_COSTS_ADD As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_COSTS_REMOVE As System.Windows.Forms.MenuItem
    Friend WithEvents TAB_PAYMENT As System.Windows.Forms.TabPage
    Friend WithEvents CTXMNU_PAYMENT As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_PAYMENT_ADD As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_PAYMENT_REMOVE As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' FPS_PAYMENT and FPS_PAYMENT_Sheet1 are declared as separate fields, one for the FpSpread
    ''' control and one for a SheetView.
    ''' </summary>
    Friend WithEvents FPS_PAYMENT As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_PAYMENT_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents LBL_CUSTOMER As System.Windows.Forms.Label
    Friend WithEvents TBX_CUSTOMERREF As System.Windows.Forms.TextBox
    Friend WithEvents LBL_CUSTOMERREF As System.Windows.Forms.Label
    Friend WithEvents CBX_DELAY_PAYMENT As System.Windows.Forms.ComboBox
    Friend WithEvents LBL_DELAY_PAYEMENT As System.Windows.Forms.Label
    Friend WithEvents CTXMNU_COMMENT As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_COMMENT_ADD As System.Windows.Forms.MenuItem
    Friend WithEvents RTB_NOTE As System.Windows.Forms.RichTextBox
    Friend WithEvents GPB_GENERAL As System.Windows.Forms.GroupBox
    Friend WithEvents TBX_TRAY As System.Windows.Forms.TextBox
    Friend WithEvents BTN_TRAY As System.Windows.Forms.Button
    Friend WithEvents LBL_TRAY As System.Windows.Forms.Label
    Friend WithEvents GPB_STATUS As System.Windows.Forms.GroupBox
    Friend WithEvents ShowToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TBX_NRVAT As System.Windows.Forms.TextBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents LBL_EXCHANGERATEDATEOPTION As System.Windows.Forms.Label
    Friend WithEvents CBX_OPTIONEXCHANGERATEDATE As System.Windows.Forms.ComboBox
    Friend WithEvents CTXMNU_INVOICE_EXCHRATEDATE As System.Windows.Forms.MenuItem
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TBX_Linked As System.Windows.Forms.TextBox
    Friend WithEvents BTN_CREDITNOTE As System.Windows.Forms.Button
    Friend WithEvents LBL_Linked As System.Windows.Forms.Label
    ''' <summary>
    ''' An ErrorProvider shows an error icon and message beside a control when an error text is set
    ''' for that control.
    ''' </summary>
    Friend WithEvents epCN As System.Windows.Forms.ErrorProvider
    Friend WithEvents TBX_CUSTOMER As SPM_Core.CacheTools.Tiers.TextBoxTiers
End Class
