Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports SPM.PointMgrTools

Imports SPM.OutilsGraphique
Imports TalvoVia


Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread

Imports System.IO
Imports SPM.SPMResources
Imports SPM_CrystalReportViewer




Partial Public Class FRM_REQUISITION
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument
    Implements I_Document_InfosAble


#Region "Déclarations"

    'Document Courant
    Private Requisition As CRequisition
    Private RequisitionSave As CRequisition
    'Mode ouverture Read write
    Private ModeOuverture As SPM_Core.Module1.ModeOuverture

    'Controles de validite
    Private ChargementEnCours As Boolean
    Private m_flagCalculEnCours As Boolean 'variable indiquant que le calcul selected change event est en cours

    'Changement lignes
    Private Changement As Boolean
    ''' <summary>
    ''' Like the flag above, each of these change flags starts False on every new instance of the
    ''' form.
    ''' </summary>
    Private ChangementCoordLiv As Boolean
    Private ChangementCoordFact As Boolean
    Private ChangementContact As Boolean
    Private ChangementTransitaire As Boolean
    Private ChangementRequisition As Boolean
    Private ChangementCommentaires As Boolean

    ''' <summary>
    ''' Declared without bounds, this array is Nothing until ReDim or assignment, so UBound or
    ''' Length on it before then throws instead of giving an empty count. The same holds for every
    ''' array field declared this way in this class.
    ''' </summary>
    Private EtatsLignes() As Module1.Etat

    'un eventuel etat d'une ligne
    Private EtatsLignesSave() As Module1.Etat

    'Liste des etats des contacts
    Private EtatsContacts() As Module1.Etat
    Private EtatsContactsSave() As Module1.Etat


    ''' <summary>
    ''' This and the next field are jagged arrays: each outer element holds its own inner array,
    ''' which stays Nothing until it is created separately. EtatsCommentaires(i)(j) can therefore
    ''' fail for an i whose inner array was never created, even when the outer array exists.
    ''' </summary>
    Private EtatsCommentaires()() As Module1.Etat
    Private EtatsCommentairesSave()() As Module1.Etat

    ''' <summary>
    ''' All of these flags start False for each new instance of the form.
    ''' </summary>
    Private TABCONTACTDejaActive As Boolean
    Private TABINVOICINGDejaActive As Boolean
    Private TABDELIVERYDejaActive As Boolean
    Private TABFORWARDINGAGENTDejaActive As Boolean
    Private TABDELIVDejaActive As Boolean
    Private TABPOGENDejaActive As Boolean
    Private TABInvoiceDejaActive As Boolean
    Private TABConsigneDejaActive As Boolean

    'Indicateurs de changement de comment
    ' True at first: the comment sheet stays empty until it is first drawn, and saving walks its rows.
    Private RefreshComment As Boolean = True
    'Variable du faite que la quantité est indispo si après la recherche des Fournisseurs/ Quantité Partielle
    Private QteIndispo As Boolean
    'Pour le spread de Commentaire il faut sauvegardé le numéro de ligne qui vienne de changer, car le changement de selection dans le compositeur de commentaire rafraichi le spread des Commentaires
    Private IndexLigne() As Integer
    'Permet de sauvegarder les index des contacts 
    Private IndexContact() As Integer
    'Permet de sauvegarder les index des commentaires 
    Private IndexCommentaires()() As Integer


    Private LignesPN() As CDevisClient.InfoslignePN


    'Document parent
    Private FenParent As System.Windows.Forms.Form
    ''' <summary>
    ''' ArrayList is untyped: items come back as Object. With Option Strict Off, an item of the
    ''' wrong type fails only when it is used as that type, not when it is added.
    ''' </summary>
    Private FenetresEnfants As New ArrayList()

#End Region



    'Ordre d'apparition des lignes
    Private RangNouvelleLigne As Integer = 1
    'Client et Site de facturation
    Private Client As RSCustomer.CustomerSubInfo
    'Gestion du suivi de la session
    Private IDSessionErreur As Integer
    'Gestion du type d'affaire
    Private m_InterSite As Boolean
    'Variable demandée lors de la visualisation des caractéristiques
    Private TabCaracteristiques As ArrayList

    ''' <summary>
    ''' RaiseEvent on this event with no handler attached does nothing, so raising it needs no
    ''' Nothing check.
    ''' </summary>
    Public Event ModeOuvertureChanged As ModeOuvertureChangedEventHandler

    'pour la couleur des cellules dont la date de fin de validité a expirée
    Private K_COLSPAN As Integer

    'Pour savoir quels menus contextuels ont été générés pour une colonne origine spécifique
    Private m_OutilsGestionMenuContextOrigin As OutilsGraphique.ClassContextMenuOrigin

    'Contient les infos benefiques a la gestion des montants converti en devise societe
    Private m_InfosTauxConversion As CConversionDevise

    'Feuille d'impression 
    Private PrintType As FRM_ChoixImpression

    'Pour agrandir la tbx de customer
    Private m_tbxCustomerLocation As Point

    'Informations du kit
    Private m_dtsKitDetails As DTS_KIT_DETAILS

    ''' object for generating Number text file
    '''
    Private m_numTools As CNumdocTool
    Private m_dtsConsigneBak As DTS_cmdclient_consigneexp


    ''' <summary>
    ''' Until assigned, every one of these saved indexes is 0, which is also the first column of a
    ''' zero-based Spread sheet, so an unset value cannot be told apart from a real reference to
    ''' column 0. They are fields rather than constants, so nothing in this declaration fixes their
    ''' values.
    ''' </summary>
    Private SAVE_FPS_COL_REQUISITION_PN_INDEX As Integer
    Private SAVE_FPS_COL_REQUISITION_PN_IDLIGNE As Integer
    Private SAVE_FPS_COL_REQUISITION_PN_IDLIGNEPARENT As Integer
    Private SAVE_FPS_COL_REQUISITION_PN_IDPN As Integer
    Private SAVE_FPS_COL_REQUISITION_PN_IDTIERSORIGIN As Integer
    Private SAVE_FPS_COL_REQUISITION_PN_IDCOND As Integer
    Private SAVE_FPS_COL_REQUISITION_PN_IDPURCHASEUOM As Integer
    Private SAVE_FPS_COL_REQUISITION_PN_IDLGNE As Integer
    Private SAVE_FPS_COL_REQUISITION_PN_KIT As Integer
    Private SAVE_FPS_COL_REQUISITION_PN_IDKITPARENT As Integer
    Private SAVE_FPS_COL_REQUISITION_PN_LIENLGNPO As Integer
    Private SAVE_FPS_COL_REQUISITION_PN_SELECTION As Integer
    Private SAVE_FPS_COL_REQUISITION_PN_PN As Integer
    Private SAVE_FPS_COL_REQUISITION_PN_DESCRIPTION As Integer
    Private SAVE_FPS_COL_REQUISITION_PN_TYPEALTERNATE As Integer
    Private SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC As Integer
    Private SAVE_FPS_COL_REQUISITION_PN_COND As Integer
    Private SAVE_FPS_COL_REQUISITION_PN_SALEUOM As Integer
    Private SAVE_FPS_COL_REQUISITION_PN_QTY As Integer
    Private SAVE_FPS_COL_REQUISITION_PN_QTY_DELIVERED As Integer
    Private SAVE_FPS_COL_REQUISITION_PN_QTY_SHIPPED As Integer
    Private SAVE_FPS_COL_REQUISITION_PN_QTY_BOOKEDTODELIVER As Integer
    Private SAVE_FPS_COL_REQUISITION_PN_QTY_PREPARED As Integer
    Private SAVE_FPS_COL_REQUISITION_PN_ORIGIN As Integer
    Private SAVE_FPS_COL_REQUISITION_PN_PURCHASEUNITPRICE As Integer
    Private SAVE_FPS_COL_REQUISITION_PN_PURCHASEUNITPRICE_CURRENCY As Integer
    Private SAVE_FPS_COL_REQUISITION_PN_PURCHASEUOM As Integer
    Private SAVE_FPS_COL_REQUISITION_PN_PURCHASELEADTIME As Integer
    Private SAVE_FPS_COL_REQUISITION_PN_PURCHASELEADTIMEUNIT As Integer
    Private SAVE_FPS_COL_REQUISITION_PN_PURCHASEMOQ As Integer
    Private SAVE_FPS_COL_REQUISITION_PN_PURCHASEMOV As Integer
    Private SAVE_FPS_COL_REQUISITION_PN_PURCHASEMLV As Integer
    Private SAVE_FPS_COL_REQUISITION_PN_COSTS As Integer
    Private SAVE_FPS_COL_REQUISITION_PN_COSTS_CURRENCY As Integer
    Private SAVE_FPS_COL_REQUISITION_PN_COSTS_BUTTON As Integer
    Private SAVE_FPS_COL_REQUISITION_PN_SALEUNITPRICE As Integer
    Private SAVE_FPS_COL_REQUISITION_PN_SALEUNITPRICE_CURRENCY As Integer
    Private SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY As Integer
    Private SAVE_FPS_COL_REQUISITION_PN_TOTALSALEPRICE As Integer
    Private SAVE_FPS_COL_REQUISITION_PN_TOTALSALEPRICE_CURRENCY As Integer
    Private SAVE_FPS_COL_REQUISITION_PN_TOTALDISCOUNTEDSALEPRICE As Integer
    Private SAVE_FPS_COL_REQUISITION_PN_TOTALDISCOUNTEDSALEPRICE_CURRENCY As Integer
    Private SAVE_FPS_COL_REQUISITION_PN_DROPSHIPMENT As Integer
    Private SAVE_FPS_COL_REQUISITION_PN_SALELEADTIME As Integer
    Private SAVE_FPS_COL_REQUISITION_PN_SALELEADTIMEUNIT As Integer
    Private SAVE_FPS_COL_REQUISITION_PN_SALEMOQ As Integer
    Private SAVE_FPS_COL_REQUISITION_PN_SALEMINQTY As Integer
    Private SAVE_FPS_COL_REQUISITION_PN_SALEMAXQTY As Integer
    Private SAVE_FPS_COL_REQUISITION_PN_CERTIFICATION As Integer
    Private SAVE_FPS_COL_REQUISITION_PN_CERTIFICATION_BUTTON As Integer
    Private SAVE_FPS_COL_REQUISITION_PN_INCOTERM As Integer
    Private SAVE_FPS_COL_REQUISITION_PN_MARGIN As Integer
    Private SAVE_FPS_COL_REQUISITION_PN_AGENTMARGIN As Integer
    Private SAVE_FPS_COL_REQUISITION_PN_DISCOUNT As Integer
    Private SAVE_FPS_COL_REQUISITION_PN_QUOTATION_NUMBER As Integer
    Private FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY As Integer

    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_REQUISITION_ITEM As System.Windows.Forms.MenuItem
    Friend WithEvents TAB_ConsigneExp As System.Windows.Forms.TabPage
    Friend WithEvents cbx_consigneexp As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tbx_comment As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbl_cmdparent As System.Windows.Forms.Label
    Friend WithEvents btn_cmdParent As System.Windows.Forms.Button
    Friend WithEvents tbx_cmdParent As System.Windows.Forms.TextBox
    Friend WithEvents lbl_jours As System.Windows.Forms.Label
    Friend WithEvents cbx_jours As System.Windows.Forms.ComboBox
    Friend WithEvents bind_consigne As System.Windows.Forms.BindingSource
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lst_parentOrders As System.Windows.Forms.ListBox
    ''' <summary>
    ''' This is a separate ErrorProvider from the one named ErrorProvider. Error marks set through
    ''' one are cleared only through that same provider, so clearing one leaves the other's marks
    ''' visible.
    ''' </summary>
    Friend WithEvents EPConsigne As System.Windows.Forms.ErrorProvider
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents ctx_eligible As System.Windows.Forms.MenuItem
    Friend WithEvents ctx_eligible_set As System.Windows.Forms.MenuItem
    Friend WithEvents ctx_eligible_remove As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_importQtn As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_setAlternate As System.Windows.Forms.MenuItem
    Friend WithEvents dtp_ship As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Private FPS_COL_REQUISITION_PN_NBCHARACTERISTIC As Integer

    Private components As System.ComponentModel.IContainer
    Friend WithEvents TAB_MAIN As System.Windows.Forms.TabPage
    Friend WithEvents TBX_NUMBER As System.Windows.Forms.TextBox
    Friend WithEvents LBL_NUMBER As System.Windows.Forms.Label
    Friend WithEvents LBL_DATE As System.Windows.Forms.Label
    Friend WithEvents TBX_USER As System.Windows.Forms.TextBox
    Friend WithEvents LBL_USER As System.Windows.Forms.Label
    Friend WithEvents LBL_STATUS As System.Windows.Forms.Label
    Friend WithEvents LBL_SITE As System.Windows.Forms.Label
    Friend WithEvents TAB_CONTACT As System.Windows.Forms.TabPage
    Friend WithEvents TAB_COMMENT As System.Windows.Forms.TabPage

    ''' <summary>
    ''' Dim at class level declares a Private field, and both of these flags start False.
    ''' </summary>
    Dim flagtrysave As Boolean
    Dim numchanged As Boolean

    Dim m_already As Boolean

    ''' <summary>
    ''' Declared Private yet it implements I_Document_InfosAble.FermerFRMInfos, so outside code can
    ''' attach a handler only through an I_Document_InfosAble reference to this form, not through an
    ''' FRM_REQUISITION reference.
    ''' </summary>
    Private Event FermerFRMInfos As I_Document_InfosAble.FermerFRMInfosEventHandler Implements I_Document_InfosAble.FermerFRMInfos
    ''' <summary>
    ''' As with the event above, the only outside path to this event is the I_Document_InfosAble
    ''' interface, because the declaration itself is Private.
    ''' </summary>
    Private Event IndexLigneSpreadChanged As I_Document_InfosAble.IndexLigneSpreadChangedEventHandler Implements I_Document_InfosAble.IndexLigneSpreadChanged

    ''' <summary>
    ''' A String field starts as Nothing, not as an empty string. Calling a member such as Length on
    ''' it before assignment throws.
    ''' </summary>
    Private m_numWO As String
    Private m_updateEnCours As Boolean

End Class
