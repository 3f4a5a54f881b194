Imports TalvoVia

Public Class frm_stockAnalysis
    Private m_gb As PeldeRex.CGridBinder
    Private m_outletManager As CComboOutletStoreManager
    ''' <summary>
    ''' Starts False and becomes True only when initDroitAvailable finds a DROITS row labelled
    ''' "Right_AvailableForSale" whose MODIFIER is true. ctx_Opening reads it to decide whether the
    ''' two availability menu items can be used.
    ''' </summary>
    Private m_allowAvailable As Boolean = False
    Private m_gs As CDatagridviewSelectionManager
    ''' <summary>
    ''' If Load did not get far enough to create m_gb, this handler skips the call instead of
    ''' failing.
    ''' </summary>
    Private Sub frm_stockAnalysis_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If m_gb IsNot Nothing Then
            m_gb.updateDescriptor()
        End If
    End Sub
    Private Sub frm_stockAnalysis_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The DataMember is set here, before any DataSource exists. BTN_EXECUTEREQUEST_Click later
        ' supplies a dts_stockAnalysis whose TBL_STOCKANALYSIS table matches that member. Rights
        ' are read in this handler, so the context menu is already gated before the user can open
        ' it.
        m_outletManager = New CComboOutletStoreManager(cbx_outlet, cbx_store, False)
        m_gb = New CGridBinderSPM(2098, grid)
        m_gb.Bind.DataMember = "TBL_STOCKANALYSIS"
        Bind_Cond.DataSource = DonneesStandard
        initDroitAvailable()
        m_gs = New CDatagridviewSelectionManager(grid)
        dtp_debut.Format = DateTimePickerFormat.Custom
        ' This custom format only changes how the pickers display dates. getDate always writes the
        ' dates into the filter in a fixed invariant format.
        dtp_debut.CustomFormat = DateCell.UserDefinedFormat
        dtp_fin.Format = DateTimePickerFormat.Custom
        dtp_fin.CustomFormat = DateCell.UserDefinedFormat
    End Sub
    Private Sub initDroitAvailable()
        Dim dr As DataRow
        ' Every rights row is scanned. If the label appears more than once, the last matching row
        ' decides the value.
        For i As Integer = 0 To SPM_Core.Module1.DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
            dr = SPM_Core.Module1.DroitsUtilisateur.Tables("DROITS").Rows(i)
            Select Case dr("LIBELLE")
                Case "Right_AvailableForSale"
                    m_allowAvailable = CBool(dr("MODIFIER"))
            End Select
        Next
        ctx_pictures.Enabled = (New CUserRights(eCategories.Category_PN, eRights.Right_Pictures)).R_View
        ctx_entry.Enabled = GetUserRights(eCategories.Category_Receipt).R_View
    End Sub
    ''' <summary>
    ''' The query text comes from getFilter. The result is read into a new typed dataset, which
    ''' replaces the grid's data source. The row count is then shown, and btn_obso is hidden because
    ''' the grid now matches the criteria. There is no Catch, so errors propagate, but Finally still
    ''' calls FinAttente.
    ''' </summary>
    Private Sub BTN_EXECUTEREQUEST_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_EXECUTEREQUEST.Click
        DebutAttente()
        Try



        'SPM_CORE
        Dim serializer As DRADEREX_DBTools.CDatasetBinarySerializer = SPM_Core.Module1.rs_Store.getStockAnalysis(getFilter())

        Dim dts As New dts_stockAnalysis()
        serializer.ReadDataIntoDataSet(dts)
        ' Back to the first row: Mono's grid moves to the old position in the new list, beyond its rows when it is shorter.
        m_gb.Bind.Position = 0
        m_gb.Bind.DataSource = dts
        nbline.Text = CStr(dts.TBL_STOCKANALYSIS.Rows.Count)
        btn_obso.Visible = False
        Finally
            FinAttente(False)
        End Try
    End Sub
    ''' <summary>
    ''' The store is always the first condition, so cbx_store must have a selected value, or
    ''' ToString throws. Text boxes add prefix matches with single quotes doubled: a PN of AB'C
    ''' gives " and pn like 'AB''C%'".
    ''' </summary>
    Private Function getFilter() As String
        Dim Filter As String = ""
        Filter = Filter & "iddepot = " & cbx_store.SelectedValue.ToString
        If tbx_PN.Text <> "" Then Filter = Filter & " and pn like '" & tbx_PN.Text.Replace("'", "''") & "%'"
        If tbx_sn.Text <> "" Then Filter = Filter & " and sn like '" & tbx_sn.Text.Replace("'", "''") & "%'"
        If tbx_bn.Text <> "" Then Filter = Filter & " and bn like '" & tbx_bn.Text.Replace("'", "''") & "%'"
        If tbx_in.Text <> "" Then Filter = Filter & " and internalnumber like '" & tbx_in.Text.Replace("'", "''") & "%'"

        If chk_cond.Checked Then Filter = Filter & " and idcond = " & cbx_cond.SelectedValue.ToString
        ' getDate and getStatus each return either an empty string or text that starts with "
        ' and", so the extra separating spaces do no harm.
        Filter = Filter & " " & getDate()
        Filter = Filter & " " & getStatus()

        Return Filter
    End Function
    ''' <summary>
    ''' When chk_status is checked, each checked item is quoted and followed by ", ", and the last
    ''' separator is then removed. For example, items A and B give " and status in ('A', 'B')". If
    ''' nothing is checked, no separator exists, so the method returns a list holding one empty
    ''' literal instead of an invalid "in ()".
    ''' </summary>
    Private Function getStatus() As String
        If chk_status.Checked = False Then Return ""
        Dim sql As String = " and status in ("
        For Each sIt As String In clb_status.CheckedItems
            sql = sql & "'" & sIt & "', "
        Next
        If sql.LastIndexOf(", ") <> -1 Then
            sql = sql.Remove(sql.LastIndexOf(", "), 2)
        Else
            sql = " and status in ('')"
            Return sql
        End If
        sql = sql & ")"
        Return sql
    End Function
    ''' <summary>
    ''' Both bounds are strict comparisons on daterece. A row dated exactly at the start or end
    ''' value is therefore excluded. When both pickers are checked, the two conditions are wrapped
    ''' in one parenthesised group.
    ''' </summary>
    Private Function getDate() As String
        Dim Filter As String = " and "
        If dtp_debut.Checked AndAlso dtp_fin.Checked Then
            Filter = Filter & "(daterece > '" & dtp_debut.Value.ToString("yyyy-MM-ddTHH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "' and daterece < '" & dtp_fin.Value.ToString("yyyy-MM-ddTHH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "' )"
            Return Filter
        End If
        If dtp_debut.Checked Then
            Filter = Filter & "daterece > '" & dtp_debut.Value.ToString("yyyy-MM-ddTHH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'"
            Return Filter
        End If
        If dtp_fin.Checked Then
            Filter = Filter & "daterece < '" & dtp_fin.Value.ToString("yyyy-MM-ddTHH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'"
            Return Filter
        End If
        ' If neither picker is checked, no date condition is added.
        Return ""
    End Function
    Private Sub BTN_EXPORTEXCEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_EXPORTEXCEL.Click
        WelreRex.CExcelWithSmartXLS.ExportGrid(grid, "Stock analysis")
    End Sub
    Private Sub chk_cond_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_cond.CheckedChanged
        cbx_cond.Enabled = chk_cond.Checked
        setUseless()
    End Sub
    Private Sub chk_status_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_status.CheckedChanged
        clb_status.Enabled = chk_status.Checked
        setUseless()
    End Sub
    Private Sub ctx_viewpn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_viewpn.Click
        DebutAttente()
        Try
            ' The current grid row's idref is passed to FRM_PN, and the form is shown only if
            ' open() returns True. Errors are reported in a message box, and FinAttente runs after
            ' the Try either way.
            Dim idPN As Integer = DirectCast(DirectCast(m_gb.Bind.Current, DataRowView).Row, dts_stockAnalysis.TBL_STOCKANALYSISRow).idref
            Dim frmPN As New FRM_PN
            frmPN.IDPN = idPN
            frmPN.MdiParent = m_MDI
            If frmPN.open() Then frmPN.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        FinAttente(False)
    End Sub
    Private Sub ctx_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctx.Opening
        ' Both items start unchecked and disabled. They become enabled only when the current row's
        ' status, compared in lower case, is "available" or "not for sale". They are disabled
        ' again if the user lacks the right. Any error, such as having no current row, is ignored
        ' and leaves them disabled.
        ctx_avail.Enabled = False
        ctx_notAvail.Enabled = False
        ctx_avail.Checked = False
        ctx_notAvail.Checked = False
        Try
            Dim status As String = DirectCast(DirectCast(m_gb.Bind.Current, DataRowView).Row, dts_stockAnalysis.TBL_STOCKANALYSISRow).STATUS
            If status.ToLower = "available" Then
                ctx_avail.Checked = True
                ctx_avail.Enabled = True
                ctx_notAvail.Enabled = True
            ElseIf status.ToLower = "not for sale" Then
                ctx_notAvail.Checked = True
                ctx_avail.Enabled = True
                ctx_notAvail.Enabled = True
            End If
            If m_allowAvailable = False Then
                ctx_avail.Enabled = False
                ctx_notAvail.Enabled = False
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub ctx_avail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctx_avail.Click
        setAvailable(True)
    End Sub
    Private Sub ctx_notAvail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctx_notAvail.Click
        setAvailable(False)
    End Sub
    Private Sub setAvailable(ByVal available As Boolean)
        DebutAttente()
        Try
            ' The server is updated first. The row's STATUS changes only if that call does not
            ' throw, so the grid never shows a state the server rejected. The two strings written
            ' here lower-case to the values ctx_Opening tests.
            Dim row As dts_stockAnalysis.TBL_STOCKANALYSISRow = DirectCast(DirectCast(m_gb.Bind.Current, DataRowView).Row, dts_stockAnalysis.TBL_STOCKANALYSISRow)
            Dim idlgne As Integer = row.idlgne
            SPM_Core.Module1.rs_Receipt.setAvailableForSale(idlgne, available)
            If available = True Then
                row.STATUS = "Available"
            Else
                row.STATUS = "Not for Sale"
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        FinAttente(False)
    End Sub
    ''' <summary>
    ''' Showing btn_obso marks the grid as out of date with respect to the criteria. The
    ''' criteria-change handlers below call this method, and running the query hides the button
    ''' again.
    ''' </summary>
    Private Sub setUseless()
        btn_obso.Visible = True
    End Sub
    Private Sub tbx_bn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbx_bn.TextChanged, tbx_sn.TextChanged, tbx_PN.TextChanged, tbx_in.TextChanged
        setUseless()
    End Sub
    Private Sub clb_status_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles clb_status.SelectedValueChanged
        setUseless()
    End Sub
    Private Sub dtp_debut_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtp_debut.ValueChanged, dtp_fin.ValueChanged
        setUseless()
    End Sub
    Private Sub cbx_store_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbx_store.SelectedIndexChanged
        setUseless()
    End Sub
    Private Sub cbx_cond_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbx_cond.SelectedIndexChanged
        setUseless()
    End Sub
    Private Sub btn_obso_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_obso.Click
        btn_obso.Visible = False
        ' The query handler does not use its arguments, so passing Nothing for them is enough to
        ' rerun it.
        BTN_EXECUTEREQUEST_Click(Nothing, Nothing)
    End Sub
    Private Sub ctx_pictures_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctx_pictures.Click
        Try
            ' Any error, including having no current row, is ignored and no form opens.
            Dim row As dts_stockAnalysis.TBL_STOCKANALYSISRow = DirectCast(DirectCast(m_gb.Bind.Current, DataRowView).Row, dts_stockAnalysis.TBL_STOCKANALYSISRow)
            Dim idLgne As Integer = row.idlgne
            Dim idRef As Integer = row.idref
            Dim frm_pics As New frm_PicturesManager(idLgne, idRef, True)
            frm_pics.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ctx_entry_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctx_entry.Click
        Dim row As dts_stockAnalysis.TBL_STOCKANALYSISRow
        Dim frmItem As frm_Item
        Dim idLine As Integer
        ' Only the row lookup is guarded, and a failure there exits silently. Errors while
        ' creating or showing frm_Item are not caught here.
        Try
            row = DirectCast(DirectCast(m_gb.Bind.Current, DataRowView).Row, dts_stockAnalysis.TBL_STOCKANALYSISRow)
        Catch ex As Exception
            Exit Sub
        End Try
        idLine = row.idlgne
        frmItem = New frm_Item(idLine)
        frmItem.MdiParent = m_MDI
        frmItem.Show()
    End Sub
End Class
