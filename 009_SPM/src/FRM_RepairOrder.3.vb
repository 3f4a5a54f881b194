Imports TalvoVia
Imports SPM_Core

Partial Public Class FRM_RepairOrder
    Inherits SPM.CDocMDI

    Private Sub chb_quotationSended_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chb_quotationSended.Click
        ' The attachment dialog opens only while no tear-down report is stored. Once one exists, a
        ' click just toggles the checkbox.
        If Not m_ro.CMD.IsTEARDOWNREPORTNull() Then Exit Sub
        Dim frm As New FRM_Attachment(GetLocalStr("RO_TearDownReport"))
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            If frm.Modified Then
                m_ro.CMD.TEARDOWNREPORT = frm.Link
                btn_teardown.Enabled = True
            Else
                ' The dialog was confirmed without attaching anything, so the quotation is not
                ' treated as sent.
                chb_quotationSended.Checked = False
            End If
        Else
            chb_quotationSended.Checked = False
            ' On cancel, the "quotation sent to customer" status is cleared as well as the
            ' checkbox.
            setStatut(Statut.RO.DevisEditeAuClient, False)
        End If

        ' This runs on every path, including when a report was attached.
        Me.initRefShopField()
    End Sub

    Private Sub IDDEVISEAComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles IDDEVISEAComboBox.SelectedIndexChanged

        ' Skipped while the document loads, so binding the combo does not write into the line.
        If Doc.ChargementEnCours Then Exit Sub

        m_ro.Line.IDDEVISE = CInt(Me.IDDEVISEAComboBox.SelectedValue)
        ' The price boxes stay read-only while the line has no currency.
        enableOrNotPrixUnitA()

        If Not m_ro.Line.IsIDDEVISENull Then
            Dim buf As String = tbx_laborPrice.Text
            Dim valuee As Decimal = 0
            ' Both prices must parse as decimals before any conversion is attempted.
            If Not Decimal.TryParse(buf, valuee) Then Return

            buf = tbx_sparesPrice.Text
            valuee = 0
            If Not Decimal.TryParse(buf, valuee) Then Return

            m_deviseConverter.ConversionDevise(CDec(tbx_laborPrice.Text), m_ro.Line.IDDEVISE, CInt(Me.IDDEVISEAComboBox.SelectedValue), Me.dtp_exchangeRateDate.Value, True)
            m_deviseConverter.ConversionDevise(CDec(tbx_sparesPrice.Text), m_ro.Line.IDDEVISE, CInt(Me.IDDEVISEAComboBox.SelectedValue), Me.dtp_exchangeRateDate.Value, True)
        End If

    End Sub

    Private Sub prixLaborOrSparesChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbx_sparesPrice.TextChanged, tbx_laborPrice.TextChanged
        If Doc.ChargementEnCours Then Exit Sub

        Dim buf As String = tbx_laborPrice.Text
        Dim value As Decimal = 0
        If Not Decimal.TryParse(buf, value) Then Return

        buf = tbx_sparesPrice.Text
        value = 0
        If Not Decimal.TryParse(buf, value) Then Return


        ' The unit price is labor plus spares, e.g. 120.50 + 79.50 = 200.00. If either box does
        ' not parse, the unit price keeps its previous value.
        Me.PRIXUNITATextBox.Text = CStr(Decimal.Add(Decimal.Parse(tbx_laborPrice.Text), Decimal.Parse(tbx_sparesPrice.Text)))
    End Sub

    Private Sub enableOrNotPrixUnitA()
        ' With no line there is no currency to test, so the read-only state is left as it is.
        If m_ro.Ligne Is Nothing Then Exit Sub
        Dim isNull As Boolean = m_ro.Line.IsIDDEVISENull
        tbx_laborPrice.ReadOnly = isNull
        tbx_sparesPrice.ReadOnly = isNull
    End Sub

    Private Sub chk_DSToCustomer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_DSToCustomer.CheckedChanged
        If Doc.ChargementEnCours Then Exit Sub
        m_ro.CMD.DSToCustomer = chk_DSToCustomer.Checked
        updateDeliveryAddress()
        ' This marks the delivery-to-customer choice as changed by the user rather than by
        ' loading.
        m_DSToCustomerChanged = True
    End Sub
#Region "grille facture"
    Private Sub ctx_Invoice_open_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctx_Invoice_open.Click
        Try
            ' The invoice id comes from the row of the first selected cell. Any failure, such as
            ' no selection, is swallowed and nothing opens.
            Dim id As Integer = CInt(grid_invoices.Rows(grid_invoices.SelectedCells(0).RowIndex).Cells("idFacture").Value)
            Dim frm As New FRM_VendorInvoice
            frm.IDFacture = id
            frm.MdiParent = m_MDI
            If frm.open Then
                frm.Show()
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub grid_invoices_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grid_invoices.CellMouseDoubleClick
        ctx_Invoice_open_Click(Nothing, Nothing)
    End Sub
#End Region

    Public Overrides ReadOnly Property CanBePrint() As Object
        Get
            Return True
        End Get
    End Property

    Public Overrides Sub PrintDocument()
        ' Printing needs the save prompt accepted and at least one line.
        If showSaveMessage() = False Then Return

        If m_ro.Ligne Is Nothing Then
            MessageBox.Show(GetLocalStr("Repair_MustHaveLineBeforePrint"), GetLocalStr("Title_RepairOrder"), MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Return
        End If


        If Not UsR_Transitaire1.isLoaded Then m_ro.Transitaire = UsR_Transitaire1.getTransitaire()

        CPrinter.PrintWithTraces(New CRepairOrderPrinter(m_ro, m_ro))

    End Sub

    Protected Overrides Function verifRefClient() As Boolean
        ' An empty or null shop reference cannot collide, so it needs no check.
        If m_ro.CMD.IsREFREPAIRSHOPNull() Then
            Return True
        End If
        If m_ro.CMD.REFREPAIRSHOP = "" Then
            Return True
        End If

        Dim req As ArrayList = rs_RepairReq.verifRefClient(m_ro.CMD.REFREPAIRSHOP, m_ro.IDDocument)

        ' A null result means no other order uses this reference.
        If req Is Nothing Then Return True

        Dim strreq As String
        Dim i As String
        For Each i In req
            strreq &= i & ", "
        Next
        ' This drops the trailing ", " after the last entry, e.g. "R1, R2, " becomes "R1, R2".
        strreq = strreq.Remove(strreq.LastIndexOf(","), 2)
        Dim msg As String = GetLocalStr("Message_Prevent_multiple_order").Replace("$refclient$", m_ro.CMD.REFREPAIRSHOP).Replace("$REQ$", strreq)
        ' OK lets the save go on despite the duplicate, and Cancel blocks it.
        If MessageBox.Show(msg, GetLocalStr("Title_Warning"), MessageBoxButtons.OKCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.OK Then
            Return True
        Else
            Return False
        End If

    End Function

    Private Sub cbx_repairType_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbx_repairType.SelectedValueChanged
        If Doc.ChargementEnCours Then Exit Sub
        ' The prompt is shown only when a linked customer repair or exchange order exists.
        If m_ro.CMD.IsIDREP_CMDCLIENTNull() AndAlso m_ro.CMD.IsIDEXC_CMDCLIENTNull() Then Exit Sub

        If MessageBox.Show(GetLocalStr("UpdateRepairTypeInRRQ"), getTitleHeader(), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            m_ro.updateRepairTypeInLinkedDoc()
        End If

    End Sub

    Private Sub ctx_generateInvoice_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctx_generateInvoice.Click
        Dim idexp As Integer = CType(CType(m_gb_rfdn.Bind.Current, DataRowView).Row, DTS_rep_rfdn_cmdclient_plus_four.TBL_AUTRESPECRow).IDEXP
        FRM_Liste.GenerateInvoice(idexp)
    End Sub

    Private Sub ctx_rfdn_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctx_rfdn.Opening
        ' Invoice generation is disabled for rows whose "rf" flag is set.
        Dim rf As Boolean = CBool(grid_rfdn.Rows(grid_rfdn.SelectedCells(0).RowIndex).Cells("rf").Value)
        If rf Then
            ctx_generateInvoice.Enabled = False
            Exit Sub
        End If

        ctx_generateInvoice.Enabled = True
    End Sub

End Class
