' Declares the fields and designer controls of a Windows Forms window built around a tab control
' with six tab pages and six FarPoint spread grids, each grid with one sheet view. The stock and
' vendor grids have context menus with view and add items, while the RFQ, PO, quotation and
' requisition menus offer only a view item. Two timers are declared, named for stock and vendor.
' Dispose releases the designer's component container before the base form cleans up.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Data.SqlClient
Imports SPM_Core.Module1
Imports SPM_Core

Partial Public Class FRM_KitBuilderInfos
    Inherits System.Windows.Forms.Form

    Private IndexPN As Integer
    Private IndexSV As Integer
    Private IDPN As Integer
    Private LibellePN As String
    Private NumberReq As String
    Private InterSite As Boolean
    ''' <summary>
    ''' These six per-tab flags all start False when the form is created.
    ''' </summary>
    Private TABSTOCKDejaActive As Boolean = False
    Private TABVENDORDejaActive As Boolean = False
    Private TABRFQDejaActive As Boolean = False
    Private TABQUOTDejaActive As Boolean = False
    Private TABPODejaActive As Boolean = False
    Private TABREQDejaActive As Boolean = False
    ''' <summary>
    ''' The type is written fully qualified because the field has the same name as the type.
    ''' </summary>
    Private ModeOuverture As SPM_Core.Module1.ModeOuverture
    Private ChargementEnCours As Boolean
    ''' <summary>
    ''' InfosPN is not created here, so it stays Nothing until it is assigned.
    ''' </summary>
    Private InfosPN As ArrayList
    Private SpreadEnfant As SpreadView
    ''' <summary>
    ''' WithEvents lets methods handle this window's events through Handles clauses.
    ''' </summary>
    Private WithEvents FenParentRequisition As FRM_KitBuilderBak
    ''' <summary>
    ''' FenetresEnfants is created with the form, so it starts as an empty list rather than Nothing.
    ''' </summary>
    Private FenetresEnfants As New ArrayList

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The component container is released only on an explicit Dispose, when disposing is True,
        ' and never from the finalizer path.
        If disposing Then
            ' The container is Nothing when the designer added no components, so the check avoids
            ' a null reference.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base form is disposed in every case so that its own resources are released.
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TAB_INFOS_PN As System.Windows.Forms.TabControl
    Friend WithEvents TAB_RFQ As System.Windows.Forms.TabPage
    Friend WithEvents FPS_RFQ As FarPoint.Win.Spread.FpSpread
    Friend WithEvents TAB_PO As System.Windows.Forms.TabPage
    Friend WithEvents FPS_PO As FarPoint.Win.Spread.FpSpread
    Friend WithEvents TAB_QUOT As System.Windows.Forms.TabPage
    Friend WithEvents TAB_REQ As System.Windows.Forms.TabPage
    Friend WithEvents FPS_RFQ_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FPS_PO_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents MenuExtender1 As VelveVik.MenuExtender
    Friend WithEvents FPS_STOCK As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_STOCK_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents TAB_STOCK As System.Windows.Forms.TabPage
    Friend WithEvents FPS_QUOTATION As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_QUOTATION_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FPS_REQUISITION As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_REQUISITION_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Timer_Stock As System.Windows.Forms.Timer
    ''' <summary>
    ''' Each context menu is a separate ContextMenu with its own MenuItem entries.
    ''' </summary>
    Friend WithEvents CTXMNU_STOCK As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_STOCK_ADD As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_STOCK_VIEW As System.Windows.Forms.MenuItem
    Friend WithEvents TAB_VENDOR As System.Windows.Forms.TabPage
    Friend WithEvents FPS_VENDOR As FarPoint.Win.Spread.FpSpread
    Friend WithEvents CTXMNU_VENDOR As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_VENDOR_VIEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_VENDOR_ADD As System.Windows.Forms.MenuItem
    Friend WithEvents FPS_VENDOR_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Timer_Vendor As System.Windows.Forms.Timer
    Friend WithEvents CTXMNU_RFQ As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_RFQ_VIEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_PO As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_PO_VIEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_QUOT As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_QUOT_VIEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_REQ As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_REQ_VIEW As System.Windows.Forms.MenuItem
End Class
