' Handles the part-number form's price-list grid edits, its stock-history tree and grid, and its
' toolbar and history context-menu actions. A price-list cell edit is written back to the
' PN.Catalogue entry named by the row's hidden index column, then marked in EtatsCatalogue and
' flagged in ChangementCatalogue and Changement. Those flags are what PCT_SAVE_Click later checks.
' Picking a node in TRV_SITESTORE chooses a stock, site or depot history query and hands its
' dataset to a grid binder built on first use. The history menu handlers then read that binder's
' current row to enable menu items or to open the receipt, delivery, item or order form it points
' to.
Imports SPM.Module1
Imports SPM.ClasseMdi
Imports TalvoVia
Imports SPM_Core
Imports PeldeRex
Imports SPMStatus_Library
Imports DRADEREX_DBTools
Imports SPM.SpreadTools
Imports SPM.Constantes

Partial Public Class FRM_PN
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument

#Region "MEMBER"
    '------------------------------------

#End Region

#Region "CONTROLES"
#End Region

#Region "SPREAD DU CATALOGUE"
    '-------------------------------------------------------------------------------------------
    Private Sub FPS_PRICELIST_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles FPS_PRICELIST_Sheet1.CellChanged
        ' The sheet row number is not used as the catalogue position: each row carries its
        ' PN.Catalogue index in the FPS_COL_PN_PRICELIST_INDEX column, read into index below.
        Dim index As Integer
        Dim val As Integer
        Dim i As Integer

        ' While either flag is set, cell changes are ignored, so values written during loading or
        ' catalogue updates do not mark rows as changed.
        If (Not ChargementEnCours And Not ModifCatEnCours) Then
            index = CType(FPS_PRICELIST_Sheet1.Cells(e.Row, FPS_COL_PN_PRICELIST_INDEX).Value, Integer)
            val = e.Column
            Select Case (val)
                Case FPS_COL_PN_PRICELIST_COND
                    ' Comparing first means a value re-entered unchanged leaves the row state and
                    ' both dirty flags untouched; the cell value is an Object, so the comparison
                    ' and the conversion below are late-bound.
                    If (PN.Catalogue(index).IDCond <> FPS_PRICELIST_Sheet1.Cells(e.Row, e.Column).Value) Then
                        PN.Catalogue(index).IDCond = CInt(FPS_PRICELIST_Sheet1.Cells(e.Row, e.Column).Value)
                        ' The index cell is read again here; it yields the same catalogue position
                        ' as index, so the state entry and the catalogue entry stay paired.
                        EtatsCatalogue(CType(FPS_PRICELIST_Sheet1.Cells(e.Row, FPS_COL_PN_PRICELIST_INDEX).Value, Integer)) = Etat.Change

                        ChangementCatalogue = True
                        Changement = True

                        ' The condition, quantity bounds, unit of measure and currency branches
                        ' re-run VerifPriceList on the edited row with False; the price, lead
                        ' time, date and MOQ branches do not call it.
                        VerifPriceList(e.Row, False)
                    End If
                ' BorneMin and BorneMax are converted with CDec, so quantity bounds may be
                ' fractional, unlike MOQ and Delais which go through CInt.
                Case FPS_COL_PN_PRICELIST_MINQTY
                    If (PN.Catalogue(index).BorneMin <> FPS_PRICELIST_Sheet1.Cells(e.Row, e.Column).Value) Then
                        PN.Catalogue(index).BorneMin = CDec(FPS_PRICELIST_Sheet1.Cells(e.Row, e.Column).Value)
                        EtatsCatalogue(CType(FPS_PRICELIST_Sheet1.Cells(e.Row, FPS_COL_PN_PRICELIST_INDEX).Value, Integer)) = Etat.Change

                        ChangementCatalogue = True
                        Changement = True

                        VerifPriceList(e.Row, False)
                    End If
                Case FPS_COL_PN_PRICELIST_MAXQTY
                    If (PN.Catalogue(index).BorneMax <> FPS_PRICELIST_Sheet1.Cells(e.Row, e.Column).Value) Then
                        PN.Catalogue(index).BorneMax = CDec(FPS_PRICELIST_Sheet1.Cells(e.Row, e.Column).Value)
                        EtatsCatalogue(CType(FPS_PRICELIST_Sheet1.Cells(e.Row, FPS_COL_PN_PRICELIST_INDEX).Value, Integer)) = Etat.Change

                        ChangementCatalogue = True
                        Changement = True

                        VerifPriceList(e.Row, False)
                    End If

                Case FPS_COL_PN_PRICELIST_UOM
                    If (PN.Catalogue(index).IDUOM <> FPS_PRICELIST_Sheet1.Cells(e.Row, e.Column).Value) Then
                        PN.Catalogue(index).IDUOM = CInt(FPS_PRICELIST_Sheet1.Cells(e.Row, e.Column).Value)
                        EtatsCatalogue(CType(FPS_PRICELIST_Sheet1.Cells(e.Row, FPS_COL_PN_PRICELIST_INDEX).Value, Integer)) = Etat.Change

                        ChangementCatalogue = True
                        Changement = True

                        VerifPriceList(e.Row, False)
                    End If
                Case FPS_COL_PN_PRICELIST_CURRENCY
                    If (PN.Catalogue(index).IDDevise <> FPS_PRICELIST_Sheet1.Cells(e.Row, e.Column).Value) Then
                        PN.Catalogue(index).IDDevise = CInt(FPS_PRICELIST_Sheet1.Cells(e.Row, e.Column).Value)
                        EtatsCatalogue(CType(FPS_PRICELIST_Sheet1.Cells(e.Row, FPS_COL_PN_PRICELIST_INDEX).Value, Integer)) = Etat.Change

                        ChangementCatalogue = True
                        Changement = True

                        VerifPriceList(e.Row, False)
                    End If
                ' A price change only updates the entry and the flags; no VerifPriceList check
                ' follows for this column.
                Case FPS_COL_PN_PRICELIST_UNIT_PRICE
                    If (PN.Catalogue(index).Prix <> FPS_PRICELIST_Sheet1.Cells(e.Row, e.Column).Value) Then
                        PN.Catalogue(index).Prix = CDec(FPS_PRICELIST_Sheet1.Cells(e.Row, e.Column).Value)
                        EtatsCatalogue(CType(FPS_PRICELIST_Sheet1.Cells(e.Row, FPS_COL_PN_PRICELIST_INDEX).Value, Integer)) = Etat.Change

                        ChangementCatalogue = True
                        Changement = True
                    End If
                Case FPS_COL_PN_PRICELIST_LEAD_TIME
                    If (PN.Catalogue(index).Delais <> FPS_PRICELIST_Sheet1.Cells(e.Row, e.Column).Value) Then
                        PN.Catalogue(index).Delais = CInt(FPS_PRICELIST_Sheet1.Cells(e.Row, e.Column).Value)
                        EtatsCatalogue(CType(FPS_PRICELIST_Sheet1.Cells(e.Row, FPS_COL_PN_PRICELIST_INDEX).Value, Integer)) = Etat.Change

                        ChangementCatalogue = True
                        Changement = True
                    End If
                Case FPS_COL_PN_PRICELIST_PRICE_DATE
                    ' DatePrix is compared and converted as a Date, so the cell must hold a value
                    ' CType can turn into one.
                    If (PN.Catalogue(index).DatePrix <> FPS_PRICELIST_Sheet1.Cells(e.Row, e.Column).Value) Then
                        PN.Catalogue(index).DatePrix = CType(FPS_PRICELIST_Sheet1.Cells(e.Row, e.Column).Value, Date)
                        EtatsCatalogue(CType(FPS_PRICELIST_Sheet1.Cells(e.Row, FPS_COL_PN_PRICELIST_INDEX).Value, Integer)) = Etat.Change

                        ChangementCatalogue = True
                        Changement = True
                    End If
                ' The MOQ edit is applied once to the edited entry, then spread across the sheet
                ' to every row for the same reference.
                Case FPS_COL_PN_PRICELIST_MOQ
                    If (PN.Catalogue(index).MOQ <> FPS_PRICELIST_Sheet1.Cells(e.Row, e.Column).Value) Then
                        PN.Catalogue(index).MOQ = CInt(FPS_PRICELIST_Sheet1.Cells(e.Row, e.Column).Value)
                        ' The loop scans every sheet row and, for each whose catalogue entry has
                        ' the edited entry's IDRef, writes the new MOQ into that row's cell and
                        ' marks that entry changed. Example: rows 0, 1 and 3 map to entries with
                        ' IDRef 7; setting MOQ to 50 on row 1 writes 50 into rows 0, 1 and 3 and
                        ' marks all three. The edited row matches itself.
                        For i = 0 To FPS_PRICELIST_Sheet1.RowCount - 1
                            If (PN.Catalogue(CType(FPS_PRICELIST_Sheet1.Cells(i, FPS_COL_PN_PRICELIST_INDEX).Value, Integer)).IDRef = PN.Catalogue(index).IDRef) Then
                                FPS_PRICELIST_Sheet1.Cells(i, FPS_COL_PN_PRICELIST_MOQ).Value = PN.Catalogue(index).MOQ
                                EtatsCatalogue(CType(FPS_PRICELIST_Sheet1.Cells(i, FPS_COL_PN_PRICELIST_INDEX).Value, Integer)) = Etat.Change

                            End If
                        Next
                        ChangementCatalogue = True
                        Changement = True
                    End If

            End Select
        End If
    End Sub

    '-------------------------------------------------------------------------------------------
#End Region

#Region "SPREAD HISTORIQUE STOCK"
    '-------------------------------------------------------------------------------------------

    '-------------------------------------------------------------------------------------------
    Private Sub TRV_SITESTORE_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TRV_SITESTORE.AfterSelect
        UpdateInfosHistoriqueFromSelection()
    End Sub

    '-------------------------------------------------------------------------------------------
    Private Sub UpdateInfosHistoriqueFromSelection()
        ' All three menu entries start disabled, so nothing stays enabled from an earlier
        ' selection; FPS_HISTORY_SelectionChanged turns them back on for a chosen history row.
        CTXMNU_HISTORY_ORDER.Enabled = False
        CTXMNU_HISTORY_DELIVERY.Enabled = False
        CTXMNU_HISTORY_RECEIPT.Enabled = False
        If (TRV_SITESTORE.SelectedNode Is Nothing) Then Exit Sub
        ' The tree has three levels: a node with no parent shows the whole stock, a node whose
        ' parent's Tag is Nothing shows one site, and any deeper node shows one depot. Only the
        ' depot level passes False to MiseEnFormeSpreadHistory.
        If (TRV_SITESTORE.SelectedNode.Parent Is Nothing) Then
            MiseEnFormeSpreadHistory(True)
            AfficheInfosHistoriqueStock()
        ElseIf (TRV_SITESTORE.SelectedNode.Parent.Tag = Nothing) Then
            MiseEnFormeSpreadHistory(True)
            AfficheInfosHistoriqueSite()
        Else
            MiseEnFormeSpreadHistory(False)
            AfficheInfosHistoriqueDepot()
        End If
    End Sub
    '-------------------------------------------------------------------------------------------
    ' Historique du PN : tout le stock (noeud racine), un site ou un dépôt (Tag du noeud : son id).
    Private Sub AfficheInfosHistoriqueStock()
        ' Each variant queries rs_PN with PN.IDRef. The site and depot variants also pass the
        ' selected node's Tag through CInt, so that Tag must hold a numeric id.
        AfficheHistorique(rs_PN.getPNHistory_Stock(PN.IDRef))
    End Sub

    Private Sub AfficheInfosHistoriqueSite()
        AfficheHistorique(rs_PN.getPNHistory_Site(PN.IDRef, CInt(TRV_SITESTORE.SelectedNode.Tag)))
    End Sub

    Private Sub AfficheInfosHistoriqueDepot()
        AfficheHistorique(rs_PN.getPNHistory_Depot(PN.IDRef, CInt(TRV_SITESTORE.SelectedNode.Tag)))
    End Sub

    ''' <summary>
    ''' The history grid (VPN_HISTORY, grid 2105) gets its binder on first use.
    ''' </summary>
    Private Sub AfficheHistorique(ByVal dts As dts_vpn_history)
        ' DebutAttente and FinAttente bracket the load, and the binder is only swapped onto the
        ' new dataset between them.
        DebutAttente()
        ' The binder is built once and reused, and later calls only replace its data source. The
        ' history handlers below read m_gb_history.Bind, so they expect a history to have been
        ' shown first.
        If m_gb_history Is Nothing Then m_gb_history = New CGridBinderSPM(2105, gv_history)
        m_gb_history.setDataSource(dts)
        FinAttente(False)
    End Sub

    '-------------------------------------------------------------------------------------------
    Private Sub FPS_HISTORY_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs)
    End Sub

#End Region

#Region "BARRES D'OUTILS ET MENUS"

    Private Sub FPS_HISTORY_SelectionChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs)

        ' The handler stops quietly when there is no current row or it is not a DataRowView;
        ' otherwise it casts it to the typed history row.
        If m_gb_history.Bind.Current Is Nothing Then Exit Sub
        If Not TypeOf m_gb_history.Bind.Current Is DataRowView Then Exit Sub
        Dim Row = CType(CType(m_gb_history.Bind.Current, DataRowView).Row, dts_vpn_history.TBL_VPN_HISTORYRow)

        ' A row with ENTREE equal to 1 enables the receipt entries and disables the delivery ones,
        ' and any other value does the reverse. The ctx_ items take their enabled state from their
        ' Tag, so a Tag set elsewhere can keep an item off. The CTXMNU_ items are only touched
        ' when visible.
        If (Row.ENTREE = 1) Then
            ctx_history_receipt.Enabled = ctx_history_receipt.Tag
            ctx_history_receipt_view.Enabled = ctx_history_receipt_view.Tag
            ctx_history_delivery.Enabled = False
            ctx_history_delivery_view.Enabled = False
            If CTXMNU_HISTORY_RECEIPT.Visible Then CTXMNU_HISTORY_RECEIPT.Enabled = True
            If CTXMNU_HISTORY_RECEIPT_VIEW.Visible Then CTXMNU_HISTORY_RECEIPT_VIEW.Enabled = True
            If CTXMNU_HISTORY_DELIVERY.Visible Then CTXMNU_HISTORY_DELIVERY.Enabled = False
            If CTXMNU_HISTORY_DELIVERY_VIEW.Visible Then CTXMNU_HISTORY_DELIVERY_VIEW.Enabled = False
        Else
            ctx_history_receipt.Enabled = False
            ctx_history_receipt_view.Enabled = False
            ctx_history_delivery.Enabled = ctx_history_delivery.Tag
            ctx_history_delivery_view.Enabled = ctx_history_delivery_view.Tag
            If CTXMNU_HISTORY_RECEIPT.Visible Then CTXMNU_HISTORY_RECEIPT.Enabled = False
            If CTXMNU_HISTORY_RECEIPT_VIEW.Visible Then CTXMNU_HISTORY_RECEIPT_VIEW.Enabled = False
            If CTXMNU_HISTORY_DELIVERY.Visible Then CTXMNU_HISTORY_DELIVERY.Enabled = True
            If CTXMNU_HISTORY_DELIVERY_VIEW.Visible Then CTXMNU_HISTORY_DELIVERY_VIEW.Enabled = True
        End If


        ' Viewing the order needs an order id, so that entry follows IsIDCMDNull, while
        ' CTXMNU_HISTORY_ORDER is enabled for any row.
        ctx_history_order_view.Enabled = Not Row.IsIDCMDNull

        If CTXMNU_HISTORY_ORDER.Visible Then CTXMNU_HISTORY_ORDER.Enabled = True
        If CTXMNU_HISTORY_ORDER_VIEW.Visible Then CTXMNU_HISTORY_ORDER_VIEW.Enabled = Not Row.IsIDCMDNull
    End Sub
    '-------------------------------------------------------------------------------------------
    Private Sub CTXMNU_HISTORY_DELIVERY_VIEW_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CTXMNU_HISTORY_DELIVERY_VIEW.Click
        ' Viewing a delivery goes through the modify handler, so the delivery form opens in
        ' Modification mode either way.
        CTXMNU_HISTORY_DELIVERY_MODIFY_Click(sender, e)
    End Sub
    '-------------------------------------------------------------------------------------------
    Private Sub CTXMNU_HISTORY_DELIVERY_MODIFY_Click(ByVal sender As Object, ByVal e As EventArgs)

        ' Only a missing row is checked here; the current row is then cast straight to a
        ' DataRowView without the type test used in the selection handler.
        If m_gb_history.Bind.Current Is Nothing Then Exit Sub

        Dim Row = CType(CType(m_gb_history.Bind.Current, DataRowView).Row, dts_vpn_history.TBL_VPN_HISTORYRow)
        Dim FRM As New FRM_DELIVERY
        ' The row's IDIO is used as the delivery id here, as the receipt id in the receipt handler
        ' and as the frm_Item constructor argument.
        FRM.IDExpedition = Row.IDIO
        FRM.Mode = SPM_Core.Module1.ModeOuverture.Modification
        FRM.MdiParent = MdiParent
        FRM.open()

    End Sub
    '-------------------------------------------------------------------------------------------
    Private Sub CTXMNU_HISTORY_RECEIPT_VIEW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_HISTORY_RECEIPT_VIEW.Click
        ' As with deliveries, viewing a receipt delegates to the modify handler and opens the
        ' receipt in Modification mode.
        CTXMNU_HISTORY_RECEIPT_MODIFY_Click(sender, e)
    End Sub
    '-------------------------------------------------------------------------------------------
    Private Sub ctx_history_item_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ctx_history_item.Click

        If (m_gb_history.Bind.Current Is Nothing) Then Return
        Dim Row = CType(CType(m_gb_history.Bind.Current, DataRowView).Row, dts_vpn_history.TBL_VPN_HISTORYRow)
        Dim FRM As New frm_Item(Row.IDIO)
        ' This opener parents the new form to m_MDI, while the other openers use this form's
        ' MdiParent.
        FRM.MdiParent = m_MDI
        FRM.Show()

    End Sub
    '-------------------------------------------------------------------------------------------
    Private Sub CTXMNU_HISTORY_RECEIPT_MODIFY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If m_gb_history.Bind.Current Is Nothing Then Exit Sub

        Dim Row = CType(CType(m_gb_history.Bind.Current, DataRowView).Row, dts_vpn_history.TBL_VPN_HISTORYRow)

        Dim FRM As New FRM_RECEIPT
        FRM.IDReception = Row.IDIO
        FRM.Mode = SPM_Core.Module1.ModeOuverture.Modification
        FRM.MdiParent = MdiParent
        FRM.open()

    End Sub
    '-------------------------------------------------------------------------------------------
    Private Sub CTXMNU_HISTORY_ORDER_VIEW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_HISTORY_ORDER_VIEW.Click
        CTXMNU_HISTORY_ORDER_MODIFY_Click(sender, e)
    End Sub
    '-------------------------------------------------------------------------------------------
    Private Sub CTXMNU_HISTORY_ORDER_MODIFY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try
            ' There is no check on Current here. Any failure in this block, including having no
            ' current row, is caught below and reported to the user in a message box.
            Dim Row = CType(CType(m_gb_history.Bind.Current, DataRowView).Row, dts_vpn_history.TBL_VPN_HISTORYRow)

            ' IDTYPE picks the document form and IDCMD is passed as its id. Receipt and delivery
            ' types for repair requests, repair orders, both exchange kinds and work orders open
            ' the same form for each pair. The first Case whose constant matches wins, and a type
            ' that matches none opens nothing.
            Select Case (Row.IDTYPE)

                Case CConstantesManager.getInstance().Receipt_Type_idPurchase

                    ' For the purchase receipt type, a positive ENTREE opens the purchase order
                    ' and zero or less opens the requisition, both in Modification mode.
                    If Row.ENTREE > 0 Then
                        Dim FRM As New FRM_PO(ModeOuverture.Modification, Row.IDCMD)
                        FRM.MdiParent = MdiParent
                        FRM.open()
                    Else
                        Dim FRM As New FRM_REQUISITION
                        FRM.IDRequisition = Row.IDCMD
                        FRM.Mode = ModeOuverture.Modification
                        FRM.MdiParent = MdiParent
                        FRM.open()
                    End If


                Case CConstantesManager.getInstance().Receipt_Type_idRepairReq
                    CDocMDI.open(Of FRM_RepairReq)(Row.IDCMD)
                Case CConstantesManager.getInstance().Receipt_Type_idRepairOrder
                    CDocMDI.open(Of FRM_RepairOrder)(Row.IDCMD)
                Case CConstantesManager.getInstance().Receipt_Type_idExcClient
                    CDocMDI.open(Of FRM_ExcClient)(Row.IDCMD)
                Case CConstantesManager.getInstance().Receipt_Type_idExcFour
                    CDocMDI.open(Of FRM_ExcFour)(Row.IDCMD)

                Case CConstantesManager.getInstance().Receipt_Type_idWorkOrder
                    CDocMDI.open(Of Frm_WorkOrder)(Row.IDCMD)

                Case CConstantesManager.getInstance().Delivery_Type_idRepairReq
                    CDocMDI.open(Of FRM_RepairReq)(Row.IDCMD)
                Case CConstantesManager.getInstance().Delivery_Type_idRepairOrder
                    CDocMDI.open(Of FRM_RepairOrder)(Row.IDCMD)
                Case CConstantesManager.getInstance().Delivery_Type_idExcClient
                    CDocMDI.open(Of FRM_ExcClient)(Row.IDCMD)

                Case CConstantesManager.getInstance().Delivery_Type_idExcFour
                    CDocMDI.open(Of FRM_ExcFour)(Row.IDCMD)


                Case CConstantesManager.getInstance().Delivery_Type_idWorkOrder
                    CDocMDI.open(Of Frm_WorkOrder)(Row.IDCMD)

            End Select

        Catch ex As Exception
            MessageBox.Show(ex.Message, ressource.GetString("Title_PN"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    '-------------------------------------------------------------------------------------------
    Private Sub PCT_VIEW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The mode is set first because InitMenus and InitModeOuverture are called after it; view
        ' and modify differ only in the mode they set.
        ModeOuverture = SPM_Core.Module1.ModeOuverture.Consultation
        InitMenus()
        InitModeOuverture()
    End Sub
    '-------------------------------------------------------------------------------------------
    Private Sub PCT_MODIFY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ModeOuverture = SPM_Core.Module1.ModeOuverture.Modification
        InitMenus()
        InitModeOuverture()
    End Sub
    '-------------------------------------------------------------------------------------------
    Private Sub PCT_NEW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' A new part number opens in a separate form in Creation mode with IDPN 0, leaving this
        ' form and its pending changes as they are.
        Dim FRM As New FRM_PN
        FRM.Mode = SPM_Core.Module1.ModeOuverture.Creation
        FRM.IDPN = 0
        FRM.MdiParent = MdiParent
        FRM.Show()

    End Sub
    '-------------------------------------------------------------------------------------------
    Private Sub PCT_SAVE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' The save prompt only appears when Changement is set, as the cell handler does; answering
        ' No keeps the changes pending and the flag set.
        If Changement Then
            If MessageBox.Show(ressource.GetString("Question_Save"), ressource.GetString("Title_PN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.Yes Then
                EnregistrePN(True)
            End If
        End If


    End Sub
    
#End Region

End Class
