' Defines the fields, events, constructor and disposal of a Windows Forms user control whose class
' is split across partial files. It holds one general CPO object and an array of CPO objects,
' along with loading and modification flags, a parent FRM_PO reference, a list of child windows
' and two spread combos whose events it can handle. It also declares four public events for the
' container to subscribe to. The SAVE_ fields copy the FPS_COL_PO_PN_ column indexes when each
' instance is built. The constructor must call InitializeComponent before the designer's controls
' exist, and Dispose releases the designer's component container before the base cleanup.
Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System.ComponentModel

Imports System.Math
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports SPM.Spread
Imports SPM_Core.Verification
Partial Public Class CTabGlobalPO
    Inherits System.Windows.Forms.UserControl

#Region "Déclarations des variables"

    ''' <summary>
    ''' Created along with the control, so it already exists before any loading step runs.
    ''' </summary>
    Private GeneralPO As New TalvoVia.CPO

    ''' <summary>
    ''' Declared without bounds, so the array is Nothing until it is dimensioned, and indexing it
    ''' before then raises an exception.
    ''' </summary>
    Private PO() As TalvoVia.CPO
    Private ModeOuverture As SPM_Core.Module1.ModeOuverture
    ''' <summary>
    ''' These Boolean flags start as False for every new instance.
    ''' </summary>
    Private ChargementEnCours As Boolean
    Private ModificationEnCours As Boolean
    Private ChgtDeCTabPO As Boolean

    'Variables servant à savoir si un onglet a été activé. Pour ne pas recharger l'onglet si
    'l'utilisateur clique plusieurs fois sur le même onglet
    Private TABPODejaActive(0) As Boolean
    ''' <summary>
    ''' Starts at 1, not at the Integer default of 0.
    ''' </summary>
    Private RangNouvelleLigne As Integer = 1

    ''' <summary>
    ''' An untyped ArrayList holds its items as Object, so readers must cast what they take out.
    ''' </summary>
    Private TabCaracteristiques As New ArrayList

    Private FenParent As FRM_PO
    Private FenetresEnfants As New ArrayList
    ''' <summary>
    ''' WithEvents lets Handles clauses bind to this field, and assigning a new instance moves those
    ''' handlers to it automatically.
    ''' </summary>
    Private WithEvents ComboSpreadPOLeadTimeUnit As CSpreadCombo
    Private WithEvents ComboSpreadPOIncoterm As CSpreadCombo


    ''' <summary>
    ''' RaiseEvent on any of these events does nothing when no handler is attached.
    ''' </summary>
    Public Event SelectedIndexPOChanged As SelectedIndexPOChangedEventHandler
    Public Event IndexLigneSpreadChanged As IndexLigneSpreadChangedEventHandler
    Public Event FermerFRMPOInfos As FermerFRMPOInfosEventHandler
    Public Event SiteChanged As SiteChangedEventHandler

#End Region
#Region "Constantes reprises"
    'On retypes toutes les constantes ici, car on en aura pas besoin dans d'autres modules
    Public SAVE_FPS_COL_PO_PN_INDEX As Integer = FPS_COL_PO_PN_INDEX
    ''' <summary>
    ''' Each SAVE_ field is a public, writable instance field that copies the module value once at
    ''' construction, so later changes on either side do not reach the other.
    ''' </summary>
    Public SAVE_FPS_COL_PO_PN_IDLIGNE As Integer = FPS_COL_PO_PN_IDLIGNE
    Public SAVE_FPS_COL_PO_PN_IDLIGNEPARENT As Integer = FPS_COL_PO_PN_IDLIGNEPARENT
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
    Public SAVE_FPS_COL_PO_PN_QTY As Integer = FPS_COL_PO_PN_QTY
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
    ''' Starts at zero for each instance.
    ''' </summary>
    Public FPS_COL_PO_PN_NBCHARACTERISTIC As Integer = 0

#End Region

    Public Sub New()
        ' In VB, instance field initializers run right after MyBase.New, so the SAVE_ copies and
        ' the New objects already exist when InitializeComponent runs.
        MyBase.New()

        'Cet appel est nécessaire au concepteur.
        InitializeComponent()

    End Sub

    'UserControl remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only on an explicit Dispose call, so managed components are released
        ' only on that path.
        If disposing Then
            ' components stays Nothing when the designer added no components, and this check
            ' avoids a null call in that case.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs whether disposing is True or False, so the control's own cleanup is
        ' never skipped.
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

End Class
