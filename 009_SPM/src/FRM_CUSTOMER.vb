' Declares the fields of a partial customer form that is a Windows Forms Form implementing
' I_MdiDocument. These are an opening mode, a Boolean flag, and paired working and Save arrays of
' Module1.Etat for four sections. They also cover Integer index arrays and a parent Form
' reference. The rest are designer-style controls spread over address, contact, quotation,
' exchange and packing tabs, plus a grid binder and a selection manager for each of the rrq and
' exchange grids. Only declarations appear here, so every reference field and array starts as
' Nothing and every Boolean as False until other code assigns them.
Imports VB = Microsoft.VisualBasic
Imports System.Runtime.Serialization.Formatters.Binary
Imports TalvoVia
Imports TalvoVia.Third
Imports SPMStatus_Library
Imports WizardDatePicker
Imports PeldeRex
Imports SPM_Core.Module1

Partial Public Class FRM_CUSTOMER
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument

#Region "Attributes"
    ''' <summary>
    ''' The field has the same name as its type, so inside the class an unqualified ModeOuverture
    ''' binds to this field; the type therefore has to be written with the full SPM_Core.Module1
    ''' qualifier.
    ''' </summary>
    Private ModeOuverture As SPM_Core.Module1.ModeOuverture
    ''' <summary>
    ''' Only declared here; as a VB Boolean it starts False until some code sets it.
    ''' </summary>
    Private ChargementEnCours As Boolean

    'Gestion des differents etats de l'encart Address
    Private EtatsCoordLiv() As Module1.Etat
    ''' <summary>
    ''' The state arrays come in pairs, a working array and a Save array for each of CoordLiv,
    ''' CoordFact, Contacts and Transitaires, all of element type Module1.Etat. None is sized here,
    ''' so any indexing before allocation throws a NullReferenceException.
    ''' </summary>
    Private EtatsCoordFact() As Module1.Etat
    Private EtatsContacts() As Module1.Etat
    Private EtatsTransitaires() As Module1.Etat
    Private EtatsCoordLivSave() As Module1.Etat
    Private EtatsCoordFactSave() As Module1.Etat
    Private EtatsContactsSave() As Module1.Etat
    Private EtatsTransitairesSave() As Module1.Etat

    'Quand l'utilisateur décide d'afficher ou non une tab, la tab n'est chargée que si le chargement n'a pas encore était effectué
    'ou si le data ont été modifié par l'utilisateur

    'TAB de la page
    'TAB contact
    'Tab Forward Agent
    'Tab Invoicing
    'Tab Delivery
    'Tab CATEGORY
    'Tab QUOTATIONS
    'Tab REQUISITIONS
    'TAB REPAIRQUOT
    'TAB REPAIREQ
    'TAB INVOICE
    'TAB EXCHANGE

    'Gestion des filtres personnalisés pour les colonnes des spreads


    'Handle de la fenetre parent
    Private FenParent As System.Windows.Forms.Form

    'index coordlivraison
    Private IndexCoordLiv() As Integer

    'index de la coordfacturation
    Private IndexCoordFact() As Integer
    ''' <summary>
    ''' IndexContact and IndexTrans are unsized Integer arrays like the two above, so UBound or
    ''' indexing on them fails until they are allocated.
    ''' </summary>
    Private IndexContact() As Integer
    Private IndexTrans() As Integer
    ''' <summary>
    ''' Because these fields are WithEvents, any Handles clause on them hooks up when a control is
    ''' assigned. Assigning a new instance detaches the handlers from the old one.
    ''' </summary>
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btn_webAccess As System.Windows.Forms.Button
    Friend WithEvents chk_excludeFromStat As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' grid_rrq and grid_exchange are plain DataGridView controls; the binder and selection-manager
    ''' fields near the end of the class share the RRQ and EXC suffixes.
    ''' </summary>
    Friend WithEvents grid_rrq As System.Windows.Forms.DataGridView
    Friend WithEvents TAB_EXCHANGE As System.Windows.Forms.TabPage
    Friend WithEvents grid_exchange As System.Windows.Forms.DataGridView
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbx_incoterm As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' BindIncoterm, bind_pack_UOM and bind_pkg are BindingSource components declared beside the
    ''' combo boxes cbx_incoterm and cbx_uom.
    ''' </summary>
    Friend WithEvents BindIncoterm As System.Windows.Forms.BindingSource
    Friend WithEvents cbx_day As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Tab_Packing As System.Windows.Forms.TabPage
    Friend WithEvents cbx_template As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chk_packingRequired As System.Windows.Forms.CheckBox
    Friend WithEvents tbx_description As System.Windows.Forms.TextBox
    Friend WithEvents tbx_contract As System.Windows.Forms.TextBox
    Friend WithEvents cbx_uom As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents bind_pack_UOM As System.Windows.Forms.BindingSource
    Friend WithEvents bind_pkg As System.Windows.Forms.BindingSource
    Friend WithEvents Label11 As System.Windows.Forms.Label
    ''' <summary>
    ''' chk_incoterm, chk_day and chk_lock are separate CheckBox fields from the cbx_incoterm and
    ''' cbx_day combo boxes declared above.
    ''' </summary>
    Friend WithEvents chk_incoterm As System.Windows.Forms.CheckBox
    Friend WithEvents chk_day As System.Windows.Forms.CheckBox
    Friend WithEvents chk_lock As System.Windows.Forms.CheckBox
#End Region

#Region "Form Generated code by VB.NET"


    ''' <summary>
    ''' These fields follow the designer naming of TBX for text boxes, LBL for labels and CBX for
    ''' combo boxes.
    ''' </summary>
    Friend WithEvents TBX_CODE As System.Windows.Forms.TextBox
    Friend WithEvents LBL_CODE As System.Windows.Forms.Label
    Friend WithEvents LBL_NAME As System.Windows.Forms.Label
    Friend WithEvents TBX_NAME As System.Windows.Forms.TextBox
    Friend WithEvents TAB_MAIN_ADDRESS As System.Windows.Forms.TabPage
    Friend WithEvents TAB_INVOICING_ADDRESS As System.Windows.Forms.TabPage
    Friend WithEvents TAB_DELIVERY_ADDRESS As System.Windows.Forms.TabPage
    Friend WithEvents LBL_MAIN_ADDRESS As System.Windows.Forms.Label
    Friend WithEvents LBL_MAIN_ZC As System.Windows.Forms.Label
    Friend WithEvents LBL_MAIN_CITY As System.Windows.Forms.Label
    Friend WithEvents LBL_MAIN_COUNTRY As System.Windows.Forms.Label
    Friend WithEvents TBX_MAIN_ADDRESS_1 As System.Windows.Forms.TextBox
    Friend WithEvents TBX_MAIN_ZC As System.Windows.Forms.TextBox
    Friend WithEvents TBX_MAIN_CITY As System.Windows.Forms.TextBox
    Friend WithEvents TBX_MAIN_ADDRESS_2 As System.Windows.Forms.TextBox
    Friend WithEvents TBX_MAIN_ADDRESS_3 As System.Windows.Forms.TextBox
    Friend WithEvents TBX_MAIN_PHONE As System.Windows.Forms.TextBox
    Friend WithEvents TBX_MAIN_FAX As System.Windows.Forms.TextBox
    Friend WithEvents TBX_MAIN_MAIL As System.Windows.Forms.TextBox
    Friend WithEvents LBL_MAIN_PHONE As System.Windows.Forms.Label
    Friend WithEvents LBL_MAIN_FAX As System.Windows.Forms.Label
    Friend WithEvents LBL_MAIN_MAIL As System.Windows.Forms.Label
    Friend WithEvents TAB_CONTACT As System.Windows.Forms.TabPage
    Friend WithEvents LBL_CURRENCY As System.Windows.Forms.Label
    Friend WithEvents LBL_DISCOUNT As System.Windows.Forms.Label
    Friend WithEvents TBX_DISCOUNT As System.Windows.Forms.TextBox
    Friend WithEvents LBL_VAT As System.Windows.Forms.Label
    ''' <summary>
    ''' Despite its TAB_ prefix, this field is a TabControl, while the other TAB_ fields are TabPage
    ''' instances.
    ''' </summary>
    Friend WithEvents TAB_QUOTATIONS_ORDERS As System.Windows.Forms.TabControl
    Friend WithEvents TAB_QUOTATIONS As System.Windows.Forms.TabPage
    Friend WithEvents LBL_RELIABILITY As System.Windows.Forms.Label
    Friend WithEvents CBX_VAT As System.Windows.Forms.ComboBox
    Friend WithEvents CBX_CURRENCY As System.Windows.Forms.ComboBox
    Friend WithEvents CBX_RELIABILITY As System.Windows.Forms.ComboBox
    Friend WithEvents LBL_MAIN_WEBSITE As System.Windows.Forms.Label
    Friend WithEvents TBX_MAIN_WEBSITE As System.Windows.Forms.TextBox
    Friend WithEvents CBX_MAIN_COUNTRY As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' These use the legacy ContextMenu and MenuItem classes rather than ContextMenuStrip, so their
    ''' items are MenuItem objects and not ToolStripItem objects.
    ''' </summary>
    Friend WithEvents CTXMNU_INVOICING As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_INVOICING_VIEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_INVOICING_NEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_INVOICING_DEL As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_DELIVERY As System.Windows.Forms.ContextMenu

    'Timer permetttant de trier le spread....

    Private m_gbRRQ, m_gbEXC As CGridBinder

    ''' <summary>
    ''' With a comma list in VB, both names take the trailing type, so m_cdRRQ and m_cdEXC are both
    ''' CDatagridviewSelectionManager, just as both m_gb fields are CGridBinder.
    ''' </summary>
    Private m_cdRRQ, m_cdEXC As CDatagridviewSelectionManager

    ''' <summary>
    ''' This is the designer's IContainer field for non-visual components, and it is Nothing until
    ''' the designer code creates it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
#End Region

End Class
