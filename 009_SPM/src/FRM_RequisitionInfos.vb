' Declares the fields, designer controls, constructor and disposal for a Windows Forms window that
' implements IDoc and shows tabbed grids named for stock, RFQ, quotation, PO, requisition and work
' orders. The constructor runs the designer setup first, then records the document type and kit
' flag, and removes the work-order tab unless the form is built for a kit. Dispose releases the
' designer component container before handing off to the base form. The remaining state is shared
' with the rest of the partial class: tab flags, column indices, certificate dictionaries and a
' parent window held WithEvents.
Imports TalvoVia
Imports SPM_Core.Module1

Partial Public Class FRM_RequisitionInfos
    Inherits System.Windows.Forms.Form
    Implements IDoc

#Region "Variables"

    Private idColIDLigneEntree As Integer = 34
    Private idColIDLignePrixCat As Integer = 19
    Private IndexPN As Integer

    Private IndexSV As Integer

    Private IDPN As Integer

    Private LibellePN As String
    Private NumberReq As String
    Private InterSite As Boolean

    ''' <summary>
    ''' Six per-tab flags, all starting False when the form is created.
    ''' </summary>
    Private TABSTOCKDejaActive As Boolean = False
    Private TABVENDORDejaActive As Boolean = False
    Private TABRFQDejaActive As Boolean = False
    Private TABQUOTDejaActive As Boolean = False
    Private TABPODejaActive As Boolean = False
    Private TABREQDejaActive As Boolean = False

    Private ModeOuverture As ModeOuverture

    Private ChargementEnCours As Boolean
    Private InfosPN As ArrayList  'element(0): IDPN, element(1): Libellé PN

    Private SpreadEnfant As FarPoint.Win.Spread.SpreadView

    Private WithEvents FenParent As I_Document_InfosAble
    ''' <summary>
    ''' Created with the form as an empty list, so it is never Nothing.
    ''' </summary>
    Private FenetresEnfants As New ArrayList

    Private m_dicCertifStock As Dictionary(Of Integer, CCert)
    Private m_dicCertifVendor As Dictionary(Of Integer, CCert)
    Private m_idVendorApproved As Integer = 20

    Private m_type As typeDocument
    Friend WithEvents TAB_WORKORDER As System.Windows.Forms.TabPage
    Friend WithEvents grid_wo As System.Windows.Forms.DataGridView
    Private m_textForAdd As String
    Private m_isKit As Boolean
    Dim m_gb As PeldeRex.CGridBinder
    Friend WithEvents ctx_wo As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctx_wo_open As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctx_wo_add As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctx_wo_new As System.Windows.Forms.ToolStripMenuItem
    Private m_sel As CDatagridviewSelectionManager

#End Region

    ''' <summary>
    ''' InitializeComponent must run first because it creates TAB_INFOS_PN and TAB_WORKORDER;
    ''' removing the tab before that call would hit a null reference.
    ''' </summary>
    Public Sub New(ByVal type As typeDocument, Optional ByVal isKit As Boolean = False)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        m_type = type
        m_isKit = isKit
        ' With isKit left at its default of False the work-order tab is taken out of the tab
        ' control, so only kit forms show it.
        If Not m_isKit Then
            Me.TAB_INFOS_PN.TabPages.Remove(Me.TAB_WORKORDER)
        End If
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Components are disposed only when disposing is True, meaning an explicit Dispose call rather
    ''' than finalization; the base form is always disposed.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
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
    Friend WithEvents CTXMNU_STOCK As System.Windows.Forms.ContextMenu

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Starts at -1, which matches no tab index, so no tab counts as previously selected until one
    ''' is recorded.
    ''' </summary>
    Private m_lastTabSelected As Integer = -1
End Class
