''' <summary>
''' Searches serial records through a web call and shows the matches in a grid, with context-menu
''' actions that open related forms for the selected row. Load must run first, because it creates
''' the grid binder that every other handler uses. The extract button turns the checked radio button
''' into a search mode and passes the serial text, the part text and the strict flag to
''' webPN.GetListeSerialNumber. It then binds the returned dataset and shows its row count. Each
''' context action reads the binder's current row. Closing the form calls updateDescriptor on the
''' binder.
''' </summary>
Public Class FRM_SerialNumberFinder

    Dim sel As CDatagridviewSelectionManager
    Private m_gb As CGridBinderSPM

    Private Sub FRM_SerialNumberFinder_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        m_gb.updateDescriptor()
    End Sub

    Private Sub FRM_SerialNumberFinder_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        m_gb = New CGridBinderSPM(2034, Me.GRID)
        sel = New CDatagridviewSelectionManager(Me.GRID)
        ' The item menu entry is visible only when the user has view rights in the receipt
        ' category.
        Me.ctx_item.Visible = GetUserRights(eCategories.Category_Receipt).R_View

    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles BTN_EXTRACT.Click

        DebutAttente()

        Dim mode As RSPN.eSerialNumberFinderMode

        If Me.RB_BN.Checked Then
            mode = RSPN.eSerialNumberFinderMode.BN
        ElseIf Me.RB_SN.Checked Then
            mode = RSPN.eSerialNumberFinderMode.SN
        ElseIf Me.rb_in.Checked Then
            mode = RSPN.eSerialNumberFinderMode.ARM
        Else
            ' This is reached only when none of the three radio buttons is checked, so no mode is
            ' sent.
            Throw New Exception

        End If

        Dim ds As DTS_SERIALNUMBERFINDER = webPN.GetListeSerialNumber(Me.TBX_SN.Text, Me.TBX_PN.Text, Me.chk_strick.Checked, mode)
        m_gb.setDataSource(ds)
        ' The integer row count is converted implicitly to text for the label.
        Me.nblines.Text = ds.TBL_VSERIALNUMBERFINDER.Rows.Count


        FinAttente()

    End Sub

    ''' <summary>
    ''' All three radio buttons share this handler, so the label always shows the current mode. The
    ''' Else branch covers rb_in, and also the case where no button is checked.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RB_SN.CheckedChanged, RB_BN.CheckedChanged, rb_in.CheckedChanged

        If Me.RB_SN.Checked Then
            Me.Label1.Text = "SN"
        ElseIf Me.RB_BN.Checked Then
            Me.Label1.Text = "BN"
        Else
            Me.Label1.Text = "IN"
        End If

    End Sub

    Private Sub ctx_openReceipt_Click(sender As System.Object, e As System.EventArgs) Handles ctx_openReceipt.Click
        DebutAttente()
        Try
            Dim frm As New FRM_RECEIPT
            ' If there is no current row, the cast throws and the empty Catch ignores it.
            Dim idRece As Integer = CType(CType(m_gb.Bind.Current, DataRowView).Row, DTS_SERIALNUMBERFINDER.TBL_VSERIALNUMBERFINDERRow).IDRECE
            FRM_RECEIPT.open(idRece)
        Catch ex As Exception

        End Try
        FinAttente()

    End Sub

    Private Sub ctx_viewpn_Click(sender As System.Object, e As System.EventArgs) Handles ctx_viewpn.Click
        DebutAttente()

        Try
            Dim frm As New FRM_PN

            Dim idref As Integer = CType(CType(m_gb.Bind.Current, DataRowView).Row, DTS_SERIALNUMBERFINDER.TBL_VSERIALNUMBERFINDERRow).IDREF
            frm.IDPN = idref

            frm.MdiParent = m_MDI
            ' The form is shown only when its open call returns True.
            If frm.open Then
                frm.Show()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        FinAttente()

    End Sub

    Private Sub ctx_item_Click(sender As System.Object, e As System.EventArgs) Handles ctx_item.Click
        Dim vnRow As DTS_SERIALNUMBERFINDER.TBL_VSERIALNUMBERFINDERRow
        Try
            ' If there is no current row or the cast fails, the handler returns without opening
            ' anything.
            vnRow = CType(CType(m_gb.Bind.Current, DataRowView).Row, DTS_SERIALNUMBERFINDER.TBL_VSERIALNUMBERFINDERRow)
        Catch ex As Exception
            Return
        End Try

        Dim frm As New frm_Item(vnRow.IDLGNE)
        frm.MdiParent = m_MDI
        frm.Show()
    End Sub
End Class
