' Windows Forms window that shows a list in a FarPoint spread grid, with a second spread above it
' used as a filter row, a context menu of actions and a timer. The constructor runs
' InitializeComponent first, because it then reads and resizes the designer controls. It also
' stores the caller's options in fields: selection mode, spread operation mode, list type,
' close-after-select, an initial filter array, a site ID and three boolean flags. Dispose releases
' the designer container before the base form cleanup.
#Region "Imports"
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread
Imports System
Imports FarPoint.Win.Spread.Model
Imports System.ComponentModel
Imports System.Drawing
Imports Microsoft.Reporting.WinForms
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports TalvoVia
Imports <xmlns:ns="urn:report_schema">
#End Region
''' <summary>
''' Classe FRM_Liste.
''' </summary>
''' <remarks></remarks>
Partial Public Class FRM_Liste
    Inherits System.Windows.Forms.Form

#Region "Variables"
    ''' <summary>
    ''' Variables pour mettre les données
    ''' </summary>
    ''' <remarks></remarks>
    Private ModeSelection As Boolean
    ''' <summary>
    ''' Operation mode for the list spread, taken from the constructor and set to ExtendedSelect
    ''' when the caller passes none.
    ''' </summary>
    Private ModeSelectionSpread As OperationMode
    Private SelectedID As ArrayList
    ''' <summary>
    ''' Filter values handed to the constructor; stays Nothing when the caller gives none.
    ''' </summary>
    Private FiltreChargement As String()
    ''' <summary>
    ''' Indique si il y a un chargement en cours
    ''' </summary>
    ''' <remarks>Utilisé quand on touche au fpsfiltre</remarks>
    Private ChargementEnCours As Boolean
    Private IDNewPO() As Integer ' ID
    Private IDPOAEditer As Integer
    ''' <summary>
    ''' Site ID from the constructor; holds -1 when no site is passed.
    ''' </summary>
    Private IDSitePN As Integer

    Private WithEvents ComboSpreadContactDepartment As CSpreadCombo
    Private WithEvents ComboSpreadLocationUsedFiltre As CSpreadCombo
    Private WithEvents ComboSpreadStatusFiltre As CSpreadCombo
    Private WithEvents ComboSpreadPriorityFiltre As CSpreadCombo
    Private CloseWhenSelect As Boolean
    Private FenParent As System.Windows.Forms.Form
    Private FenetresEnfants As New System.Collections.ArrayList ' Permet de fermer automatiquement les fenetres ses enfants lors de la fermeture de la fenetre parent

    'Jira GSTIM-1053
    Private m_flgMsgUnknownPN As Boolean
#End Region
#Region "Propriétés"
    Public Event BoutonSelectClick As BoutonSelectClickEventHandler
    Private m_rotableOnly As Boolean = False
    ' Ajout filtre repairOnly à la liste des PN
    Private m_repairOnly As Boolean = False
    ''' <summary>
    ''' Public field that callers can set after construction; it starts as False.
    ''' </summary>
    Public allOutlet As Boolean = False
#End Region

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every parameter after TypeDeListe is optional, so the plainest call only names the list type
    ''' and gets selection off, close-after-select on, the filter row shown, no site and the
    ''' unknown-PN message flag on.
    ''' </summary>
    Public Sub New(ByVal TypeDeListe As Object, Optional ByVal ModeSelection As Boolean = False, Optional ByVal ModeSelectionSpread As OperationMode = OperationMode.ExtendedSelect, Optional ByVal DisplayFiltre As Boolean = True, Optional ByVal Filtre As String() = Nothing, Optional ByVal CloseWhenSelect As Boolean = True, Optional ByVal IDSite As Integer = -1, Optional ByVal flgMsgUnknownPN As Boolean = True, Optional ByVal RepairOnly As Boolean = False, Optional ByVal RotableOnly As Boolean = False)

        InitializeComponent()
        Me.ModeSelection = ModeSelection
        Me.ModeSelectionSpread = ModeSelectionSpread
        Me.TypeDeListe = TypeDeListe
        Me.CloseWhenSelect = CloseWhenSelect
        ' Hiding the filter grid would leave a 35-pixel gap, so the list grid is moved up by 35
        ' and grown by 35, keeping its bottom edge in place. Example: Top 40 and Height 300 become
        ' Top 5 and Height 335, bottom still at 340.
        If DisplayFiltre = False Then
            Me.FPS_FILTRE.Visible = False
            Me.FPS_LISTE.Height += 35
            Me.FPS_LISTE.Top -= 35
        End If
        Me.IDSitePN = IDSite
        Me.FiltreChargement = Filtre

        'Jira GSTIM-1053
        m_flgMsgUnknownPN = flgMsgUnknownPN
        m_repairOnly = RepairOnly
        m_rotableOnly = RotableOnly

    End Sub

    ''' <summary>
    ''' The designer container is only disposed on an explicit Dispose call, not from finalization,
    ''' while the base Dispose runs in both cases.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Designer-created controls; WithEvents lets Handles clauses bind to their events.
    ''' </summary>
    Friend WithEvents BTN_SELECT As System.Windows.Forms.Button
    Friend WithEvents FPS_LISTE As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_LISTE_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FPS_FILTRE As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_FILTRE_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents CTXMENU As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_VIEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_NEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_DEL As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_DISPLAYALL As System.Windows.Forms.MenuItem
    Friend WithEvents Timer As System.Windows.Forms.Timer
    Friend WithEvents MenuExtender1 As VelveVik.MenuExtender
    Friend WithEvents CTXMNU_DUPLICATETO_CUSTOMER As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_TRANSFORMTOREQUISITION As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_PRINT As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_DUPLICATETO_VENDOR As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_TRANSFORMTOPO As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_TRANSFORMTOREPAIRREQUISITION As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_GENERATEINVOICE As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_FOLDER As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_SHIPPINGDETAILS As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_RECEIPTDETAILS As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_CREATENEWRF As System.Windows.Forms.MenuItem
    Friend WithEvents CTX_New_CreditNote As System.Windows.Forms.MenuItem
    Friend WithEvents CTX_Create_CreditNote As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_APPROVE As System.Windows.Forms.MenuItem
    Friend WithEvents CtxMnu_POStatus As System.Windows.Forms.MenuItem
    Friend WithEvents ctxmnu_AddToPOStatus As System.Windows.Forms.MenuItem

End Class
