#Region "imports DLL"
Imports TalvoVia
Imports SPM_Core
#End Region

Partial Public Class FRM_QUOTATION
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument
    Implements I_Document_InfosAble

#Region "Attributes"

    '=======================
    '   Attributes
    '=======================

#Region "Shared Attributes"
    '20/02/2012
    'Private Shared Attributes

#End Region

#Region "Attributes"


#Region "Object manipulated"

    ''' <summary>
    ''' Old Devis 
    ''' </summary>
    Private Quotation As CQuotation

    'finalement pas utilise!!!
    ''' <summary>
    ''' Saved Devis chargé et modifié 
    ''' </summary>
    Private QuotationSave As CQuotation

#End Region

#Region "Attributes Management State"
    ''' <summary>
    ''' ModeCreation ou ModeEdition
    ''' </summary>
    Private ModeOuverture As ModeOuverture

    ''' <summary>
    ''' flag pour ignorer l'execution par des Event field changed() pendant un chargement
    ''' </summary>
    Private ChargementEnCours As Boolean

    ''' <summary>
    ''' flag a true quand un calcul est en cours. Pour eviter toute reentrance a la desactivation 
    ''' de la textbox (calcules au lostfocus desactive le bouton save quand true)
    ''' </summary>
    Private m_flagCalculEnCours As Boolean

    ''' <summary>
    ''' recording if customerLocation has changed 
    ''' </summary>
    Private Changement As Boolean
    ''' <summary>
    ''' These two flags are separate fields from Changement. Setting one never sets Changement or
    ''' the other flag, so code that tests only Changement does not see changes recorded here.
    ''' </summary>
    Private ChangementCoordLiv As Boolean
    Private ChangementCoordFact As Boolean

    ''' <summary>
    ''' recording if contact list has changed 
    ''' </summary>
    Public ChangementContact As Boolean

    ''' <summary>
    ''' recording if quotation data has changed 
    ''' </summary>
    Private ChangementQuotation As Boolean

    ''' <summary>
    ''' recording if comment lines have changed 
    ''' </summary>
    Private ChangementCommentaires As Boolean

    ''' <summary>
    ''' Tableau donnant l'état de modification (à insérer/modifier/supprimer/inchangé) 
    ''' de chacune des lignes (PN) de la Quotation
    ''' Uniquement lors du chargement original de la Quotation depuis la BDD
    ''' </summary>
    Private EtatsLignes() As Etat

    ''' <summary>
    ''' Image de EtatsLignes juste à l'origine. Passe à  Inchangé lorsque l'on enregistre.
    ''' </summary>
    Private EtatsLignesSave() As Etat

    ''' <summary>
    ''' Tableau donnant l'état de modification (à insérer/modifier/supprimer/inchangé) 
    ''' de chacun des Contacts de la Quotation
    ''' Uniquement lors du chargement original de la Quotation depuis la BDD
    ''' </summary>
    Private EtatsContacts() As Etat

    ''' <summary>
    ''' Image de EtatsContacts juste à l'origine. Passe à  Inchangé lorsque l'on enregistre.
    ''' </summary>
    Private EtatsContactsSave() As Etat

    ''' <summary>
    ''' Tableau donnant l'état de modification (à insérer/modifier/supprimer/inchangé) 
    ''' de chacun des Commentaires de chaque ligne de la Quotation
    ''' Uniquement lors du chargement original de la Quotation depuis la BDD
    ''' </summary>
    Private EtatsCommentaires()() As Etat

    ''' <summary>
    ''' Image de EtatsCommentaires juste à l'origine. Passe à  Inchangé lorsque l'on 
    ''' enregistre.
    ''' </summary>
    Private EtatsCommentairesSave()() As Etat

    ''' <summary>
    ''' Flag indiquant si l'onglet des Contacts a été affiché au moins une fois durant la 
    ''' modification de la Quotation et donc déjà  mis à  jour si besoin. Evite de réitérer inutilement 
    ''' les initialisations de l'interface en mode normal.
    ''' </summary>
    Private TABCONTACTDejaActive As Boolean

    '26/02/2012
    ''' <summary>
    ''' Flag indiquant si l'onglet d'adresse de facturation a été affiché au moins une fois durant la 
    ''' modification de la Quotation et donc déjà  mis à  jour si besoin. Evite de réitérer inutilement 
    ''' les initialisations de l'interface en mode normal.
    ''' </summary>
    Private TABINVOICINGDejaActive As Boolean

    Private TABDELIVERYDejaActive As Boolean


    ''' <summary>
    ''' Flag indiquant si les commentaires ont été chargés. Evite de réitérer inutilement 
    ''' les initialisations de l'interface en mode normal.
    ''' </summary>
    ' True at first: the comment sheet stays empty until it is first drawn, and saving walks its rows.
    Private RefreshComment As Boolean = True

    ''' <summary>
    ''' Index de la ligne dans Quotation.LignesPN (ordre des lignes avant re-ordonnancement du spread)
    ''' </summary>
    Private IndexLigne() As Integer

    ''' <summary>
    ''' Index du Contact dans Quotation.Contacts
    ''' </summary>
    Private IndexContact() As Integer

    'Ajout du 3-1-2008
    ''' <summary>
    ''' Index du commentaire dans tous les commentaires par ligne PN de la 
    ''' Quotation.commentairesPN
    ''' </summary>
    Private IndexCommentaires()() As Integer

    ''' <summary>
    ''' Liste de correspondance entre l'index de pn dans le spread, 
    ''' et celui duport quotation.lignes.
    ''' </summary>
    ''' <remarks></remarks>
    Private LignesPN() As CDevisClient.InfoslignePN

    ''' <summary>
    ''' sauvegarde de la fiche parent
    ''' </summary>
    Private FenParent As System.Windows.Forms.Form
    ''' <summary>
    ''' This is an untyped ArrayList, so it accepts any object. Each element needs a cast when read,
    ''' and a wrong type only shows up at that cast. It stays Nothing until created.
    ''' </summary>
    Private FenetresEnfants As ArrayList

#End Region

#Region "Form Controls"

    ''' <summary>
    ''' ComboBox dans la GridControl
    ''' Surcharge à  la création des colonnes par les explicitations de MouseHover
    ''' </summary>
    Private WithEvents ComboSpreadQuotationSaleUnitCurr As CSpreadCombo

    ''' <summary>
    ''' ComboBox dans la GridControl
    ''' Surcharge à  la création des colonnes par les explicitations de MouseHover
    ''' Mai 2007
    ''' </summary>
    Private WithEvents ComboSpreadQuotationIncoterm As CSpreadCombo

    ''' <summary>
    ''' ComboBox dans la GridControl
    ''' Surcharge à  la création des colonnes par les explicitations de MouseHover
    ''' Aout 2007
    ''' </summary>
    Private WithEvents ComboSpreadQuotationLeadTimeUnit As CSpreadCombo

    '14/02/2012
    ''' <summary>
    ''' ComboBox dans la Grid Control
    ''' </summary>
    Private WithEvents ComboSpreadStatus As CSpreadCombo

    ''' <summary>
    ''' variable concernant le rang des lignes insérées. Permet d'incrémenter le rang du pn
    ''' </summary>
    Private RangNouvelleLigne As Integer

#End Region

#Region "Divers"

    ''' <summary>
    ''' groupement des inforamtion client = Customer, billing, delivery
    ''' </summary>
    Private Client As RSCustomer.CustomerSubInfo

    ''' <summary>
    ''' ArrayList telle que TabCaracteristiques(n) contient les caracteristiques du pn n du devis
    ''' </summary>
    Private TabCaracteristiques As System.Collections.ArrayList


#End Region

#End Region

#End Region

#Region "Events"

    ''' <summary>
    ''' Handlers run synchronously on the thread that raises the event, in the order they were
    ''' added. An exception in one handler reaches the code that raised it, and the remaining
    ''' handlers are skipped.
    ''' </summary>
    Public Event ModeOuvertureChanged As ModeOuvertureChangedEventHandler
    ''' <summary>
    ''' Despite the K_ prefix this is a writable field, not a constant, and it holds 0 until
    ''' assigned.
    ''' </summary>
    Private K_COLSPAN As Integer
    Private m_OutilsGestionMenuContextOrigin As OutilsGraphique.ClassContextMenuOrigin
    Private m_InfosTauxConversion As CConversionDevise
    Private m_intefaceCache As SPM_Core.CacheTools.Tiers.CInterfaceCache_1Field
    ''' <summary>
    ''' A Point is a structure, so this field is never Nothing. An unset value reads as (0, 0), the
    ''' same as a real position at the origin.
    ''' </summary>
    Private m_tbxCustomerLocation As System.Drawing.Point
    ''' <summary>
    ''' This list is Nothing until created, and adding to it before then throws
    ''' NullReferenceException. Its elements are untyped objects.
    ''' </summary>
    Private avertissements As System.Collections.ArrayList
    Private flagtrysave As Boolean
    Private m_numTools As CNumdocTool
    Private m_showOtherQtnList As Boolean
    ''' <summary>
    ''' An Integer cannot hold Nothing, so an incoterm default that was never set and a default
    ''' stored as 0 look the same here.
    ''' </summary>
    Private m_incotermDefaut As Integer

    ''' <summary>
    ''' These column indexes are Integer fields, not constants, so each is 0 until code assigns it.
    ''' An index read before it is set points at column 0 without any error, and two unset indexes
    ''' point at the same column.
    ''' </summary>
    Private SAVE_FPS_COL_QUOTATION_PN_INDEX As Integer
    'cette colonne est cachée afin de stocker l'Identifiant de la ligne
    Private SAVE_FPS_COL_QUOTATION_PN_IDLIGNE As Integer
    Private SAVE_FPS_COL_QUOTATION_PN_IDLIGNEPARENT As Integer
    Private SAVE_FPS_COL_QUOTATION_PN_IDPN As Integer
    Private SAVE_FPS_COL_QUOTATION_PN_IDTIERSORIGIN As Integer
    Private SAVE_FPS_COL_QUOTATION_PN_IDCOND As Integer
    Private SAVE_FPS_COL_QUOTATION_PN_IDPURCHASEUOM As Integer


    ''' <summary>
    ''' Once assigned, every index in this series must be distinct. Two names sharing a value would
    ''' read and write the same cell of the sheet.
    ''' </summary>
    Private SAVE_FPS_COL_QUOTATION_PN_KIT As Integer
    Private SAVE_FPS_COL_QUOTATION_PN_IDKITPARENT As Integer
    Private SAVE_FPS_COL_QUOTATION_PN_IDLGNE As Integer
    Private SAVE_FPS_COL_QUOTATION_PN_SELECTION As Integer
    Private SAVE_FPS_COL_QUOTATION_PN_PN As Integer
    Private SAVE_FPS_COL_QUOTATION_PN_DESCRIPTION As Integer
    Private SAVE_FPS_COL_QUOTATION_PN_TYPEALTERNATE As Integer
    Private SAVE_FPS_COL_QUOTATION_PN_CHARACTERISTIC As Integer
    Private SAVE_FPS_COL_QUOTATION_PN_COND As Integer
    Private SAVE_FPS_COL_QUOTATION_PN_SALEUOM As Integer
    Private SAVE_FPS_COL_QUOTATION_PN_QTY As Integer
    Private SAVE_FPS_COL_QUOTATION_PN_ORIGIN As Integer
    'Coté Purchase
    Private SAVE_FPS_COL_QUOTATION_PN_PURCHASEUNITPRICE As Integer
    Private SAVE_FPS_COL_QUOTATION_PN_PURCHASEUNITPRICE_CURRENCY As Integer
    Private SAVE_FPS_COL_QUOTATION_PN_PURCHASEUOM As Integer
    Private SAVE_FPS_COL_QUOTATION_PN_PURCHASELEADTIME As Integer
    Private SAVE_FPS_COL_QUOTATION_PN_PURCHASELEADTIMEUNIT As Integer
    Private SAVE_FPS_COL_QUOTATION_PN_PURCHASEMOQ As Integer
    Private SAVE_FPS_COL_QUOTATION_PN_PURCHASEMOV As Integer
    Private SAVE_FPS_COL_QUOTATION_PN_PURCHASEMLV As Integer
    Private SAVE_FPS_COL_QUOTATION_PN_COSTS As Integer
    Private SAVE_FPS_COL_QUOTATION_PN_COSTS_CURRENCY As Integer
    Private SAVE_FPS_COL_QUOTATION_PN_COSTS_BUTTON As Integer
    'Coté Vente
    Private SAVE_FPS_COL_QUOTATION_PN_SALEUNITPRICE As Integer
    Private SAVE_FPS_COL_QUOTATION_PN_SALEUNITPRICE_CURRENCY As Integer
    Private SAVE_FPS_COL_QUOTATION_PN_CUSTOMERCURRENCY As Integer
    Private SAVE_FPS_COL_QUOTATION_PN_TOTALSALEPRICE As Integer
    Private SAVE_FPS_COL_QUOTATION_PN_TOTALSALEPRICE_CURRENCY As Integer
    Private SAVE_FPS_COL_QUOTATION_PN_TOTALDISCOUNTEDSALEPRICE As Integer
    Private SAVE_FPS_COL_QUOTATION_PN_TOTALDISCOUNTEDSALEPRICE_CURRENCY As Integer
    Private SAVE_FPS_COL_QUOTATION_PN_SALELEADTIME As Integer
    Private SAVE_FPS_COL_QUOTATION_PN_SALELEADTIMEUNIT As Integer
    Private SAVE_FPS_COL_QUOTATION_PN_SALEMOQ As Integer
    Private SAVE_FPS_COL_QUOTATION_PN_SALEMINQTY As Integer
    Private SAVE_FPS_COL_QUOTATION_PN_SALEMAXQTY As Integer
    Private SAVE_FPS_COL_QUOTATION_PN_CERTIFICATION As Integer
    Private SAVE_FPS_COL_QUOTATION_PN_CERTIFICATION_BUTTON As Integer
    Private SAVE_FPS_COL_QUOTATION_PN_INCOTERM As Integer
    'autres
    Private SAVE_FPS_COL_QUOTATION_PN_MARGIN As Integer
    Private SAVE_FPS_COL_QUOTATION_PN_AGENTMARGIN As Integer
    Private SAVE_FPS_COL_QUOTATION_PN_DISCOUNT As Integer
    Private SAVE_FPS_COL_QUOTATION_PN_REQUISITION_NUMBER As Integer
    ''' <summary>
    ''' This index has no SAVE_ prefix, unlike the rest of the series. Search for it by its exact
    ''' name when columns are renumbered.
    ''' </summary>
    Private FPS_COL_QUOTATION_PN_NBCUSTOMERCURRENCY As Integer


    '20/11/2012
    Private WithEvents BTN_Send As System.Windows.Forms.Button
    ''' <summary>
    ''' With WithEvents, Handles clauses follow whatever instance the field holds. Assigning a new
    ''' MenuItem moves the handlers to it, and setting the field to Nothing detaches them.
    ''' </summary>
    Private WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Private WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Private WithEvents CTXMNU_QUOTATION_UNKNOWNPN_ITEM As System.Windows.Forms.MenuItem
    Private WithEvents CTXMNU_QUOTATION_UNKNOWNPN_INSETPN As System.Windows.Forms.MenuItem
    Private WithEvents CTXMNU_QUOTATION_UNKNOWNPN_SEARCHANDINSERTPN As System.Windows.Forms.MenuItem
    Private WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Private WithEvents mnu_setAlternate As System.Windows.Forms.MenuItem
    Private FPS_COL_QUOTATION_PN_NBCHARACTERISTIC As Integer

#End Region

#Region " Windows Form Designer generated code "

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Designer controls are Friend, so any code in the assembly can read or change them. Renaming
    ''' a control here also means renaming it in every Handles clause that lists it.
    ''' </summary>
    Friend WithEvents TBX_NUMBER As System.Windows.Forms.TextBox
    Friend WithEvents LBL_NUMBER As System.Windows.Forms.Label
    Friend WithEvents LBL_DATE As System.Windows.Forms.Label
    Friend WithEvents LBL_CUSTOMER As System.Windows.Forms.Label

    Friend WithEvents TBX_USER As System.Windows.Forms.TextBox
    Friend WithEvents LBL_USER As System.Windows.Forms.Label
    Friend WithEvents TAB_MAIN As System.Windows.Forms.TabPage
    Friend WithEvents TAB_COMMENT As System.Windows.Forms.TabPage
    Friend WithEvents LBL_STATUS As System.Windows.Forms.Label
    Friend WithEvents LBL_SITE As System.Windows.Forms.Label
    Friend WithEvents RTB_COMMENT As System.Windows.Forms.RichTextBox
    Friend WithEvents TAB_CONTACT As System.Windows.Forms.TabPage

    'Add QUO-01005
    Friend WithEvents TBX_CUSTOMER_REF As System.Windows.Forms.TextBox
    Friend WithEvents LBL_CUSTOMER_REF As System.Windows.Forms.Label

    Friend WithEvents CBX_SITE As System.Windows.Forms.ComboBox
    Friend WithEvents TAB_INVOICING_ADDRESS As System.Windows.Forms.TabPage

    Friend WithEvents TAB_DELIVERY_ADDRESS As System.Windows.Forms.TabPage

    Friend WithEvents MenuExtender1 As VelveVik.MenuExtender
    Friend WithEvents TAB_GENERALINFOS As System.Windows.Forms.TabControl
    ''' <summary>
    ''' Row order in this spread is not the order of Quotation.LignesPN. Go through IndexLigne to
    ''' reach the quotation line behind a row.
    ''' </summary>
    Friend WithEvents FPS_PN As FarPoint.Win.Spread.FpSpread

    'popup lignes

    'Ajout du 3-1-2008

    'Ajout d'un sheet dans le spread PN
    'Spread pour les info kit
    'Popup KIT

    'TAB Contact

    'TAB commentaires

    'Ajout d'un popup pour les infos Kit
    '--------------------------------------------------

    '14/02/2012
    'Supp: chb_cancelled
    '13/01/2012

    'Mantis 0008836: Ajout d'un bouton pour copier une ligne

    '11/06/2013

    'ajout du 29-10-2007

    'NoQuote button =>>RFQ button

    Friend WithEvents CTXMNU_QUOTATION_EXCHRATEDATE As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_QUOTATION_UNKNOWNPN_CREATEPN As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_QUOTATION_UNKNOWNPN_RENAME As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_QUOTATION_UNKNOWNPN_REMOVE As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_QUOTATION_UNKNOWNPN As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_QUOTATION_UNKNOWNPN_SEARCH_REPLACE As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_QUOTATION_SEARCH_ADDPN As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_QUOTATION_UNKNOWNPN_REFRESH As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_QUOTATION_REFRESH As System.Windows.Forms.MenuItem
    Friend WithEvents TbxT_Customer As SPM_Core.CacheTools.Tiers.TextBoxTiers


#End Region

#Region "Custom component declaration"

#End Region
    Private numChanged As Boolean
    Private m_already As Boolean
    ''' <summary>
    ''' The Implements clause binds this event to the interface member, so a handler added through
    ''' an I_Document_InfosAble reference receives it. Its delegate type must match the one the
    ''' interface declares.
    ''' </summary>
    Public Event FermerFRMInfos As I_Document_InfosAble.FermerFRMInfosEventHandler Implements I_Document_InfosAble.FermerFRMInfos
    ''' <summary>
    ''' This event is bound to I_Document_InfosAble in the same way as FermerFRMInfos above.
    ''' Renaming or retyping it on either side breaks the other.
    ''' </summary>
    Public Event IndexLigneSpreadChanged As I_Document_InfosAble.IndexLigneSpreadChangedEventHandler Implements I_Document_InfosAble.IndexLigneSpreadChanged
End Class
