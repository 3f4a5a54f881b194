' Edits a compensation rate and mode for each row of a grid, filtered by the selected store. Load
' builds the columns, binds the dataset from rs_Site.getCompensationRate through a BindingSource,
' and enables OK only for users with modify rights. OK copies every row into a new table with
' renamed columns and rates divided by 100, then passes it to saveCompensations. The dialog closes
' with OK only if the save succeeds.
Imports SPM_Core
Imports TalvoVia

Public Class frm_CompensationRateManager

    ''' <summary>
    ''' The grid binds to this source rather than the dataset, so the store filter changes only the
    ''' view. btn_ok reads the DataSource back as the whole DataSet.
    ''' </summary>
    Private m_bind As New BindingSource
    Private m_cbx As CComboOutletStoreManager

    Private Sub frm_CompensationRateManager_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Selecting a store in cbx_store raises SelectedValueChanged, which applies the depot
        ' filter further down.
        m_cbx = New CComboOutletStoreManager(cbx_outlet, cbx_store, False)
        ' Columns must exist with AutoGenerateColumns off before loadData sets the DataSource.
        ' Otherwise the grid would add its own column for every dataset field.
        initCols()
        loadData()
        btn_ok.Enabled = GetUserRights(eRights.Right_CompensationRateManager).R_Modify
    End Sub

    Private Sub loadData()
        DebutAttente()
        Dim o_ds As DataSet = rs_Site.getCompensationRate
        ' Points the binding at the first table by name, so the grid shows that table's rows and
        ' not the dataset's table list.
        m_bind.DataMember = o_ds.Tables(0).TableName
        m_bind.DataSource = o_ds
        grid.DataSource = m_bind
        FinAttente(False)
    End Sub

    Private Sub initCols()

        ' The two hidden key columns keep IDTIERS and IDTIERS_DEPOT on each row so the save and
        ' the filter can use them.
        grid.AutoGenerateColumns = False
        Dim o_col As DataGridViewTextBoxColumn
        Dim o_col_FourID As DataGridViewTextBoxColumn
        Dim o_col_depotid As DataGridViewTextBoxColumn
        Dim o_col_mode As DataGridViewComboBoxColumn

        o_col_FourID = New DataGridViewTextBoxColumn
        With o_col_FourID
            .Visible = False
            .Name = "IDTIERS"
            .DataPropertyName = "IDTIERS"
        End With

        o_col_depotid = New DataGridViewTextBoxColumn
        With o_col_depotid
            .Visible = False
            .Name = "IDTIERS_DEPOT"
            .DataPropertyName = "IDTIERS_DEPOT"
        End With

        o_col = New DataGridViewTextBoxColumn
        With o_col
            .MinimumWidth = 120
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .ReadOnly = True
            .HeaderText = GetLocalStr("Header_Name")
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Name = "NOM"
            .DataPropertyName = "NOM"
        End With

        Dim o_col_taux As New DataGridViewTextBoxColumn
        With o_col_taux
            .Width = 80
            ' Rates are decimals shown with two places, so 12.5 displays as 12.50.
            .ValueType = GetType(Decimal)
            .DefaultCellStyle.Format = "N2"
            .HeaderText = GetLocalStr("Header_Taux")
            .Name = "TAUX"
            .DataPropertyName = "TAUX"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With


        o_col_mode = New DataGridViewComboBoxColumn
        With o_col_mode
            .Width = 120
            .Name = "MODE"
            .HeaderText = GetLocalStr("Header_Mode")
            .ValueMember = "ID"
            .DisplayMember = "MODE"
            ' The cell stores the mode ID in IDMODECOMPENSATION and shows the localized label from
            ' getMode's MODE column.
            .DataPropertyName = "IDMODECOMPENSATION"
            .DataSource = getMode.Tables(0)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With


        grid.Columns.Add(o_col_FourID)
        grid.Columns.Add(o_col_depotid)
        grid.Columns.Add(o_col)
        grid.Columns.Add(o_col_taux)
        grid.Columns.Add(o_col_mode)
    End Sub

    ''' <summary>
    ''' Builds an in-memory lookup table with three rows, one per compensation mode. Each row pairs
    ''' the mode's ID value with its localized header text.
    ''' </summary>
    Private Function getMode() As DataSet
        Dim o_ds As New DataSet
        Dim o_dt As New DataTable
        Dim o_colID As DataColumn
        Dim o_colLib As DataColumn

        Dim ro_mode As DataRow

        o_colID = New DataColumn("ID", GetType(Integer))
        o_colLib = New DataColumn("MODE", GetType(String))
        o_dt.Columns.Add(o_colID)
        o_dt.Columns.Add(o_colLib)

        ro_mode = o_dt.NewRow()
        ro_mode.Item("ID") = CModeCompensation.OnSale.Value
        ro_mode.Item("MODE") = GetLocalStr(CModeCompensation.OnSale.HeaderResx)
        o_dt.Rows.Add(ro_mode)

        ro_mode = o_dt.NewRow()
        ro_mode.Item("ID") = CModeCompensation.OnGrossRevenue.Value
        ro_mode.Item("MODE") = GetLocalStr(CModeCompensation.OnGrossRevenue.HeaderResx)
        o_dt.Rows.Add(ro_mode)

        ro_mode = o_dt.NewRow()
        ro_mode.Item("ID") = CModeCompensation.OnNetRevenue.Value
        ro_mode.Item("MODE") = GetLocalStr(CModeCompensation.OnNetRevenue.HeaderResx)
        o_dt.Rows.Add(ro_mode)

        o_ds.Tables.Add(o_dt)

        Return o_ds
    End Function

    Private Sub btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btn_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ok.Click

        DebutAttente()
        Dim o_dv As DataSet = CType(m_bind.DataSource, DataSet)
        Dim o_ds As New DataSet
        Dim o_dt As New DataTable
        Dim o_colFourID As DataColumn
        Dim o_colDepotID As DataColumn
        Dim o_colTaux As DataColumn
        Dim o_colMode As DataColumn

        o_colFourID = New DataColumn("IDTIERS_DISTRIBUTOR", GetType(Integer))
        o_colDepotID = New DataColumn("IDTIERS_DEPOT", GetType(Integer))
        o_colTaux = New DataColumn("TAUX", GetType(Decimal))
        o_colMode = New DataColumn("IDMODECOMPENSATION", GetType(Integer))

        o_dt.Columns.Add(o_colFourID)
        o_dt.Columns.Add(o_colDepotID)
        o_dt.Columns.Add(o_colTaux)
        o_dt.Columns.Add(o_colMode)
        o_ds.Tables.Add(o_dt)

        ' Loops over the table's rows, not the filtered view, so rows for every depot are sent,
        ' not only the shown store.
        For Each r_oldrow As DataRow In o_dv.Tables.Item(0).Rows
            Dim ro_newrow As DataRow = o_dt.NewRow()

            ' The source IDTIERS column is saved as IDTIERS_DISTRIBUTOR.
            ro_newrow.Item("IDTIERS_DISTRIBUTOR") = r_oldrow.Item("IDTIERS")
            ro_newrow.Item("IDTIERS_DEPOT") = r_oldrow.Item("IDTIERS_DEPOT")
            ' An empty rate is saved as 0. Otherwise the grid's percent is stored as a fraction,
            ' so 12.5 becomes 0.125.
            If TypeOf (r_oldrow.Item("TAUX")) Is DBNull Then
                ro_newrow.Item("TAUX") = 0
            Else
                ro_newrow.Item("TAUX") = r_oldrow.Item("TAUX") / 100
            End If

            ro_newrow.Item("IDMODECOMPENSATION") = r_oldrow.Item("IDMODECOMPENSATION")

            o_dt.Rows.Add(ro_newrow)
        Next


        ' On failure the message is shown and Return leaves the dialog open without a
        ' DialogResult. Finally ends the wait state in both cases.
        Try
            rs_Site.saveCompensations(o_ds)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return
        Finally
            FinAttente(False)
        End Try

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cbx_store_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbx_store.SelectedValueChanged
        ' The filter is built by string concatenation, so a store value of 42 gives "IDTIERS_DEPOT
        ' = 42".
        m_bind.Filter = "IDTIERS_DEPOT = " & cbx_store.SelectedValue
    End Sub

    ''' <summary>
    ''' Handling the event with an empty body stops the grid from showing its default error dialog
    ''' for bad cell input, such as non-numeric text in TAUX.
    ''' </summary>
    Private Sub grid_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grid.DataError

    End Sub
End Class
