' Event handling for a form that shows data about the current PN in tabbed spreadsheets and a
' work-order grid, and lets the user open related documents or send one stock or vendor row back
' to the parent window. Load prepares the form and fills the stock tab at once. The other tabs are
' filled the first time they are selected, guarded by the TAB...DejaActive flags. Cell clicks
' select whole rows and enable or disable the context-menu items. View items open other MDI forms
' and track them in FenetresEnfants so that Closing can close them. Add items copy the selected
' row into InfosPN as an object array whose slot order the parent's AjouteInfosPN reads, and the
' parent's IndexLigneSpreadChanged event keeps IndexLigneSpread aligned with its rows.
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports TalvoVia.Module1
Imports DRADEREX.SpreadTools
Imports ClassAttributes

Partial Public Class FRM_RequisitionInfos
    Inherits System.Windows.Forms.Form
    Implements IDoc

#Region "Membres Privés"
    ''' <summary>
    ''' Sets the caption for both add menu items, and m_textForAdd, from m_type. m_textForAdd is
    ''' reapplied in Load and used as the message-box caption in Add_PnFromStock. Any other document
    ''' type throws, so Load stops before the tabs are filled.
    ''' </summary>
    Private Sub initType()
        Select Case m_type
            Case typeDocument.RFQ
                CTXMNU_STOCK_ADD.Text = GetLocalStr("Infos_AddToTheQuotation")
                CTXMNU_VENDOR_ADD.Text = GetLocalStr("Infos_AddToTheQuotation")
                m_textForAdd = GetLocalStr("Infos_AddToTheQuotation")
            Case typeDocument.requisitionLine
                CTXMNU_STOCK_ADD.Text = GetLocalStr("Infos_AddToTheRequisition")
                CTXMNU_VENDOR_ADD.Text = GetLocalStr("Infos_AddToTheRequisition")
                m_textForAdd = GetLocalStr("Infos_AddToTheRequisition")

            Case Else
                Throw New Exception("FRM_RequisitionInfos.initType : type de document inconnu")
        End Select
    End Sub
#End Region

    Private Sub FRM_RequisitionInfos_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    End Sub

    ''' <summary>
    ''' Lets only one info window exist per IDPN among the MDI children, so MdiParent must be set
    ''' before calling this. If another instance shows the same IDPN, that instance takes this one's
    ''' ModeOuverture (re-running InitModeOuverture only when the mode differs). This new form is
    ''' then disposed, the existing one is activated, and the function returns False. Callers add
    ''' the form to their child lists only when it returns True.
    ''' </summary>
    Public Overloads Function open() As Boolean

        Dim frm As Form
        Dim fInfos As FRM_RequisitionInfos

        ' Vérifie si la fenêtre n'est pas déjà ouverte
        For Each frm In MdiParent.MdiChildren
            ' The frm IsNot Me test stops the form from matching itself, because it may already be
            ' a child of the same MDI parent.
            If TypeOf frm Is FRM_RequisitionInfos And frm IsNot Me Then
                fInfos = frm
                If fInfos.IDPN = Me.IDPN Then
                    If fInfos.ModeOuverture <> ModeOuverture Then
                        fInfos.ModeOuverture = ModeOuverture
                        fInfos.InitModeOuverture()
                        frm = Nothing
                        Me.Dispose()
                        fInfos.Activate()
                    Else
                        frm = Nothing
                        Me.Dispose()
                        fInfos.Activate()
                    End If
                    Exit Function
                End If
            End If
        Next
        frm = Nothing

        ' Reached only when no duplicate was found; showing the form triggers Load.
        Me.Show()
        open = True
    End Function

    Private Sub FRM_RequisitionInfos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' ChargementEnCours stays True for the whole setup sequence below and is cleared only at
        ' the end.
        Me.ChargementEnCours = True

        InitStyle(Me)
        InitMenuExtender(MenuExtender1)
        AfficheIcones()
        MiseEnFormeSpread()
        InitMenus()
        ' initType must run before the two assignments below, which copy m_textForAdd into the add
        ' menu captions.
        initType()
        InitModeOuverture()
        Me.Text = Me.Text & " - " & NumberReq & " / " & LibellePN


        Me.CTXMNU_VENDOR_ADD.Text = Me.m_textForAdd
        Me.CTXMNU_STOCK_ADD.Text = Me.m_textForAdd
        ' The stock tab is filled here, not through the tab handler. Setting its flag afterwards
        ' keeps the first switch back to that tab from reloading it.
        AfficheInfosStock()

        Me.TABSTOCKDejaActive = True
        Me.miseAJourComment()

        Me.ChargementEnCours = False
    End Sub

    ''' <summary>
    ''' Closes every child window this form opened. If a child ends with DialogResult Abort, closing
    ''' this form is cancelled, the Abort is passed up, and the loop stops. Children closed before
    ''' that point stay closed.
    ''' </summary>
    Private Sub FRM_RequisitionInfos_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        For Each frm As Form In FenetresEnfants
            frm.Activate()
            frm.Close()
            If frm.DialogResult = Windows.Forms.DialogResult.Abort Then
                e.Cancel = True
                Me.DialogResult = Windows.Forms.DialogResult.Abort
                Exit Sub
            End If
        Next

    End Sub


    ''' <summary>
    ''' Loads each tab the first time it is selected, matched on the tab's Name string, so renaming
    ''' a tab in the designer breaks its loading. After the first load the flag stays True and later
    ''' switches do not requery. The work-order tab is called each time, but loadWO(False) skips the
    ''' reload once a data source is bound.
    ''' </summary>
    Private Sub TAB_INFOS_PN_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TAB_INFOS_PN.SelectedIndexChanged
        Select Case TAB_INFOS_PN.SelectedTab.Name
            Case "TAB_STOCK"
                If Not TABSTOCKDejaActive Then
                    AfficheInfosStock()
                    TABSTOCKDejaActive = True
                End If
            Case "TAB_VENDOR"
                If Not TABVENDORDejaActive Then
                    AfficheInfosVendors(False)
                    TABVENDORDejaActive = True
                End If
            Case "TAB_RFQ"
                If Not TABRFQDejaActive Then
                    AfficheInfosRFQ(False)
                    TABRFQDejaActive = True
                End If
            Case "TAB_QUOT"
                If Not TABQUOTDejaActive Then
                    AfficheInfosQuot(False)
                    TABQUOTDejaActive = True
                End If
            Case "TAB_PO"
                If Not TABPODejaActive Then
                    AfficheInfosPO(False)
                    TABPODejaActive = True
                End If
            Case "TAB_REQ"
                If Not TABREQDejaActive Then
                    AfficheInfosReq(False)
                    TABREQDejaActive = True
                End If
            Case TAB_WORKORDER.Name
                loadWO(False)
        End Select
    End Sub

#Region "WO"
    ''' <summary>
    ''' Charge les infos sur les WO de la pn en cours
    ''' </summary>
    ''' <param name="force">Force ou non le rechargement</param>
    Private Sub loadWO(ByVal force As Boolean)
        ' Builds the grid binder and selection manager on the first call, then reuses them. Data
        ' is fetched only when force is True or nothing is bound yet.
        Dim sds As CDatasetBinarySerializer
        Dim DTS_WO As DTS_KIT_PNINFOSREQ

        If m_gb Is Nothing Then
            m_gb = New CGridBinderSPM(TABLEAU.CMD_WO_RECUP_FOR_PN_BY_PN_KIT, grid_wo)
            m_sel = New CDatagridviewSelectionManager(grid_wo)
        End If

        If force OrElse m_gb.Bind.DataSource Is Nothing Then
            ' charge les données
            sds = rs_WorkOrder.getPNInfosReq(Me.IDPN)

            ' A new dataset is built on every load so the grid receives only the rows read by this
            ' call.
            DTS_WO = New DTS_KIT_PNINFOSREQ
            'Care : read data into Dataset don't reset destination Dataset before reading !!!
            sds.ReadDataIntoDataSet(DTS_WO)
            ' lie les données à la grille
            m_gb.setDataSource(DTS_WO)
        End If
    End Sub
#End Region

#Region "Mises_A_jour_Des_Lignes"
    ''' <summary>
    ''' Keeps IndexLigneSpread pointing at the same parent row after the parent inserts NbLignes
    ''' rows at indexLigne. The index moves only when it is strictly greater; for example, 5 with an
    ''' insertion of 2 at index 3 becomes 7, while 3 with the same insertion stays 3.
    ''' </summary>
    Private Sub FenParent_IndexLigneSpreadChanged(ByVal indexLigne As Integer, ByVal NbLignes As Integer) Handles FenParent.IndexLigneSpreadChanged
        If Me.IndexLigneSpread > indexLigne Then
            Me.IndexLigneSpread = Me.IndexLigneSpread + NbLignes
        End If
    End Sub
#End Region

#Region "Interactions_Spread"

#Region "Stock"

    ''' <summary>
    ''' The stock spread is hierarchical, so selection is cleared on the master sheet and on every
    ''' expanded child view before one row is selected. A master row disables Add. A child row is
    ''' remembered in SpreadEnfant, which Add_PnFromStock reads, and enables Add only outside
    ''' Consultation mode and when InterSite is False.
    ''' </summary>
    Private Sub FPS_STOCK_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_STOCK.CellClick
        Dim i As Integer

        If Not e.ColumnHeader Then
            FPS_STOCK_Sheet1.ClearSelection()
            For i = 0 To FPS_STOCK_Sheet1.RowCount - 1
                If Not FPS_STOCK_Sheet1.GetChildView(i, 0) Is Nothing Then
                    FPS_STOCK_Sheet1.GetChildView(i, 0).ClearSelection()
                End If
            Next
            If e.View.Parent Is Nothing Then
                FPS_STOCK_Sheet1.ActiveRowIndex = e.Row
                ' AddSelection(row, -1, 1, -1) selects one full row: all columns of that single
                ' row.
                FPS_STOCK_Sheet1.AddSelection(e.Row, -1, 1, -1)
                If CTXMNU_STOCK_ADD.Visible = True Then
                    'Seulement en mode avancé
                    CTXMNU_STOCK_ADD.Enabled = False
                End If
            Else

                SpreadEnfant = e.View
                e.View.Sheets(0).ActiveRowIndex = e.Row
                e.View.Sheets(0).AddSelection(e.Row, -1, 1, -1)
                'Seulement en mode avancé
                If CTXMNU_STOCK_ADD.Visible = True Then
                    CTXMNU_STOCK_ADD.Enabled = (ModeOuverture <> SPM_Core.ModeOuverture.Consultation) AndAlso InterSite = False
                End If
            End If
            If CTXMNU_STOCK_VIEW.Visible = True Then
                CTXMNU_STOCK_VIEW.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Looks for the first selected row in the expanded child views, scanning parent rows and then
    ''' child rows in order. If one is found, the store of that row is opened. Otherwise the site of
    ''' the master's active row is opened. Both forms open read-only and are tracked as children
    ''' only when open returns True.
    ''' </summary>
    Private Sub CTXMNU_STOCK_VIEW_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_STOCK_VIEW.Click
        Dim li, c As Integer
        Dim lineFound As Boolean
        Dim id_tiers As Integer
        Dim frmStore As FRM_Store
        Dim frmSite As FRM_Site
        Dim lineView As SheetView

        lineFound = False
        For li = 0 To FPS_STOCK_Sheet1.RowCount - 1
            lineView = FPS_STOCK_Sheet1.GetChildView(li, 0)
            If lineView Is Nothing Then
                Continue For
            End If
            For c = 0 To lineView.RowCount - 1
                If lineView.IsSelected(c, -1) Then
                    id_tiers = lineView.Cells(c, Constantes.FPS_COL_REQUISITION_STOCK_IDSTORE).Value
                    lineFound = True
                    Exit For
                End If
            Next
            If lineFound Then
                Exit For
            End If
        Next

        If lineFound Then
            frmStore = New FRM_Store
            frmStore.Mode = ModeDocument.Visualisation
            frmStore.IDTiers = id_tiers
            frmStore.MdiParent = Me.MdiParent
            frmStore.FenetreParent = Me
            If frmStore.open() Then
                FenetresEnfants.Add(frmStore)
            End If
        Else
            id_tiers = FPS_STOCK_Sheet1.Cells(FPS_STOCK_Sheet1.ActiveRowIndex, Constantes.FPS_COL_REQUISITION_STOCK_IDSITE).Value
            frmSite = New FRM_Site
            frmSite.Mode = ModeDocument.Visualisation
            frmSite.IDTiers = id_tiers
            frmSite.MdiParent = Me.MdiParent
            frmSite.FenetreParent = Me
            If frmSite.open() Then
                FenetresEnfants.Add(frmSite)
            End If
        End If

    End Sub

    'Permet de récupérer et d'ajouter une ligne dans baseTable
    Private Sub Add_PnFromStock()
        Dim id_lgne As Integer
        Dim arrValues() As Object

        ' A row whose IDLGNE cell holds a value asks for confirmation first. Any answer other than
        ' Yes, including Cancel, adds nothing.
        If SpreadEnfant.Sheets(0).Cells(SpreadEnfant.Sheets(0).ActiveRowIndex, Constantes.FPS_COL_REQUISITION_STOCK_IDLGNE).Value <> Nothing Then

            If MessageBox.Show(ressource.GetString("Question_AddDiscrepancy"), Me.m_textForAdd, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes Then
                Exit Sub

            End If
        End If

        ' InfosPN is replaced, not appended to, so the parent receives only this one row. ReDim
        ' arrValues(9) gives ten slots, indexes 0 to 9, and the receiver reads them by position.
        InfosPN = New ArrayList
        'dimension de ce tableau = nombre de champs du recordset rs_Requisition.getStockForPN() 
        ReDim arrValues(9)
        'Construction des données transférées
        arrValues(0) = SpreadEnfant.Sheets(0).Cells(SpreadEnfant.Sheets(0).ActiveRowIndex, Constantes.FPS_COL_REQUISITION_STOCK_IDSTORE).Value
        arrValues(1) = SpreadEnfant.Sheets(0).Cells(SpreadEnfant.Sheets(0).ActiveRowIndex, Constantes.FPS_COL_REQUISITION_STOCK_STORE).Value
        arrValues(2) = SpreadEnfant.Sheets(0).Cells(SpreadEnfant.Sheets(0).ActiveRowIndex, Constantes.FPS_COL_REQUISITION_STOCK_IDCOND).Value
        arrValues(3) = SpreadEnfant.Sheets(0).Cells(SpreadEnfant.Sheets(0).ActiveRowIndex, Constantes.FPS_COL_REQUISITION_STOCK_COND).Value
        arrValues(4) = SpreadEnfant.Sheets(0).Cells(SpreadEnfant.Sheets(0).ActiveRowIndex, Constantes.FPS_COL_REQUISITION_STOCK_IDUOM).Value
        If SpreadEnfant.Sheets(0).Cells(SpreadEnfant.Sheets(0).ActiveRowIndex, Constantes.FPS_COL_REQUISITION_STOCK_IDLGNE).Value <> Nothing Then
            ' The price comes from the purchase unit price when the row has an IDLGNE, and from
            ' the last unit price otherwise.
            arrValues(5) = SpreadEnfant.Sheets(0).Cells(SpreadEnfant.Sheets(0).ActiveRowIndex, Constantes.FPS_COL_REQUISITION_STOCK_PURCHASEUNITPRICE).Value
        Else
            arrValues(5) = SpreadEnfant.Sheets(0).Cells(SpreadEnfant.Sheets(0).ActiveRowIndex, Constantes.FPS_COL_REQUISITION_STOCK_LASTUNITPRICE).Value
        End If

        arrValues(6) = SpreadEnfant.Sheets(0).Cells(SpreadEnfant.Sheets(0).ActiveRowIndex, Constantes.FPS_COL_REQUISITION_STOCK_CURRENCY).Value

        'Affectation d'un objet certif
        id_lgne = SpreadEnfant.Sheets(0).Cells(SpreadEnfant.Sheets(0).ActiveRowIndex, Me.idColIDLigneEntree).Value
        ' Slot 7 holds the certificate object looked up from the line id in the idColIDLigneEntree
        ' column of the same child row.
        arrValues(7) = rs_Receipt.getCertifForIdlgne(id_lgne)


        arrValues(8) = SpreadEnfant.Sheets(0).Cells(SpreadEnfant.Sheets(0).ActiveRowIndex, Constantes.FPS_COL_REQUISITION_STOCK_IDLGNE).Value
        arrValues(9) = SpreadEnfant.Sheets(0).Cells(SpreadEnfant.Sheets(0).ActiveRowIndex, Constantes.FPS_COL_REQUISITION_STOCK_LASTUNITPRICE_CURRENCY).Value
        InfosPN.Add(arrValues)

        ' With no parent window the array is built but never delivered.
        If Not FenParent Is Nothing Then
            FenParent.AjouteInfosPN(Me)
        End If

    End Sub

    Private Sub CTXMNU_STOCK_ADD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_STOCK_ADD.Click


        Add_PnFromStock()

    End Sub
    ''' <summary>
    ''' Keeps the horizontal scroll of the master sheet and of every child sheet on the same left
    ''' column. The body runs only while the flag is False and sets it True around the scroll calls,
    ''' so the LeftChange events raised by SetViewportLeftColumn itself do not re-enter. Child
    ''' sheets without a view, because they are not expanded, are skipped.
    ''' </summary>
    Private Sub FPS_STOCK_LeftChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeftChangeEventArgs) Handles FPS_STOCK.LeftChange
        Dim col As Integer
        Dim lstChildSheet As ArrayList
        Dim sheet As FarPoint.Win.Spread.SheetView

        If Me.v = False Then

            lstChildSheet = FPS_STOCK_Sheet1.GetChildSheets()

            col = e.NewLeft
            Me.v = True
            FPS_STOCK.SetViewportLeftColumn(0, col)

            For Each sheet In lstChildSheet
                If Not FPS_STOCK.GetRootWorkbook().GetSpreadView(sheet, 0, 0) Is Nothing Then
                    FPS_STOCK.GetRootWorkbook().GetSpreadView(sheet, 0, 0).SetViewportLeftColumn(0, col)
                End If
            Next

            Me.v = False
        End If

    End Sub

    Private Sub FPS_STOCK_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles FPS_STOCK.ButtonClicked
        If TypeOf (e.EditingControl) Is FarPoint.Win.FpButton Then
            Select Case e.Column

                Case Constantes.FPS_COL_REQUISITION_STOCK_CERTIFICATION_BUTTON
                    Dim idlgne As Integer
                    Dim certif As TalvoVia.CCert

                    ' The line id is read from the sheet of the clicked view, which can be a child
                    ' sheet, not the master.
                    idlgne = e.View.GetSheetView.Cells(e.Row, Me.idColIDLigneEntree).Value
                    ' The dialog opens only for a positive id that has an entry in
                    ' m_dicCertifStock whose certificate dataset holds at least one
                    ' TBL_CERTIF_LGNE row. In every other case the click does nothing.
                    If idlgne > 0 AndAlso m_dicCertifStock.ContainsKey(idlgne) Then
                        certif = m_dicCertifStock.Item(idlgne)
                        If certif Is Nothing OrElse certif.DTS Is Nothing OrElse certif.DTS.TBL_CERTIF_LGNE.Rows.Count = 0 Then
                            Exit Sub
                        End If


                        Dim frm As New frm_certifs(m_dicCertifStock.Item(idlgne), ModeDocument.Visualisation, True)
                        frm.ShowDialog()
                        ' ShowDialog does not dispose the form when it closes, so it is disposed
                        ' here.
                        frm.Dispose()
                    End If
            End Select
        End If
    End Sub

#End Region

#Region "VENDOR"

    ''' <summary>
    ''' Any click on a row that is not yet selected makes it the only selection and the active row.
    ''' The handler then calls SelectionChanged directly, because setting the selection by code goes
    ''' through here rather than the event. Clicking a row that is already selected keeps a
    ''' multi-row selection.
    ''' </summary>
    Private Sub FPS_VENDOR_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_VENDOR.CellClick
        If Not e.ColumnHeader Then
            If Not FPS_VENDOR_Sheet1.IsSelected(e.Row, -1) Then
                FPS_VENDOR_Sheet1.ClearSelection()
                FPS_VENDOR_Sheet1.ActiveRowIndex = e.Row
                FPS_VENDOR_Sheet1.AddSelection(e.Row, -1, 1, -1)

                FPS_VENDOR_SelectionChanged(sender, New FarPoint.Win.Spread.SelectionChangedEventArgs(e.View, FPS_VENDOR_Sheet1.GetSelection(0)))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Counts selected rows by adding up every selection range; for example, ranges of 1 and 2 rows
    ''' give 3. In Visualisation mode View is enabled and Add disabled whatever the count. In other
    ''' modes exactly one row enables View, and also Add when InterSite is False. Any other count
    ''' disables both.
    ''' </summary>
    Private Sub FPS_VENDOR_SelectionChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles FPS_VENDOR.SelectionChanged
        Dim nbLigne As Int32 = 0

        For i As Int32 = 0 To FPS_VENDOR_Sheet1.GetSelections.GetUpperBound(0)
            nbLigne += FPS_VENDOR_Sheet1.GetSelections(i).RowCount
        Next

        Select Case Mode
            Case ModeDocument.Visualisation
                If CTXMNU_VENDOR_VIEW.Visible = True Then
                    CTXMNU_VENDOR_VIEW.Enabled = True
                End If
                If CTXMNU_VENDOR_ADD.Visible = True Then
                    CTXMNU_VENDOR_ADD.Enabled = False
                End If

            Case Else
                If nbLigne = 1 Then
                    If CTXMNU_VENDOR_VIEW.Visible = True Then
                        CTXMNU_VENDOR_VIEW.Enabled = True
                    End If

                    If InterSite = False AndAlso CTXMNU_VENDOR_ADD.Visible = True Then
                        'Seulement en mode avancé
                        CTXMNU_VENDOR_ADD.Enabled = True    'On active le menu ajouter
                    End If
                Else
                    If CTXMNU_VENDOR_VIEW.Visible = True Then
                        CTXMNU_VENDOR_VIEW.Enabled = False
                    End If
                    If CTXMNU_VENDOR_ADD.Visible = True Then
                        CTXMNU_VENDOR_ADD.Enabled = False
                    End If

                End If
        End Select

    End Sub

    ''' <summary>
    ''' Opens the vendor of the active row read-only and tracks it as a child so that Closing can
    ''' close it.
    ''' </summary>
    Private Sub CTXMNU_VENDOR_VIEW_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_VENDOR_VIEW.Click
        Dim frmVendor As FRM_VENDOR

        frmVendor = New FRM_VENDOR
        frmVendor.Mode = ModeDocument.Visualisation
        frmVendor.IDTiers = FPS_VENDOR_Sheet1.Cells(FPS_VENDOR_Sheet1.ActiveRowIndex, Constantes.FPS_COL_REQUISITION_VENDOR_IDVENDOR).Value
        frmVendor.MdiParent = MdiParent
        frmVendor.FenetreParent = Me
        If frmVendor.open() Then
            FenetresEnfants.Add(frmVendor)
        End If

    End Sub

    'Permet de récupérer et d'ajouter une ligne dans baseTable
    Private Sub Add_Pn()
        Dim idLigne As Integer
        'dimension de ce tableau = nombre de champs du recordset rs_prixCatalogue.getInfosVendorByIDLigne(id_lgne)       
        Dim arrValues(13) As Object
        Dim cc As CCert
        Dim cg As CCertGroupe


        ' Builds a fourteen-slot array (indexes 0 to 13) for the parent. Slots 0 to 7 follow the
        ' same positions as the stock array so the receiver can read both shapes, and slots 10 to
        ' 13 carry lead time, MOQ, MOV and MLV.
        InfosPN = New ArrayList


        arrValues(0) = FPS_VENDOR_Sheet1.Cells(FPS_VENDOR_Sheet1.ActiveRowIndex, Constantes.FPS_COL_REQUISITION_VENDOR_IDVENDOR).Value
        ' Slot 1 joins the code and the name, for example "V01 - Name", where the stock array
        ' holds the store text.
        arrValues(1) = FPS_VENDOR_Sheet1.Cells(FPS_VENDOR_Sheet1.ActiveRowIndex, Constantes.FPS_COL_REQUISITION_VENDOR_CODE).Value & " - " & FPS_VENDOR_Sheet1.Cells(FPS_VENDOR_Sheet1.ActiveRowIndex, Constantes.FPS_COL_REQUISITION_VENDOR_NAME).Value


        arrValues(2) = FPS_VENDOR_Sheet1.Cells(FPS_VENDOR_Sheet1.ActiveRowIndex, Constantes.FPS_COL_REQUISITION_VENDOR_IDCOND).Value
        arrValues(3) = FPS_VENDOR_Sheet1.Cells(FPS_VENDOR_Sheet1.ActiveRowIndex, Constantes.FPS_COL_REQUISITION_VENDOR_COND).Value
        arrValues(4) = FPS_VENDOR_Sheet1.Cells(FPS_VENDOR_Sheet1.ActiveRowIndex, Constantes.FPS_COL_REQUISITION_VENDOR_IDUOM).Value
        arrValues(5) = FPS_VENDOR_Sheet1.Cells(FPS_VENDOR_Sheet1.ActiveRowIndex, Constantes.FPS_COL_REQUISITION_VENDOR_DISCOUNTED_PRICE).Value
        arrValues(6) = FPS_VENDOR_Sheet1.Cells(FPS_VENDOR_Sheet1.ActiveRowIndex, Constantes.FPS_COL_REQUISITION_VENDOR_CURRENCY).Value

        idLigne = FPS_VENDOR_Sheet1.Cells(FPS_VENDOR_Sheet1.ActiveRowIndex, Me.idColIDLignePrixCat).Value
        ' A certificate is passed only when the price-line id has an entry in m_dicCertifVendor;
        ' otherwise slot 7 stays Nothing. The stored CCert instance itself is flagged
        ' isFromOtherTable, so the dictionary entry keeps that flag afterwards.
        If m_dicCertifVendor.ContainsKey(idLigne) Then
            cg = New CCertGroupe
            cc = m_dicCertifVendor.Item(idLigne)
            cc.isFromOtherTable = True
            cg.addCertifVendor(cc)
            arrValues(7) = cg
        End If

        ' Slot 8 carries the line id in the stock array; a vendor row has none, so it is set to
        ' Nothing.
        arrValues(8) = Nothing
        ' Slot 9 is filled from the same currency column as slot 6.
        arrValues(9) = FPS_VENDOR_Sheet1.Cells(FPS_VENDOR_Sheet1.ActiveRowIndex, Constantes.FPS_COL_REQUISITION_VENDOR_CURRENCY).Value
        arrValues(10) = FPS_VENDOR_Sheet1.Cells(FPS_VENDOR_Sheet1.ActiveRowIndex, Constantes.FPS_COL_REQUISITION_VENDOR_LEADTIME).Value

        arrValues(11) = FPS_VENDOR_Sheet1.Cells(FPS_VENDOR_Sheet1.ActiveRowIndex, Constantes.FPS_COL_REQUISITION_VENDOR_MOQ).Value
        arrValues(12) = FPS_VENDOR_Sheet1.Cells(FPS_VENDOR_Sheet1.ActiveRowIndex, Constantes.FPS_COL_REQUISITION_VENDOR_MOV).Value
        arrValues(13) = FPS_VENDOR_Sheet1.Cells(FPS_VENDOR_Sheet1.ActiveRowIndex, Constantes.FPS_COL_REQUISITION_VENDOR_MLV).Value
        InfosPN.Add(arrValues)
        If Not FenParent Is Nothing Then
            FenParent.AjouteInfosPN(Me)
        End If

    End Sub

    Private Sub CTXMNU_VENDOR_ADD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_VENDOR_ADD.Click
        Add_Pn()
    End Sub

    Private Sub FPS_VENDOR_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FPS_VENDOR.KeyPress
        ' The Enter key (character 13) opens the vendor, but only when the View item is enabled,
        ' so the same rules as the menu apply.
        If e.KeyChar = Chr(13) And CTXMNU_VENDOR_VIEW.Enabled Then
            Me.CTXMNU_VENDOR_VIEW_Click(sender, New EventArgs)
        End If
    End Sub

#End Region
#Region "RFQ"
    Private Sub FPS_RFQ_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_RFQ.CellClick
        ' Only right clicks outside the header change the selection, so that the context menu acts
        ' on the clicked row. A row that is already selected keeps any multi-row selection.
        If e.Button = Windows.Forms.MouseButtons.Right And Not e.ColumnHeader Then
            If Not FPS_RFQ_Sheet1.IsSelected(e.Row, -1) Then
                FPS_RFQ_Sheet1.ClearSelection()
                FPS_RFQ_Sheet1.ActiveRowIndex = e.Row
                FPS_RFQ_Sheet1.AddSelection(e.Row, -1, 1, -1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' A double click goes through the menu handler only when the View item is enabled, so it obeys
    ''' the same rules as the menu.
    ''' </summary>
    Private Sub FPS_RFQ_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_RFQ.CellDoubleClick
        If Not e.ColumnHeader And CTXMNU_RFQ_VIEW.Enabled Then
            Me.CTXMNU_RFQ_VIEW_Click(sender, New EventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Opens the RFQ of the active row read-only and tracks it as a child when open returns True.
    ''' </summary>
    Private Sub CTXMNU_RFQ_VIEW_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_RFQ_VIEW.Click
        Dim frmRFQ As FRM_RFQ
        frmRFQ = New FRM_RFQ
        frmRFQ.IDRFQ = FPS_RFQ_Sheet1.Cells(FPS_RFQ_Sheet1.ActiveRowIndex, Constantes.FPS_COL_REQUISITION_RFQ_IDRFQ).Value
        frmRFQ.MdiParent = Me.MdiParent
        frmRFQ.Mode = ModeDocument.Visualisation
        If frmRFQ.open Then
            FenetresEnfants.Add(frmRFQ)
        End If
    End Sub

    ''' <summary>
    ''' The Enter key (character 13) opens the RFQ under the same enabled check as the double click.
    ''' </summary>
    Private Sub FPS_RFQ_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FPS_RFQ.KeyPress
        If e.KeyChar = Chr(13) And CTXMNU_RFQ_VIEW.Enabled Then
            Me.CTXMNU_RFQ_VIEW_Click(sender, New EventArgs)
        End If
    End Sub

    Private Sub FPS_RFQ_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles FPS_RFQ.ButtonClicked
        If TypeOf (e.EditingControl) Is FarPoint.Win.FpButton Then
            Select Case e.Column
            End Select
        End If
    End Sub

#End Region
#Region "QUOTATION"
    ''' <summary>
    ''' A right click selects the clicked row for the context menu unless it is already part of the
    ''' selection. Left clicks are left to the spread.
    ''' </summary>
    Private Sub FPS_QUOTATION_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_QUOTATION.CellClick
        If e.Button = Windows.Forms.MouseButtons.Right And Not e.ColumnHeader Then
            If Not FPS_QUOTATION_Sheet1.IsSelected(e.Row, -1) Then
                FPS_QUOTATION_Sheet1.ClearSelection()
                FPS_QUOTATION_Sheet1.ActiveRowIndex = e.Row
                FPS_QUOTATION_Sheet1.AddSelection(e.Row, -1, 1, -1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' A double click outside the header opens the quotation only when the View item is enabled.
    ''' </summary>
    Private Sub FPS_QUOTATION_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_QUOTATION.CellDoubleClick
        If Not e.ColumnHeader And CTXMNU_QUOT_VIEW.Enabled Then
            Me.CTXMNU_QUOT_VIEW_Click(sender, New EventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Opens the quotation of the active row read-only and tracks it as a child when open returns
    ''' True.
    ''' </summary>
    Private Sub CTXMNU_QUOT_VIEW_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_QUOT_VIEW.Click
        Dim frmQuotation As FRM_QUOTATION
        frmQuotation = New FRM_QUOTATION
        frmQuotation.IDQuotation = FPS_QUOTATION_Sheet1.Cells(FPS_QUOTATION_Sheet1.ActiveRowIndex, Constantes.FPS_COL_REQUISITION_QUOT_IDQUOT).Value
        frmQuotation.MdiParent = Me.MdiParent
        frmQuotation.Mode = ModeDocument.Visualisation
        If frmQuotation.open Then
            FenetresEnfants.Add(frmQuotation)
        End If
    End Sub

    ''' <summary>
    ''' The Enter key (character 13) behaves like a double click and uses the same enabled check.
    ''' </summary>
    Private Sub FPS_QUOTATION_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FPS_QUOTATION.KeyPress
        If e.KeyChar = Chr(13) And CTXMNU_QUOT_VIEW.Enabled Then
            Me.CTXMNU_QUOT_VIEW_Click(sender, New EventArgs)
        End If
    End Sub

    Private Sub FPS_QUOTATION_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles FPS_QUOTATION.ButtonClicked
        If TypeOf (e.EditingControl) Is FarPoint.Win.FpButton Then
            Select Case e.Column

            End Select
        End If
    End Sub

#End Region

#Region "PO"

    ''' <summary>
    ''' A right click selects the clicked row for the context menu unless it is already part of the
    ''' selection, as on the RFQ and quotation tabs.
    ''' </summary>
    Private Sub FPS_PO_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_PO.CellClick
        If e.Button = Windows.Forms.MouseButtons.Right And Not e.ColumnHeader Then
            If Not FPS_PO_Sheet1.IsSelected(e.Row, -1) Then
                FPS_PO_Sheet1.ClearSelection()
                FPS_PO_Sheet1.ActiveRowIndex = e.Row
                FPS_PO_Sheet1.AddSelection(e.Row, -1, 1, -1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' A double click outside the header goes through the PO View menu handler, and only while that
    ''' item is enabled.
    ''' </summary>
    Private Sub FPS_PO_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_PO.CellDoubleClick
        If Not e.ColumnHeader And CTXMNU_PO_VIEW.Enabled Then
            Me.CTXMNU_PO_VIEW_Click(sender, New EventArgs)
        End If
    End Sub

#End Region

#End Region

End Class
