' Lets the user look up, create and delete bin numbers and their store associations, with rows
' fetched from webStore and shown in dtg through Bind. loadDts pulls the rows matching the typed
' prefix, the unused flag and the chosen store into m_dts_loaded, and records that prefix in
' m_strLoaded. While the typed text still extends that prefix, edits are filtered locally into
' m_dts_current. Any other change to the text or the filters only reveals btn_obso, and the user
' then reloads with it, the view button or Enter. Create and delete actions call webStore and then
' reload.
Imports DRADEREX_DBTools
Imports TalvoVia
Imports TalvoVia.RSStore

Public Class FRM_BinNumberManagement

    ''' <summary>
    ''' Rows last fetched from the server; it stays Nothing until the first load, which
    ''' tbx_bin_TextChanged checks so it skips filtering before any load.
    ''' </summary>
    Private m_dts_loaded As DTS_VDETAILBINNUMBER
    ''' <summary>
    ''' Local subset of m_dts_loaded that matches the current text; filtreCurrent refills it on each
    ''' call.
    ''' </summary>
    Private m_dts_current As DTS_VDETAILBINNUMBER = New DTS_VDETAILBINNUMBER
    Private m_comboManager As CComboOutletStoreManager
    Private m_selManager As CDatagridviewSelectionManager

    ''' <summary>
    ''' Prefix sent with the last load; local filtering is allowed only for text that starts with
    ''' it.
    ''' </summary>
    Private m_strLoaded As String = ""
    Private m_chargement As Boolean = False
    Private Const CONST_NBMAX As Integer = 100

    ' Mono's grid maps its columns to the fields only when its own DataSource is set: bind it again
    ' when the source of Bind changes.
    Private Sub Bind_DataSourceChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Bind.DataSourceChanged
        dtg.DataSource = Nothing : dtg.DataSource = Bind
    End Sub

    Private Sub btn_create_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_create.Click
        createBinNumber()
    End Sub

    Private Sub btn_view_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_view.Click
        loadDts()
    End Sub

    ''' <summary>
    ''' btn_obso is visible only while the grid is out of date with the inputs; clicking it reloads
    ''' exactly like the view button.
    ''' </summary>
    Private Sub btn_obso_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_obso.Click
        btn_view_Click(sender, e)
    End Sub

    Private Sub tbx_bin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbx_bin.KeyPress
        ' Enter reloads from the server instead of filtering locally; marking the key handled
        ' stops the text box from processing it as well.
        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True
            btn_view_Click(Nothing, Nothing)
        End If
    End Sub

#Region "private function"

    Private Sub createBinNumber()
        ' A False result is reported as an already existing bin number; the list is reloaded in
        ' both cases so it reflects the server.
        If Not webStore.createBinNumber(tbx_bin.Text, User.IDUser) Then
            MessageBox.Show(GetLocalStr("BinNumberAlreadyExist"), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            loadDts()
        Else
            loadDts()
        End If
    End Sub

    Private Sub viewBinNumber()
        If isLocalUpdateAvailable() Then
            filtreCurrent()
        Else
            loadDts()
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Example: after loading "AB", typing "AB1" filters locally, while "A" needs a new server
    ''' query because the loaded rows cannot cover it. After a load made with an empty text box,
    ''' every edit needs a new query.
    ''' </summary>
    Private Function isLocalUpdateAvailable() As Boolean
        Return (tbx_bin.Text.StartsWith(m_strLoaded) And m_strLoaded <> "")
    End Function

    Private Sub loadDts()
        DebutAttente()
        ' The prefix is recorded before querying so later edits are compared with what this load
        ' asked for.
        m_strLoaded = tbx_bin.Text
        Dim ds As CDatasetBinarySerializer
        ' When the checkbox is checked, the store combos are disabled and -1 is sent in place of a
        ' store id.
        If (Not chk_enableStoreFilter.Checked) Then
            ds = webStore.getBinNumber(m_strLoaded, chk_unused.Checked, CInt(CBX_STORE.SelectedValue))
        Else
            ds = webStore.getBinNumber(m_strLoaded, chk_unused.Checked, -1)
        End If

        If m_dts_loaded Is Nothing Then
            m_dts_loaded = New DTS_VDETAILBINNUMBER
        End If

        ' The reused table is emptied before reading so it holds no rows from the previous load.
        m_dts_loaded.VDETAILBINNUMBER.Rows.Clear()
        ds.ReadDataIntoDataSet(m_dts_loaded)
        ' The obsolete button is hidden because the grid now matches the inputs; assigning
        ' Bind.DataSource fires Bind_DataSourceChanged, which rebinds dtg.
        setNormal()
        Bind.DataSource = m_dts_loaded

        Label2.Text = dtg.Rows.Count.ToString & " " & GetLocalStr("XLINE")
        setError(False)

        ' Without the store filter checked, the view switches to m_dts_current filtered by the
        ' same text, passing False so setError is not called a second time.
        If Not chk_enableStoreFilter.Checked Then
            filtreCurrent(False)
        End If
        FinAttente(False)
    End Sub

    Private Sub filtreCurrent(Optional ByVal filtreForError As Boolean = True)
        m_dts_current.VDETAILBINNUMBER.Rows.Clear()
        ' DataTable.Select with a LIKE on libelle; quotes are doubled so the text stays inside the
        ' literal, e.g. O'B becomes libelle like 'O''B%' and matches each row whose libelle starts
        ' with O'B.
        Dim vRow() As DataRow = m_dts_loaded.VDETAILBINNUMBER.Select("libelle like '" & tbx_bin.Text.Replace("'", "''") & "%'")
        For Each row As DataRow In vRow
            m_dts_current.VDETAILBINNUMBER.ImportRow(row)
        Next
        setNormal()
        Bind.DataSource = m_dts_current

        If filtreForError Then
            ' The error state is set when col_used is hidden and fewer rows than
            ' BINNUMBER_NbToComputeUsedField remain.
            If Not col_used.Visible And m_dts_current.VDETAILBINNUMBER.Rows.Count < DonneesStandard.Constantes.BINNUMBER_NbToComputeUsedField Then
                setError(True)
            Else
                setError(False)
            End If
        End If
        ' The count is read from dtg after rebinding, so it reflects the rows now shown.
        Label2.Text = dtg.Rows.Count.ToString & " " & GetLocalStr("XLINE")
    End Sub

    Private Sub tbx_bin_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbx_bin.TextChanged
        If m_dts_loaded Is Nothing Then Exit Sub

        If isLocalUpdateAvailable() Then
            filtreCurrent()
        Else
            setObsolete()
        End If
    End Sub


#Region "Mise en forme"

    Private Sub setNormal()
        btn_obso.Visible = False
    End Sub

    Private Sub setObsolete()
        btn_obso.Visible = True
    End Sub

    Private Sub setColor(ByVal c As Color)
        dtg.DefaultCellStyle.BackColor = c
    End Sub

    Private Sub setError(ByVal enable As Boolean)
    End Sub

#End Region

    Private Sub dtg_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dtg.CellMouseClick
        ' Header clicks carry -1 as their row or column index and are ignored. A cell click with
        ' any mouse button selects the whole row, so the context menu then has a selection to act
        ' on.
        If Not (e.ColumnIndex = -1 Or e.RowIndex = -1) Then
            dtg.Rows(e.RowIndex).Selected = True
        End If
    End Sub

    Private Sub ctx_viewPN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_viewPN.Click
        ' Acts on the first selected row only; a row without a reference id opens nothing.
        If TypeOf dtg.SelectedRows(0).Cells(col_idref.Name).Value Is DBNull Then Exit Sub
        Dim pn As New FRM_PN
        ' The child form receives its IDPN before open() and Show() are called, in that order.
        pn.MdiParent = m_MDI
        pn.IDPN = CInt(dtg.SelectedRows(0).Cells(col_idref.Name).Value)
        pn.open()
        pn.Show()
    End Sub

    Private Sub FRM_BinNumberManagement_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The manager ties the outlet and store combos together; updateDefaultStore then selects
        ' the outlet's default store from the cache.
        m_comboManager = New CComboOutletStoreManager(CBX_OUTLET, CBX_STORE, False)
        m_selManager = New CDatagridviewSelectionManager(dtg)
        updateDefaultStore()
        setNormal()
    End Sub

    Private Sub CBX_STORE_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBX_STORE.SelectedValueChanged
        ' A store change does not reload; it only flags the grid as out of date.
        If m_chargement Then Exit Sub
        setObsolete()
    End Sub

    Private Sub updateDefaultStore()
        CBX_STORE.SelectedValue = CCacheSimple.GetInstance(TalvoVia.RSCache.TypeCacheSimple.CacheDepotsDefautOfOutlets, False).getDepotDefautId(CInt(CBX_OUTLET.SelectedValue))
    End Sub


    Private Sub chk_enableStoreFilter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_enableStoreFilter.CheckedChanged
        ' The outlet and store inputs are disabled while the box is checked, because loadDts then
        ' ignores the selected store.
        Label4.Enabled = Not chk_enableStoreFilter.Checked
        Label3.Enabled = Not chk_enableStoreFilter.Checked
        CBX_STORE.Enabled = Not chk_enableStoreFilter.Checked
        CBX_OUTLET.Enabled = Not chk_enableStoreFilter.Checked

        setObsolete()
    End Sub

    Private Sub ctx_del_bin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_del_bin.Click
        deleteBin()
    End Sub

    Private Sub ctx_del_association_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_del_association.Click
        deleteLine()
    End Sub

    Private Sub deleteLine()
        DebutAttente()
        Dim lst As New List(Of CDeleteLineData)
        ' A used row, or an unused row lacking a store or reference id, aborts the whole deletion
        ' before webStore is called, so nothing is deleted. The wait state is ended before the
        ' message box is shown. A DBNull used value counts as unused.
        For Each row As DataGridViewRow In dtg.SelectedRows
            If TypeOf row.Cells(col_used.Name).Value Is DBNull OrElse row.Cells(col_used.Name).Value = False Then

                If TypeOf row.Cells(col_idstore.Name).Value Is DBNull Or TypeOf row.Cells(col_idref.Name).Value Is DBNull Then
                    FinAttente(False)
                    MessageBox.Show(GetLocalStr("BinNumber_IDDepotNull"), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End If

                lst.Add(New CDeleteLineData(CInt(row.Cells(col_idstore.Name).Value), CInt(row.Cells(col_idref.Name).Value)))
            Else
                FinAttente(False)
                MessageBox.Show(GetLocalStr("BinNumberManagement_deleteUse"), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If
        Next
        webStore.deleteStockLine(lst)
        loadDts()
        FinAttente(False)
    End Sub

    Private Sub deleteBin()
        DebutAttente()

        Dim arr As New ArrayList

        ' Same rule as deleteLine: a DBNull or False used value counts as unused, and a single
        ' used row cancels the deletion of all selected bins.
        For Each row As DataGridViewRow In dtg.SelectedRows
            If TypeOf row.Cells(col_used.Name).Value Is DBNull OrElse row.Cells(col_used.Name).Value = False Then
                arr.Add(row.Cells(col_idbin.Name).Value)
            Else
                FinAttente(False)
                MessageBox.Show(GetLocalStr("BinNumberManagement_deleteUse"), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If
        Next

        webStore.deleteBinNumber(arr)
        loadDts()
        FinAttente(False)
    End Sub

    Private Sub ctx_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctx.Opening
        ' With no selection the menu does not open.
        If dtg.SelectedRows.Count = 0 Then
            e.Cancel = True
            Exit Sub
        End If
        Dim used As Boolean = False
        ' Both menu items are judged from the first selected row only, while the delete actions
        ' loop over every selected row.
        If Not TypeOf dtg.SelectedRows(0).Cells(col_used.Name).Value Is DBNull Then
            used = (dtg.SelectedRows(0).Cells(col_used.Name).Value <> 0)
        End If
        ctx_del_bin.Enabled = Not used

        Dim stockQty As Integer = 0
        Dim orderQty As Integer = 0
        Dim depotOk As Boolean = False
        If Not TypeOf dtg.SelectedRows(0).Cells(col_stockQty.Name).Value Is DBNull Then
            stockQty = CInt(dtg.SelectedRows(0).Cells(col_stockQty.Name).Value)
        End If
        If Not TypeOf dtg.SelectedRows(0).Cells(col_orderQty.Name).Value Is DBNull Then
            orderQty = CInt(dtg.SelectedRows(0).Cells(col_orderQty.Name).Value)
        End If
        If Not TypeOf dtg.SelectedRows(0).Cells(col_idstore.Name).Value Is DBNull Then
            depotOk = (dtg.SelectedRows(0).Cells(col_idstore.Name).Value <> 0)
        End If

        ' Example: stock 0, orders 0 and store id 5 enable removing the association; a stock of 2,
        ' a DBNull store or a store id of 0 disables it. DBNull quantities count as 0.
        ctx_del_association.Enabled = stockQty = 0 And orderQty = 0 And depotOk
    End Sub

    Private Sub chk_unused_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_unused.CheckedChanged
        ' Like a store change, toggling unused only flags the grid as out of date.
        If m_chargement Then Exit Sub
        setObsolete()
    End Sub
End Class
