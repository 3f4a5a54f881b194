' Looks up the vendors for the reference typed in tbx_pn and lets the user open the reference or
' vendor form for a result row. A refresh loads rows into a new dataset shown through bind, moves
' the current position to the first exact match, greys every matching row and shows the row count.
' Editing the text clears the loaded rows until the next refresh.
Imports TalvoVia

Public Class FRM_SearchVendorFromRef
    ''' <summary>
    ''' Replaced on each refresh and Nothing before the first one, which is why TextChanged checks
    ''' it.
    ''' </summary>
    Dim m_dts As DTS_SearchVendorFromPN
    Dim m_gridSel As CDatagridviewSelectionManager

    ' Mono's grid maps its columns to the fields only when its own DataSource is set: bind it again
    ' when the source of bind changes.
    Private Sub bind_DataSourceChanged(ByVal sender As Object, ByVal e As EventArgs) Handles bind.DataSourceChanged
        grid.DataSource = Nothing : grid.DataSource = bind
    End Sub

    Private Sub btn_refresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_refresh.Click
        DebutAttente()
        m_dts = New DTS_SearchVendorFromPN
        SPM_Core.rs_PN.getVendorFromPN(tbx_pn.Text).ReadDataIntoDataSet(m_dts)

        ' Assigning a new source raises bind.DataSourceChanged, which rebinds the grid before the
        ' loops below read its rows.
        bind.DataSource = m_dts

        lbl_count.Text = m_dts.GET_SEARCH_VENDOR_FROM_PN.Rows.Count.ToString & " " & GetLocalStr("XLINE")

        ' Stops at the first row whose pn equals the text, e.g. rows "A10", "A1" with text "A1"
        ' give position 1.
        For i As Integer = 0 To bind.Count - 1
            If DirectCast(DirectCast(bind(i), System.Data.DataRowView).Row, DTS_SearchVendorFromPN.GET_SEARCH_VENDOR_FROM_PNRow).pn = tbx_pn.Text Then
                bind.Position = i
                Exit For
            End If
        Next

        ' Unlike the loop above, this greys every matching row, not just the first.
        For Each row As DataGridViewRow In Me.grid.Rows
            If row.Cells(Me.PnDataGridViewTextBoxColumn.Index).Value = tbx_pn.Text Then
                row.DefaultCellStyle.BackColor = Color.LightGray
            End If
        Next

        FinAttente(False)
    End Sub

    Private Sub ctx_viewPN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_viewPN.Click
        Try
            DebutAttente()
            Dim fct As New FRM_PN

            fct.MdiParent = m_MDI
            ' With no selected row, SelectedRows(0) throws; the Catch ends the wait and shows the
            ' message.
            fct.IDPN = grid.SelectedRows(0).Cells(col_idref.Name).Value
            If fct.open Then fct.Show()
            FinAttente(False)

        Catch ex As Exception
            FinAttente(False)
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    Private Sub ctx_ViewVendor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_ViewVendor.Click
        Try
            DebutAttente()
            Dim fct As New FRM_VENDOR

            fct.MdiParent = m_MDI
            fct.IDTiers = grid.SelectedRows(0).Cells(col_idtiers.Name).Value
            If fct.open Then fct.Show()
            FinAttente(False)

        Catch ex As Exception
            FinAttente(False)
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub FRM_SearchVendorFromRef_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Me.tbx_pn.Focus()
    End Sub

    Private Sub FRM_SearchVendorFromRef_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        m_gridSel = New CDatagridviewSelectionManager(Me.grid)
        Me.lbl_count.Text = "0 " & GetLocalStr("XLINE")
    End Sub

    Private Sub tbx_pn_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbx_pn.TextChanged
        ' Clearing the table empties the grid through the binding.
        If (m_dts IsNot Nothing) Then m_dts.GET_SEARCH_VENDOR_FROM_PN.Clear()

    End Sub
End Class
