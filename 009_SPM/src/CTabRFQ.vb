' Holds the editing state of a user control for one RFQ. It keeps a working CRFQ alongside a
' second CRFQ instance, line and part-number arrays, load and change flags, and per-contact state
' arrays paired with saved copies. It also declares spreadsheet combo helpers, four public events
' with their delegate signatures, and per-instance copies of the RFQ column-index constants. The
' constructor builds the controls, and Dispose releases the designer container before base
' disposal.
Imports TalvoVia
Imports SPM_Core
Partial Public Class CTabRFQ
    Inherits System.Windows.Forms.UserControl

#Region " Windows Form Designer generated code "
    ''' <summary>
    ''' RFQ and RFQSave are both created by field initializers, so neither is Nothing when the
    ''' constructor body starts.
    ''' </summary>
    Friend RFQ As New TalvoVia.CRFQ
    Private LignesRFQ As TalvoVia.CLigneRFQ()
    Private RFQSave As New TalvoVia.CRFQ
    Private ModeOuverture As SPM_Core.Module1.ModeOuverture
    ''' <summary>
    ''' The change and loading flags start False, the Boolean default.
    ''' </summary>
    Private ChargementEnCours As Boolean
    Private Changement As Boolean
    Private ChangementCoord As Boolean
    Private ChangementContact As Boolean = False
    ''' <summary>
    ''' EtatsContacts and EtatsContactsSave have no initializer, so both stay Nothing until
    ''' assigned.
    ''' </summary>
    Private EtatsContacts As Module1.Etat()
    Private EtatsContactsSave As Module1.Etat()
    Private LignesPN As TalvoVia.CDevisClient.InfoslignePN()
    Private TABCONTACTDejaActive As Boolean = False
    Private TABADDRESSDejaActive As Boolean = False
    Private ComboSpreadRFQCurrency As CSpreadCombo
    Private ComboSpreadRFQCond As CSpreadCombo
    Private ComboSpreadRFQLeadTimeUnit As CSpreadCombo
    Private ComboSpreadStatus As CSpreadCombo
    Private IndexContact As Integer()
    ''' <summary>
    ''' Declared WithEvents, so any Handles clauses on BTN_Send attach whenever the field is
    ''' assigned.
    ''' </summary>
    Friend WithEvents BTN_Send As System.Windows.Forms.Button
    Private TabLignesAGarder As ArrayList
    ''' <summary>
    ''' At class level, Dim declares private fields. RefreshComment and RefreshNeeded start True,
    ''' and RangNouvelleLigne starts at 1.
    ''' </summary>
    Dim RefreshComment As Boolean = True
    Dim RefreshNeeded As Boolean = True
    Dim RangNouvelleLigne As Integer = 1
    Dim TauxChange As DataTable

    ''' <summary>
    ''' Starts as Nothing, so handlers bound through Handles on FormPrincipale do nothing until a
    ''' form is assigned.
    ''' </summary>
    Private WithEvents FormPrincipale As FRM_RFQ

    ''' <summary>
    ''' Each event uses the delegate declared below it, and subscribers must match that parameter
    ''' list.
    ''' </summary>
    Public Event CellChanged As CellChangedEventHandler
    Public Event CommentAdded As CommentAddedEventHandler
    Public Event CommentRemoved As CommentRemovedEventHandler
    Public Event CommentChanged As CommentChangedEventHandler
    ''' <summary>
    ''' The first three arguments are integers identifying the sheet view, RFQ line and column, and
    ''' NouvelleValeur is passed as Object.
    ''' </summary>
    Public Delegate Sub CellChangedEventHandler(ByVal IndexSheetView As Integer, ByVal IndexLigneRFQ As Integer, ByVal Colonne As Integer, ByVal NouvelleValeur As Object)
    Public Delegate Sub CommentAddedEventHandler(ByVal IndexLigne As Integer, ByVal Rang As Integer, ByVal LigneSpread As Integer)
    Public Delegate Sub CommentRemovedEventHandler(ByVal IndexLigne As Integer, ByVal IndexCom As Integer)
    Public Delegate Sub CommentChangedEventHandler(ByVal IndexLigne As Integer, ByVal IndexCom As Integer, ByVal Valeur As String)
    ''' <summary>
    ''' Copies are read from Constantes when each instance is created. Later changes to those
    ''' members, if they are writable, do not reach these fields.
    ''' </summary>
    Private SAVE_FPS_COL_RFQ_INDEX As Integer = Constantes.FPS_COL_RFQ_INDEX
    Private SAVE_FPS_COL_RFQ_IDLIGNE As Integer = Constantes.FPS_COL_RFQ_IDLIGNE
    Private SAVE_FPS_COL_RFQ_IDLIGNEPARENT As Integer = Constantes.FPS_COL_RFQ_IDLIGNEPARENT
    Private SAVE_FPS_COL_RFQ_IDPN As Integer = Constantes.FPS_COL_RFQ_IDPN
    Private SAVE_FPS_COL_RFQ_IDVENDOR As Integer = Constantes.FPS_COL_RFQ_IDVENDOR
    Private SAVE_FPS_COL_RFQ_KIT As Integer = Constantes.FPS_COL_RFQ_KIT
    Private SAVE_FPS_COL_RFQ_IDKITPARENT As Integer = Constantes.FPS_COL_RFQ_IDKITPARENT
    Private SAVE_FPS_COL_RFQ_SELECTION As Integer = Constantes.FPS_COL_RFQ_SELECTION
    Private SAVE_FPS_COL_RFQ_PN As Integer = Constantes.FPS_COL_RFQ_PN
    Private SAVE_FPS_COL_RFQ_DESCRIPTION As Integer = Constantes.FPS_COL_RFQ_DESCRIPTION
    Private SAVE_FPS_COL_RFQ_TYPEALTERNATE As Integer = Constantes.FPS_COL_RFQ_TYPEALTERNATE
    Private SAVE_FPS_COL_RFQ_CHARACTERISTIC As Integer = Constantes.FPS_COL_RFQ_CHARACTERISTIC
    Private SAVE_FPS_COL_RFQ_COND As Integer = Constantes.FPS_COL_RFQ_COND
    Private SAVE_FPS_COL_RFQ_QTY As Integer = Constantes.FPS_COL_RFQ_QTY
    Private SAVE_FPS_COL_RFQ_VENDOR As Integer = Constantes.FPS_COL_RFQ_VENDOR
    Private SAVE_FPS_COL_RFQ_UOM As Integer = Constantes.FPS_COL_RFQ_UOM
    Private SAVE_FPS_COL_RFQ_UNITPRICE As Integer = Constantes.FPS_COL_RFQ_UNITPRICE
    Private SAVE_FPS_COL_RFQ_CURRENCY As Integer = Constantes.FPS_COL_RFQ_CURRENCY
    Private SAVE_FPS_COL_RFQ_MOQ As Integer = Constantes.FPS_COL_RFQ_MOQ
    Private SAVE_FPS_COL_RFQ_MIN As Integer = Constantes.FPS_COL_RFQ_MIN
    Private SAVE_FPS_COL_RFQ_MAX As Integer = Constantes.FPS_COL_RFQ_MAX
    Private SAVE_FPS_COL_RFQ_LEADTIME As Integer = Constantes.FPS_COL_RFQ_LEADTIME
    Private SAVE_FPS_COL_RFQ_LEADTIMEUNIT As Integer = Constantes.FPS_COL_RFQ_LEADTIMEUNIT
    Private SAVE_FPS_COL_RFQ_COSTS As Integer = Constantes.FPS_COL_RFQ_COSTS
    Private SAVE_FPS_COL_RFQ_COSTS_CURRENCY As Integer = Constantes.FPS_COL_RFQ_COSTS_CURRENCY
    Private SAVE_FPS_COL_RFQ_COSTS_BUTTON As Integer = Constantes.FPS_COL_RFQ_COSTS_BUTTON
    Private SAVE_FPS_COL_RFQ_CERTIFICATION As Integer = Constantes.FPS_COL_RFQ_CERTIFICATION
    Private SAVE_FPS_COL_RFQ_CERTIFICATION_BUTTON As Integer = Constantes.FPS_COL_RFQ_CERTIFICATION_BUTTON

    ''' <summary>
    ''' VB runs field initializers after MyBase.New and before InitializeComponent, so the CRFQ
    ''' instances and SAVE_ values exist before any control is built.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is False on the finalizer path. There, the component container is left alone
        ' and only the base cleanup runs.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If

        ' Base disposal runs whether or not disposing is True.
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents TAB_RFQ As System.Windows.Forms.TabControl
    Friend WithEvents TAB_MAIN As System.Windows.Forms.TabPage
    Friend WithEvents DTP_DATE As System.Windows.Forms.DateTimePicker
    Friend WithEvents TBX_NUMBER As System.Windows.Forms.TextBox
    Friend WithEvents LBL_NUMBER As System.Windows.Forms.Label
    Friend WithEvents LBL_DATE As System.Windows.Forms.Label
    Friend WithEvents TBX_USER As System.Windows.Forms.TextBox
    Friend WithEvents LBL_USER As System.Windows.Forms.Label
    Friend WithEvents LBL_STATUS As System.Windows.Forms.Label
    Friend WithEvents LBL_SITE As System.Windows.Forms.Label
    Friend WithEvents TAB_CONTACT As System.Windows.Forms.TabPage
    Friend WithEvents TAB_ADDRESS As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Has no initializer, so it is 0 until assigned.
    ''' </summary>
    Private FPS_COL_RFQ_NBCHARACTERISTIC As Integer
    ''' <summary>
    ''' May remain Nothing if no designer components are created, which is why Dispose checks it
    ''' first.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
#End Region


End Class
