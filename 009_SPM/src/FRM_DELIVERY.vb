' Declares part of a Windows Forms delivery form that is also an MDI document (I_MdiDocument,
' IDoc): its edit-state flags, row and package state arrays, spreadsheet combo helpers and
' designer controls. The only logic here is ChangeDeliveryType, which forwards the new delivery
' type to setDNType while ChargementEnCours is held True, so both methods rely on that shared
' flag.
Imports DRADEREX.TOOLS
Imports DRADEREX.SearchTool
Imports DRADEREX.DocumentTools
Imports SPM.Services.AircraftReconciliation
Imports TalvoVia

Partial Public Class FRM_DELIVERY
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument, IDoc

#Region "Déclarations"

#Region "Champs"

    Private ModeOuverture As SPM_Core.Module1.ModeOuverture
    ''' <summary>
    ''' Change and ChangementDiscrepancy are separate flags, so one can be set without the other.
    ''' </summary>
    Private Changement As Boolean
    Private ChangementDiscrepancy As Boolean
    ''' <summary>
    ''' ChargementEnCours is the flag ChangeDeliveryType raises around setDNType and then puts back
    ''' to its earlier value.
    ''' </summary>
    Private ChargementEnCours As Boolean
    Private ModificationEnCours As Boolean
    ''' <summary>
    ''' The state arrays come in pairs of a working array and a Save copy, for lines and for
    ''' packages. Until they are assigned they are Nothing, so they must be sized before anything
    ''' indexes them.
    ''' </summary>
    Private EtatsLignes() As Etat
    Private EtatsLignesSave() As Etat
    Private EtatsColis() As Etat
    Private EtatsColisSave() As Etat
    Private IndexLigne() As Integer
    Private IndexColis() As Integer
    ''' <summary>
    ''' Only this combo is declared WithEvents, so only its events can be wired with Handles
    ''' clauses; the unit combos below cannot.
    ''' </summary>
    Private WithEvents ComboSpreadDeliveryCurr As CSpreadCombo
    Private ComboUniteDimension As CSpreadCombo
    Private ComboUnitePoids As CSpreadCombo
    Private FenParent As Form
#End Region

#End Region

    Friend WithEvents dtp_readyToShip As System.Windows.Forms.DateTimePicker
    Friend WithEvents chk_readyToShip As System.Windows.Forms.CheckBox

    '**********************************************************************
    ' Implémente change type delivery
    '**********************************************************************
    Public Sub ChangeDeliveryType(DNType As DeliveryType)
        ' Keeping the old value, rather than setting False afterwards, means a call made during a
        ' load leaves ChargementEnCours True when it returns. For example, if the flag was True
        ' before the call, it stays True after.
        Dim IsLoadinProgress As Boolean
        IsLoadinProgress = Me.ChargementEnCours
        Me.ChargementEnCours = True
        ' setDNType runs with ChargementEnCours True and receives True as its second argument.
        Me.setDNType(DNType, True)
        Me.ChargementEnCours = IsLoadinProgress
    End Sub
    Friend WithEvents btn_packingList As System.Windows.Forms.Button

    Private m_numTools As CNumdocTool 'Numérotation

    ''' <summary>
    ''' Each of the five tab pages from here to tbx_WorkOrder is declared as a group of one label,
    ''' one button and one text box.
    ''' </summary>
    Friend WithEvents TAB_RO As System.Windows.Forms.TabPage
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btn_ro As System.Windows.Forms.Button
    Friend WithEvents TBX_RONumber As System.Windows.Forms.TextBox
    Friend WithEvents TAB_RRQ As System.Windows.Forms.TabPage
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btn_repairReq As System.Windows.Forms.Button
    Friend WithEvents tbx_RepairReq As System.Windows.Forms.TextBox
    Friend WithEvents TAB_EXC_FLAT As System.Windows.Forms.TabPage
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btn_exc_flat As System.Windows.Forms.Button
    Friend WithEvents tbx_Exc_Flat As System.Windows.Forms.TextBox
    Friend WithEvents TAB_EXC_FOUR As System.Windows.Forms.TabPage
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents tbx_EONumber As System.Windows.Forms.TextBox
    Friend WithEvents TAB_WORKORDER As System.Windows.Forms.TabPage
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btn_WorkOrder As System.Windows.Forms.Button
    Friend WithEvents tbx_WorkOrder As System.Windows.Forms.TextBox

    Private components As System.ComponentModel.IContainer

    Friend WithEvents TAB_PACKAGES As System.Windows.Forms.TabPage
    Friend WithEvents TAB_DELIVERY_DETAILS As System.Windows.Forms.TabPage
    Friend WithEvents TBX_ORDER As System.Windows.Forms.TextBox
    Friend WithEvents LBL_ORDER As System.Windows.Forms.Label
    Friend WithEvents LBL_DATE As System.Windows.Forms.Label
    ''' <summary>
    ''' Each FarPoint FpSpread is paired with the SheetView that holds its cells, here for the
    ''' delivery lines and below for the packages.
    ''' </summary>
    Friend WithEvents FPS_DELIVERY As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_DELIVERY_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents LBL_AWB As System.Windows.Forms.Label
    Friend WithEvents TBX_AWB As System.Windows.Forms.TextBox
    Friend WithEvents CBX_FORWARDAGENT As System.Windows.Forms.ComboBox
    Friend WithEvents LBL_FORWARDAGENT As System.Windows.Forms.Label
    Friend WithEvents DTP_DATE As System.Windows.Forms.DateTimePicker
    Friend WithEvents BTN_ORDER As System.Windows.Forms.Button
    Friend WithEvents TAB_DELIVERY_NOTE As System.Windows.Forms.TabPage
    Friend WithEvents FPS_PACKAGES As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_PACKAGES_Sheet1 As FarPoint.Win.Spread.SheetView
    ''' <summary>
    ''' The two context menus each own their menu items: the VIEW, VIEW_PN and DUPLICATE items for
    ''' the delivery grid, and the NEW and DELETE items for the packages.
    ''' </summary>
    Friend WithEvents CTXMNU_DELIVERY As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_DELIVERY_VIEW As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' ErrorProvider shows validation error icons beside controls and does not block input by
    ''' itself.
    ''' </summary>
    Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents MenuExtender1 As VelveVik.MenuExtender
    Friend WithEvents CTXMNU_PACKAGE_NEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_PACKAGE_DELETE As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_PACKAGE As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_DELIVERY_VIEW_PN As System.Windows.Forms.MenuItem
    Friend WithEvents LBL_DELIVERY_NOTE As System.Windows.Forms.Label
    Friend WithEvents TBX_CUSTOMER As System.Windows.Forms.TextBox
    Friend WithEvents LBL_CUSTOMER As System.Windows.Forms.Label
    Friend WithEvents TBX_DELIVERY_NOTE As System.Windows.Forms.TextBox
    Friend WithEvents BTN_DELIVERY_NOTE As System.Windows.Forms.Button
    Friend WithEvents CTXMNU_DELIVERY_DUPLICATE As System.Windows.Forms.MenuItem
    Friend WithEvents TBX_EXPORTDOC As System.Windows.Forms.TextBox
    Friend WithEvents LBL_EXPORTDOC As System.Windows.Forms.Label
    Friend WithEvents TBX_ITEM As System.Windows.Forms.TextBox
    Friend WithEvents LBL_ITEM As System.Windows.Forms.Label
    Friend WithEvents LBL_CUSTOMSDATE As System.Windows.Forms.Label
    Friend WithEvents DTP_CUSTOMSDATE As System.Windows.Forms.DateTimePicker
    Friend WithEvents CHB_HANDDELIVERED As System.Windows.Forms.CheckBox
    Friend WithEvents CBX_PRIORITYLEVEL As System.Windows.Forms.ComboBox
    Friend WithEvents LBL_PRIORITYLEVEL As System.Windows.Forms.Label
    Friend WithEvents ShowToolTip As System.Windows.Forms.ToolTip

    ' on ferme le formulaire de force

End Class
