' Holds the state and layout declarations of a Windows form built around several FarPoint
' spreadsheets, combo boxes and a context menu. Private fields keep the current requisition's
' identifiers, its site, an array of SRetourToPO results, a loading flag and a drop-ship flag. The
' integer constants give fixed zero-based column positions for five separate spreadsheet layouts,
' so cell reads and writes elsewhere in the class can address columns by name. Dispose releases
' the designer component container before handing off to the base form.
Imports TalvoVia.CRequisition.SRetourPOComplete
Imports TalvoVia.CLot
Imports TalvoVia.CRequisition.SRetourToPO
Partial Public Class FRM_SelectPOToComplete
    Inherits System.Windows.Forms.Form

#Region "variables membres"

    'Déclaration Variables

    '----------Variables utilisee pour requete SQL------------------------------
    Private IDReq As Integer
    ''' <summary>
    ''' Integer customer identifier kept beside the requisition identifier and reference.
    ''' </summary>
    Private IDCustomer As Integer 'idclientfrom VIEWDETAILREQ

    Private RefReq As String

    ''' <summary>
    ''' The site is held twice: as an integer identifier (private) and as text in m_SiteReq, which
    ''' is public so code outside the form can read or set it.
    ''' </summary>
    Private m_IDSiteReq As Integer
    Public m_SiteReq As String

    '***************************************************
    Private retour() As TalvoVia.CRequisition.SRetourToPO
    '***************************************************

    'flag used to avoid unnecessary reload need in some cases...
    Private ChargementEnCours As Boolean

    'IDLGNPO
    Private IDLgnPO As Integer = -1

    ''' <summary>
    ''' Starts False and is not set anywhere in the code shown here.
    ''' </summary>
    Private FlagReqDropShip As Boolean = False

#End Region

    ''' <summary>
    ''' InitializeComponent must run before any control field is used, because it creates and wires
    ''' the WithEvents controls declared below.
    ''' </summary>
    Public Sub New()

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

    End Sub

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on the explicit dispose path; when called with
        ' disposing False, only the base form's cleanup runs.
        If disposing Then
            ' The container can be Nothing if the designer created no components needing it, so it
            ' is checked before use.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Called in both paths so the base Form always frees its own resources.
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents BTN_CANCEL As System.Windows.Forms.Button
    Friend WithEvents BTN_OK As System.Windows.Forms.Button
    ''' <summary>
    ''' Each FpSpread is paired with the SheetView that holds its cells; both are declared
    ''' WithEvents so handlers can attach to either.
    ''' </summary>
    Friend WithEvents FPS_HEADERPO As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_HEADERPO_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FPS_HEADERLGNPO As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_HEADERLGNPO_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FPS_HEADERLGNRESE As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_HEADERLGNRESE_Sheet1 As FarPoint.Win.Spread.SheetView
    ''' <summary>
    ''' One context menu with five items, declared WithEvents so their Click handlers can be bound
    ''' with Handles clauses.
    ''' </summary>
    Friend WithEvents CTXMNU_CONSOLIDATE As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_CONSOLIDATE_BOOKQTY As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_CONSOLIDATE_REMOVE As System.Windows.Forms.MenuItem
    Friend WithEvents MenuExtender1 As VelveVik.MenuExtender
    Friend WithEvents CTXMNU_CONSOLIDATE_VIEWPO As System.Windows.Forms.MenuItem
    Friend WithEvents FPS_POLIST As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_POLIST_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FPS_LGNREQ As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_LGNREQ_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents CTXMNU_CONSOLIDATE_RESTOCK As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_CONSOLIDATE_ADD As System.Windows.Forms.MenuItem
    Friend WithEvents FPS_HEADERPN As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_HEADERPN_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents cmbSite As System.Windows.Forms.ComboBox
    Friend WithEvents lblSite As System.Windows.Forms.Label
    ''' <summary>
    ''' The check box, the two store-site combo boxes and their labels are declared next to
    ''' pnlInterOutlet, the panel that can group them.
    ''' </summary>
    Friend WithEvents chkInteroutletOrder As System.Windows.Forms.CheckBox
    Friend WithEvents cmbDS As System.Windows.Forms.ComboBox
    Friend WithEvents lblDS As System.Windows.Forms.Label
    Friend WithEvents pnlInterOutlet As System.Windows.Forms.Panel
    Friend WithEvents lblStoreSite2 As System.Windows.Forms.Label
    Friend WithEvents cmbStoreSite2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbStoreSite1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblStoreSite1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSiteReq As System.Windows.Forms.TextBox

#Region "Const"

    ''' <summary>
    ''' This layout runs contiguously from 0 to 17, so a sheet using it needs at least 18 columns;
    ''' its first five columns (0 to 4) hold identifiers.
    ''' </summary>
    Private Const FPS_COL_LGNREQ_IDREF As Integer = 0
    Private Const FPS_COL_LGNREQ_IDCOND As Integer = 1
    Private Const FPS_COL_LGNREQ_IDUOMV As Integer = 2
    Private Const FPS_COL_LGNREQ_IDFOUR As Integer = 3
    Private Const FPS_COL_LGNREQ_IDLGNREQ As Integer = 4
    Private Const FPS_COL_LGNREQ_DROPSHIPMENT As Integer = 5
    Private Const FPS_COL_LGNREQ_QTECONSOL As Integer = 6
    Private Const FPS_COL_LGNREQ_SELECTION As Integer = 7
    Private Const FPS_COL_LGNREQ_NOLGN As Integer = 8
    Private Const FPS_COL_LGNREQ_PN As Integer = 9
    Private Const FPS_COL_LGNREQ_COND As Integer = 10
    Private Const FPS_COL_LGNREQ_QTECMD As Integer = 11
    Private Const FPS_COL_LGNREQ_QTEREST As Integer = 12
    Private Const FPS_COL_LGNREQ_UOMV As Integer = 13
    Private Const FPS_COL_LGNREQ_CERTIFICATION As Integer = 14
    ''' <summary>
    ''' The button column sits directly after its certification value column (14 then 15), so the
    ''' button's column minus one gives the value it edits.
    ''' </summary>
    Private Const FPS_COL_LGNREQ_CERTIFICATION_BUTTON As Integer = 15
    Private Const FPS_COL_LGNREQ_FOUR As Integer = 16
    Private Const FPS_COL_LGNREQ_UOMA As Integer = 17

    ''' <summary>
    ''' Five contiguous columns, 0 to 4.
    ''' </summary>
    Private Const FPS_COL_POLIST_PN_IDREF As Integer = 0
    Private Const FPS_COL_POLIST_PN_IDCOND As Integer = 1
    Private Const FPS_COL_POLIST_PN_PN As Integer = 2
    Private Const FPS_COL_POLIST_PN_COND As Integer = 3
    Private Const FPS_COL_POLIST_PN_REMPL As Integer = 4

    ''' <summary>
    ''' Thirteen contiguous columns, 0 to 12; identifiers fill 0 to 5, display values follow, and
    ''' IDSTATUT is placed last at 12.
    ''' </summary>
    Private Const FPS_COL_POLIST_PO_IDPO As Integer = 0
    Private Const FPS_COL_POLIST_PO_DROPSHIPMENT As Integer = 1
    Private Const FPS_COL_POLIST_PO_IDCLIENT As Integer = 2
    Private Const FPS_COL_POLIST_PO_IDSITE As Integer = 3
    Private Const FPS_COL_POLIST_PO_IDUOM As Integer = 4
    Private Const FPS_COL_POLIST_PO_IDFOUR As Integer = 5
    Private Const FPS_COL_POLIST_PO_NUMDOC As Integer = 6
    Private Const FPS_COL_POLIST_PO_QTE As Integer = 7
    Private Const FPS_COL_POLIST_PO_UOM As Integer = 8
    Private Const FPS_COL_POLIST_PO_SITE As Integer = 9
    Private Const FPS_COL_POLIST_PO_FOUR As Integer = 10
    Private Const FPS_COL_POLIST_PO_DATECLOT As Integer = 11
    Private Const FPS_COL_POLIST_PO_IDSTATUT As Integer = 12

    ''' <summary>
    ''' Fourteen contiguous columns, 0 to 13; the certification button again follows its value
    ''' column (7 then 8).
    ''' </summary>
    Private Const FPS_COL_POLIST_LGNPO_IDPO As Integer = 0
    Private Const FPS_COL_POLIST_LGNPO_IDLGNPO As Integer = 1
    Private Const FPS_COL_POLIST_LGNPO_IDLGNREQ As Integer = 2
    Private Const FPS_COL_POLIST_LGNPO_IDLGNREQORIGINE As Integer = 3
    Private Const FPS_COL_POLIST_LGNPO_NOLGNREQ As Integer = 4
    Private Const FPS_COL_POLIST_LGNPO_QTE As Integer = 5
    Private Const FPS_COL_POLIST_LGNPO_QTETORECEIVE As Integer = 6
    Private Const FPS_COL_POLIST_LGNPO_CERTIFICATION As Integer = 7
    Private Const FPS_COL_POLIST_LGNPO_CERTIFICATION_BUTTON As Integer = 8
    Private Const FPS_COL_POLIST_LGNPO_IDDEPOTRECE As Integer = 9
    Private Const FPS_COL_POLIST_LGNPO_IDUOMSTOCK As Integer = 10
    Private Const FPS_COL_POLIST_LGNPO_JOURESTANT As Integer = 11
    Private Const FPS_COL_POLIST_LGNPO_DEST As Integer = 12
    Private Const FPS_COL_POLIST_LGNPO_PRIORITE As Integer = 13

    ''' <summary>
    ''' Seven contiguous columns, 0 to 6, carrying the same line-number, destination and priority
    ''' fields as the layout above, with the reserved quantity in place of the ordered and
    ''' to-receive quantities.
    ''' </summary>
    Private Const FPS_COL_POLIST_LGNRESE_IDLGNPO As Integer = 0
    Private Const FPS_COL_POLIST_LGNRESE_IDLGNREQ As Integer = 1
    Private Const FPS_COL_POLIST_LGNRESE_IDLGNREQORIGINE As Integer = 2
    Private Const FPS_COL_POLIST_LGNRESE_NOLGNREQ As Integer = 3
    Private Const FPS_COL_POLIST_LGNRESE_QTERESE As Integer = 4
    Private Const FPS_COL_POLIST_LGNRESE_DEST As Integer = 5
    Private Const FPS_COL_POLIST_LGNRESE_PRIORITE As Integer = 6

#End Region

End Class
