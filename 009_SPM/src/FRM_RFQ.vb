' Declares the state of an RFQ editing form: the working RFQ object and a second instance of the
' same type, per-row and per-comment state arrays with matching save copies, spread combo helpers,
' child-window and characteristic lists, and the column positions of the FPS_RFQ grid. Column
' positions are copied from Constantes into per-instance fields when the form is created, so each
' form works from its own copy. The form exposes four events, each with its own delegate type,
' that listeners can subscribe to. The designer region declares the controls with WithEvents and
' pairs a constructor that builds them with a Dispose that releases the components container.
Imports VB = Microsoft.VisualBasic
Imports System.Web.Mail
Imports TalvoVia

Imports DRADEREX_AlgoSyntheseDim
Imports System.Data.SqlClient
Imports DRADEREX_Wizard
Imports FarPoint.Win.Spread

Imports SPM_Core
Imports FarPoint.Win
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports System.Drawing

Imports Pv_SPMStatus_Library = SPMStatus_Library.PublicVariables

Imports System.Windows.Forms

Partial Public Class FRM_RFQ
    Inherits Form
    Implements I_MdiDocument
    '=========================================================================================================
    ' Tableaux propre à la RFQ courante
    '=========================================================================================================
    ' Le tableau GeneralRFQ contient toutes les données relatives à la RFQ courante.
    Private GeneralRFQ As New CGeneralRFQ
    ' Pour gérer les annulations, on met systématiquement une copie de la RFQ que l'on était en passe d'enregistrer dans un tableau auxillaire.
    Private GeneralRFQSave As New CGeneralRFQ
    ' Pour pouvoir gérer à terme plusieurs RFQ à la fois, nous avons besoin d'un tableau de variables.
    ' Ce tableau a un sens dès lors que l'on commence à avoir accès à plusieurs RFQ à la fois.
    Private RFQ() As Integer

    ' Reprise des paramètres d'ouverture
    Private ModeOuverture As SPM_Core.Module1.ModeOuverture

    '=========================================================================================================
    ' Drapeaux
    '=========================================================================================================
    Private ChargementEnCours As Boolean
    ''' <summary>
    ''' The three Boolean flags start as False, since they have no initializer.
    ''' </summary>
    Private ModificationEnCours As Boolean
    Private Changement As Boolean
    ''' <summary>
    ''' Declared with an upper bound of 0, so the array holds exactly one element, index 0,
    ''' initially False.
    ''' </summary>
    Private TABRFQDejaActive(0) As Boolean
    '
    Dim EtatsLignes() As Module1.Etat
    ''' <summary>
    ''' Row state and its save copy are left unsized and are Nothing until an array is assigned, so
    ''' any access before then fails.
    ''' </summary>
    Dim EtatsLignesSave() As Module1.Etat
    ''' <summary>
    ''' Jagged arrays: the outer array and each inner array must be allocated separately before an
    ''' element can be read or written.
    ''' </summary>
    Dim EtatsCommentaires()() As Module1.Etat
    Dim EtatsCommentairesSave()() As Module1.Etat

    ''' <summary>
    ''' The three combo helpers are Nothing until created elsewhere.
    ''' </summary>
    Dim ComboSpreadRFQCurrency As CSpreadCombo
    Dim ComboSpreadRFQCond As CSpreadCombo
    Dim ComboSpreadRFQLeadTimeUnit As CSpreadCombo

    ''' <summary>
    ''' Row and comment index tables mirror the shape of the state arrays above: one flat array and
    ''' one jagged array, both unallocated here.
    ''' </summary>
    Dim IndexLigne() As Integer
    Dim IndexCommentaires()() As Integer

    '
    Private FenParent As Form
    ''' <summary>
    ''' An untyped ArrayList, so entries are stored as Object and must be cast back when read.
    ''' </summary>
    Private FenetresEnfants As New ArrayList()

    ''' <summary>
    ''' Starts at 1 rather than 0.
    ''' </summary>
    Private RangNouvelleLigne As Integer = 1

    '
    Public Event CellChanged As CellChangedEventHandler
    ''' <summary>
    ''' Each event uses the delegate type declared just below it, so a handler must match that
    ''' delegate's parameter list exactly.
    ''' </summary>
    Public Event NumberChanged As NumberChangedEventHandler
    Public Event SiteChanged As SiteChangedEventHandler
    Public Event CaracteristiqueAdded As CaracteristiqueAddedEventHandler
    ''' <summary>
    ''' A cell change carries five values: supplier ID, sheet view index, RFQ row index, column and
    ''' the new value as Object, so receivers must cast it.
    ''' </summary>
    Public Delegate Sub CellChangedEventHandler(ByVal IDFournisseur As Integer, ByVal IndexSheetView As Integer, ByVal IndexLigneRFQ As Integer, ByVal Colonne As Integer, ByVal NouvelleValeur As Object)
    Public Delegate Sub NumberChangedEventHandler(ByVal Numero As String)
    Public Delegate Sub SiteChangedEventHandler(ByVal Site As String)
    Public Delegate Sub CaracteristiqueAddedEventHandler(ByVal IndexCaracteristique As Integer)

    '
    Private TabCaracteristiques As New ArrayList()

    ''' <summary>
    ''' Public and writable from outside the form; it holds -1 until code assigns another value.
    ''' </summary>
    Public activeRFQ As Integer = -1

    '=========================================================================================================
    ' Index permettant la gestion du FPS_RFQ. Avec le temps, toujours plus de colonnes suscitant des erreurs
    ' lors d'insertion de colonnes.
    '=========================================================================================================

    Dim SAVE_FPS_COL_RFQ_INDEX As Integer = Constantes.FPS_COL_RFQ_INDEX
    ''' <summary>
    ''' Field initializers run when each instance is created, so these hold the Constantes values
    ''' from that moment; assigning to one changes only this form's copy.
    ''' </summary>
    Dim SAVE_FPS_COL_RFQ_IDLIGNE As Integer = Constantes.FPS_COL_RFQ_IDLIGNE
    Dim SAVE_FPS_COL_RFQ_IDLIGNEPARENT As Integer = Constantes.FPS_COL_RFQ_IDLIGNEPARENT
    Dim SAVE_FPS_COL_RFQ_IDPN As Integer = Constantes.FPS_COL_RFQ_IDPN
    Dim SAVE_FPS_COL_RFQ_IDVENDOR As Integer = Constantes.FPS_COL_RFQ_IDVENDOR
    Dim SAVE_FPS_COL_RFQ_KIT As Integer = Constantes.FPS_COL_RFQ_KIT
    Dim SAVE_FPS_COL_RFQ_IDKITPARENT As Integer = Constantes.FPS_COL_RFQ_IDKITPARENT
    Dim SAVE_FPS_COL_RFQ_SELECTION As Integer = Constantes.FPS_COL_RFQ_SELECTION
    Dim SAVE_FPS_COL_RFQ_PN As Integer = Constantes.FPS_COL_RFQ_PN
    Dim SAVE_FPS_COL_RFQ_DESCRIPTION As Integer = Constantes.FPS_COL_RFQ_DESCRIPTION
    Dim SAVE_FPS_COL_RFQ_TYPEALTERNATE As Integer = Constantes.FPS_COL_RFQ_TYPEALTERNATE
    Dim SAVE_FPS_COL_RFQ_CHARACTERISTIC As Integer = Constantes.FPS_COL_RFQ_CHARACTERISTIC
    Dim SAVE_FPS_COL_RFQ_COND As Integer = Constantes.FPS_COL_RFQ_COND
    Dim SAVE_FPS_COL_RFQ_QTY As Integer = Constantes.FPS_COL_RFQ_QTY
    Dim SAVE_FPS_COL_RFQ_VENDOR As Integer = Constantes.FPS_COL_RFQ_VENDOR
    Dim SAVE_FPS_COL_RFQ_UOM As Integer = Constantes.FPS_COL_RFQ_UOM
    Dim SAVE_FPS_COL_RFQ_UNITPRICE As Integer = Constantes.FPS_COL_RFQ_UNITPRICE
    Dim SAVE_FPS_COL_RFQ_CURRENCY As Integer = Constantes.FPS_COL_RFQ_CURRENCY
    Dim SAVE_FPS_COL_RFQ_MOQ As Integer = Constantes.FPS_COL_RFQ_MOQ
    Dim SAVE_FPS_COL_RFQ_MIN As Integer = Constantes.FPS_COL_RFQ_MIN
    Dim SAVE_FPS_COL_RFQ_MAX As Integer = Constantes.FPS_COL_RFQ_MAX
    Dim SAVE_FPS_COL_RFQ_LEADTIME As Integer = Constantes.FPS_COL_RFQ_LEADTIME
    Dim SAVE_FPS_COL_RFQ_LEADTIMEUNIT As Integer = Constantes.FPS_COL_RFQ_LEADTIMEUNIT
    Dim SAVE_FPS_COL_RFQ_COSTS As Integer = Constantes.FPS_COL_RFQ_COSTS
    Dim SAVE_FPS_COL_RFQ_COSTS_CURRENCY As Integer = Constantes.FPS_COL_RFQ_COSTS_CURRENCY
    Dim SAVE_FPS_COL_RFQ_COSTS_BUTTON As Integer = Constantes.FPS_COL_RFQ_COSTS_BUTTON
    Dim SAVE_FPS_COL_RFQ_CERTIFICATION As Integer = Constantes.FPS_COL_RFQ_CERTIFICATION
    Dim SAVE_FPS_COL_RFQ_CERTIFICATION_BUTTON As Integer = Constantes.FPS_COL_RFQ_CERTIFICATION_BUTTON

    ''' <summary>
    ''' Starts at 0 and, unlike the fields above, is not read from Constantes.
    ''' </summary>
    Dim FPS_COL_RFQ_NBCHARACTERISTIC As Integer = 0

#Region "Windows Form Designer generated code "

    ''' <summary>
    ''' VB runs the field initializers right after MyBase.New() and before InitializeComponent, so
    ''' GeneralRFQ, the lists and the SAVE_ column values already exist when the controls are built.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' WithEvents lets methods declared with Handles on these fields attach automatically whenever
    ''' a control is assigned to the field.
    ''' </summary>
    Friend WithEvents BTN_NUMBER As System.Windows.Forms.Button
    Friend WithEvents TBX_NUMBER As System.Windows.Forms.TextBox
    Friend WithEvents LBL_NUMBER As System.Windows.Forms.Label
    Friend WithEvents FPS_RFQ As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_RFQ_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents CTXMNU_RFQ As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_RFQ_VIEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_RFQ_VIEW_PN As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_RFQ_VIEW_PO As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_RFQ_ADD As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_RFQ_REMOVE As System.Windows.Forms.MenuItem
    Friend WithEvents MenuExtender1 As VelveVik.MenuExtender
    Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider

    ''' <summary>
    ''' The tab control and its master page are plain fields, so code must not use them before
    ''' InitializeComponent has run.
    ''' </summary>
    Friend WithEvents TAB_RFQ As System.Windows.Forms.TabControl
    Friend WithEvents TAB_MASTER As System.Windows.Forms.TabPage
    Friend WithEvents LBL_SITE As System.Windows.Forms.Label
    Friend WithEvents CBX_SITE As System.Windows.Forms.ComboBox
    Friend WithEvents CTXMNU_RFQ_ADDVENDOR As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_RFQ_INSERTKITDATA As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_RFQ_PNCOPY As System.Windows.Forms.MenuItem

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Runs with disposing True on an explicit Dispose call and False from finalization; only the
    ''' True path touches the managed components container.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' Guarded because components stays Nothing unless the designer code has created the
            ' container.
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        ' Always called last, whichever branch ran, so the base Form still releases its own
        ' resources.
        MyBase.Dispose(disposing)
    End Sub

#End Region

End Class
