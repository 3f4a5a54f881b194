' Declares the state of a Windows Form that implements I_MdiDocument and IDoc and works on
' TalvoVia.CReceipt objects. The state is the designer-created controls, a working receipt with a
' second receipt instance, per-line and per-package state arrays each paired with a Save array,
' spread combos, and per-instance copies of spread column indices taken from Constantes. Field
' initializers run first. The constructor then calls InitializeComponent to build the controls.
' Dispose releases the designer component container and then hands off to the base Form.
Imports System.Data.SqlClient
Imports System.Runtime.CompilerServices
Imports System.Runtime.InteropServices
Imports SPM.SpreadTools
Imports SPM.My.Resources
Imports SPM.Formulaires
Imports TalvoVia.RSPO
Imports TalvoVia.RSV
Imports SPM_Core

Imports FarPoint.Win
Imports FarPoint.Win.Spread

''' -----------------------------------------------------------------------------
''' Project	 : SPM
''' -----------------------------------------------------------------------------
''' <summary>
''' Gestion des Orders deja existants / Création d'Orders
''' </summary>
''' <remarks>
''' </remarks>
''' -----------------------------------------------------------------------------
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FRM_RECEIPT
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument, IDoc

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' InitializeComponent assigns these WithEvents fields. They are Nothing until the constructor
    ''' has run, and WithEvents lets Handles clauses bind to their events.
    ''' </summary>
    Friend WithEvents TAB_PACKAGES As System.Windows.Forms.TabPage
    Friend WithEvents TBX_ORDER As System.Windows.Forms.TextBox
    Friend WithEvents LBL_ORDER As System.Windows.Forms.Label
    Friend WithEvents LBL_DATE As System.Windows.Forms.Label
    Friend WithEvents TAB_RECEIPT As System.Windows.Forms.TabControl
    Friend WithEvents TAB_RECEIPT_DETAILS As System.Windows.Forms.TabPage
    Friend WithEvents LBL_AWB As System.Windows.Forms.Label
    Friend WithEvents TBX_AWB As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Both receipt fields are created by their initializers, which run before the constructor
    ''' body, so neither is Nothing once InitializeComponent runs.
    ''' </summary>
    Private Reception As TalvoVia.CReceipt = New TalvoVia.CReceipt
    ''' <summary>
    ''' This is a separate CReceipt instance, not a reference to Reception, so changes made to one
    ''' object do not show in the other.
    ''' </summary>
    Private ReceptionSave As TalvoVia.CReceipt = New TalvoVia.CReceipt
    ''' <summary>
    ''' No initializer is given, so the field holds the value 0 of the ModeOuverture enum until it
    ''' is assigned.
    ''' </summary>
    Private ModeOuverture As SPM_Core.Module1.ModeOuverture
    ''' <summary>
    ''' These flags have no initializer and start at the Boolean default of False.
    ''' </summary>
    Private Changement As Boolean

    Private ChangementDiscrepancy As Boolean
    Private ChargementEnCours As Boolean
    Private ModificationEnCours As Boolean 'Modification avec validation automatique du changement 

    ''' <summary>
    ''' The four state arrays are declared without bounds, so they are Nothing until sized with
    ''' ReDim or assigned. Reading Length or an element before that throws a NullReferenceException.
    ''' Each live array has a Save twin of the same element type, so a second array of states can be
    ''' held beside it.
    ''' </summary>
    Private EtatsLignes() As Module1.Etat
    Private EtatsLignesSave() As Module1.Etat
    Private EtatsColis() As Module1.Etat
    Private EtatsColisSave() As Module1.Etat

    ''' <summary>
    ''' These index arrays are also Nothing until they are allocated.
    ''' </summary>
    Private IndexLigne() As Integer
    Private IndexColis() As Integer

    Private TABPACKAGEDejaActive As Boolean = False

    'Liste des combo utilisés par le spread
    Private WithEvents ComboSpreadReceiptCurr, ComboSpreadReceiptCond As CSpreadCombo

    ''' <summary>
    ''' These two combos are not declared WithEvents, unlike the pair above, so no Handles clause
    ''' can attach to their events.
    ''' </summary>
    Private ComboUniteDimension, ComboUnitePoids As CSpreadCombo

    Private RangNouvelleLigne As Integer = 1

    Private Commande As TalvoVia.RSPO.SCommande = New TalvoVia.RSPO.SCommande
    ''' <summary>
    ''' TauxChange stays Nothing until a DataTable is assigned.
    ''' </summary>
    Private TauxChange As DataTable

    ''' <summary>
    ''' ArrayList is non-generic, so items come back as Object and need a cast when read.
    ''' FenetresEnfants and flagSelAndSave follow the same rule.
    ''' </summary>
    Private TabCaracteristiques As New ArrayList

    Private FenParent As Form
    Private FenetresEnfants As New ArrayList

    Private m_idExp As Integer

    'Flag used for add select save relation
    Private flagSelAndSave As New ArrayList

    'Flag used to determine the Receipt type
    Private m_rfType As ReceiptType = ReceiptType.Purchase

    ''' <summary>
    ''' m_numTools and m_infosFromDNManual have no initializer and are Nothing until set.
    ''' </summary>
    Private m_numTools As CNumdocTool
    Private m_infosFromDNManual As TalvoVia.CReceipt.CRFFromDNManualInfos


#Region "Nouvelles declaration des variables Globales 09/09/2003 et 11/09/2003"

    'Id des colonnes du spread
    Private SAVE_FPS_COL_RECEIPT_INDEX As Integer = Constantes.FPS_COL_RECEIPT_INDEX
    ''' <summary>
    ''' Each SAVE_ field copies an Integer column index from Constantes when the form instance is
    ''' created. Later writes to these fields change only this form's copy and leave Constantes
    ''' unchanged.
    ''' </summary>
    Private SAVE_FPS_COL_RECEIPT_IDLIGNE As Integer = Constantes.FPS_COL_RECEIPT_IDLIGNE
    Private SAVE_FPS_COL_RECEIPT_IDPN As Integer = Constantes.FPS_COL_RECEIPT_IDPN
    Private SAVE_FPS_COL_RECEIPT_RANGPARENT As Integer = Constantes.FPS_COL_RECEIPT_RANGPARENT
    Private SAVE_FPS_COL_RECEIPT_SELECTION As Integer = Constantes.FPS_COL_RECEIPT_SELECTION
    Private SAVE_FPS_COL_RECEIPT_PN As Integer = Constantes.FPS_COL_RECEIPT_PN
    Private SAVE_FPS_COL_RECEIPT_DESCRIPTION As Integer = Constantes.FPS_COL_RECEIPT_DESCRIPTION
    Private SAVE_FPS_COL_RECEIPT_TYPEALTERNATE As Integer = Constantes.FPS_COL_RECEIPT_TYPEALTERNATE
    Private SAVE_FPS_COL_RECEIPT_ORDEREDCOND As Integer = Constantes.FPS_COL_RECEIPT_ORDEREDCOND
    Private SAVE_FPS_COL_RECEIPT_ORDEREDQTY As Integer = Constantes.FPS_COL_RECEIPT_ORDEREDQTY
    Private SAVE_FPS_COL_RECEIPT_ORDEREDUOM As Integer = Constantes.FPS_COL_RECEIPT_ORDEREDUOM
    Private SAVE_FPS_COL_RECEIPT_REMAININGQTY As Integer = Constantes.FPS_COL_RECEIPT_REMAININGQTY
    Private SAVE_FPS_COL_RECEIPT_PRIORITY As Integer = Constantes.FPS_COL_RECEIPT_PRIORITY
    Private SAVE_FPS_COL_RECEIPT_RECEIVEDQTY As Integer = Constantes.FPS_COL_RECEIPT_RECEIVEDQTY
    Private SAVE_FPS_COL_RECEIPT_RECEIVEDUOM As Integer = Constantes.FPS_COL_RECEIPT_RECEIVEDUOM
    Private SAVE_FPS_COL_RECEIPT_RECEIVEDCOND As Integer = Constantes.FPS_COL_RECEIPT_RECEIVEDCOND
    Private SAVE_FPS_COL_RECEIPT_SN As Integer = Constantes.FPS_COL_RECEIPT_SN
    Private SAVE_FPS_COL_RECEIPT_BN As Integer = Constantes.FPS_COL_RECEIPT_BN
    Private SAVE_FPS_COL_RECEIPT_IN As Integer = Constantes.FPS_COL_RECEIPT_IN
    Private SAVE_FPS_COL_RECEIPT_MANUFDATE As Integer = Constantes.FPS_COL_RECEIPT_MANUFDATE
    Private SAVE_FPS_COL_RECEIPT_MANUFDATE_BUTTON As Integer = Constantes.FPS_COL_RECEIPT_MANUFDATE_BUTTON
    Private SAVE_FPS_COL_RECEIPT_CUREDATE As Integer = Constantes.FPS_COL_RECEIPT_CUREDATE
    Private SAVE_FPS_COL_RECEIPT_CUREDATE_BUTTON As Integer = Constantes.FPS_COL_RECEIPT_CUREDATE_BUTTON
    Private SAVE_FPS_COL_RECEIPT_EXPDATE As Integer = Constantes.FPS_COL_RECEIPT_EXPDATE
    Private SAVE_FPS_COL_RECEIPT_EXPDATE_BUTTON As Integer = Constantes.FPS_COL_RECEIPT_EXPDATE_BUTTON
    Private SAVE_FPS_COL_RECEIPT_CHARACTERISTIC As Integer = Constantes.FPS_COL_RECEIPT_CHARACTERISTIC
    Private SAVE_FPS_COL_RECEIPT_UNITPRICE As Integer = Constantes.FPS_COL_RECEIPT_UNITPRICE
    Private SAVE_FPS_COL_RECEIPT_CURRENCY As Integer = Constantes.FPS_COL_RECEIPT_CURRENCY
    Private SAVE_FPS_COL_RECEIPT_COSTS As Integer = Constantes.FPS_COL_RECEIPT_COSTS
    Private SAVE_FPS_COL_RECEIPT_COSTS_CURRENCY As Integer = Constantes.FPS_COL_RECEIPT_COSTS_CURRENCY
    Private SAVE_FPS_COL_RECEIPT_COSTS_BUTTON As Integer = Constantes.FPS_COL_RECEIPT_COSTS_BUTTON
    Private SAVE_FPS_COL_RECEIPT_CERTIFICATION As Integer = Constantes.FPS_COL_RECEIPT_CERTIFICATION
    Private SAVE_FPS_COL_RECEIPT_CERTIFICATION_BUTTON As Integer = Constantes.FPS_COL_RECEIPT_CERTIFICATION_BUTTON
    Private SAVE_FPS_COL_RECEIPT_STORE As Integer = Constantes.FPS_COL_RECEIPT_STORE
    Private SAVE_FPS_COL_RECEIPT_STORE_BUTTON As Integer = Constantes.FPS_COL_RECEIPT_STORE_BUTTON
    Private SAVE_FPS_COL_RECEIPT_LOCATION As Integer = Constantes.FPS_COL_RECEIPT_LOCATION
    Private SAVE_FPS_COL_RECEIPT_DISCREPANCY As Integer = Constantes.FPS_COL_RECEIPT_DISCREPANCY
    Private SAVE_FPS_COL_RECEIPT_DISCREPANCY_BUTTON As Integer = Constantes.FPS_COL_RECEIPT_DISCREPANCY_BUTTON
    Private SAVE_FPS_COL_RECEIPT_CUSTOMERORDER_NUMBER As Integer = Constantes.FPS_COL_RECEIPT_CUSTOMERORDER_NUMBER
    Private SAVE_FPS_COL_RECEIPT_CUSTOMERORDER_CUSTOMER As Integer = Constantes.FPS_COL_RECEIPT_CUSTOMERORDER_CUSTOMER
    Private SAVE_FPS_COL_RECEIPT_CUSTOMERORDER_PRIORITY As Integer = Constantes.FPS_COL_RECEIPT_CUSTOMERORDER_PRIORITY
    Private SAVE_FPS_COL_RECEIPT_AMDT As Integer = Constantes.FPS_COL_RECEIPT_AMDT
    Private SAVE_FPS_COL_RECEIPT_CSN As Integer = Constantes.FPS_COL_RECEIPT_CSN
    Private SAVE_FPS_COL_RECEIPT_TSN As Integer = Constantes.FPS_COL_RECEIPT_TSN
    Private SAVE_FPS_COL_RECEIPT_CSO As Integer = Constantes.FPS_COL_RECEIPT_CSO
    Private SAVE_FPS_COL_RECEIPT_TSO As Integer = Constantes.FPS_COL_RECEIPT_TSO
    ''' <summary>
    ''' This count is not copied from Constantes, unlike the fields above, and starts at 0.
    ''' </summary>
    Private FPS_COL_RECEIPT_NBCHARACTERISTIC As Integer = 0

#End Region

    Private numchanged As Boolean = False
    Private flagtrysave As Boolean = False

    Private m_des As SPM.SpreadTools.CSpreadColumnsDescriptor

    Private m_forceClose As Boolean = False

    ''' <summary>
    ''' By the time this body runs, the field initializers above have already run.
    ''' InitializeComponent then creates the controls and wires their WithEvents handlers.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True for an explicit Dispose call and False on the finalizer path. Managed
        ' components are released only in the first case.
        If disposing Then
            ' components is Nothing when no container was created, so this check avoids a
            ' NullReferenceException.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base Form.Dispose runs whatever the flag is, so the base class always gets to
        ' release its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
