' Handles the control events of the repair order form, writing each change the user makes into the
' order held in m_ro (its header CMD and its line Line) and into the price calculator m_calcul.
' Most handlers return at once while Doc.ChargementEnCours is set, and initStatut sets that flag
' itself so that ticking the status boxes in code does not loop back into updateStatut and
' setStatut. Price edits form a chain: a currency change converts the labor and spares boxes, a
' change in those boxes is summed into the unit price box, and that box feeds the calculator,
' whose changes refresh the bound totals. Linked receipts, deliveries and invoices are read into
' grids when their tabs are opened. Other buttons open linked forms or dialogs and copy the result
' back on OK or Yes.
Imports TalvoVia
Imports SPM_Core

Partial Public Class FRM_RepairOrder
    Inherits SPM.CDocMDI

    ''' <summary>
    ''' Runs only while no tear-down report is stored. A changed link is kept and enables the report
    ''' button. An unchanged link or a cancelled dialog unticks the box again, which raises
    ''' CheckedChanged, so updateStatut takes the quotation step back.
    ''' </summary>
    Private Sub chb_quotationSended_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chb_quotationSended.Click
        If Not m_ro.CMD.IsTEARDOWNREPORTNull() Then Exit Sub
        Dim frm As New FRM_Attachment(GetLocalStr("RO_TearDownReport"))
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            If frm.Modified Then
                m_ro.CMD.TEARDOWNREPORT = frm.Link
                btn_teardown.Enabled = True
            Else
                chb_quotationSended.Checked = False
            End If
        Else
            chb_quotationSended.Checked = False
            setStatut(Statut.RO.DevisEditeAuClient, False)
        End If

        ' Reached on every path past the first guard, so the shop reference field is set up again
        ' whether or not a report was kept.
        Me.initRefShopField()
    End Sub

    ''' <summary>
    ''' Changing the line currency converts the labor and spares prices from the old currency to the
    ''' new one at the date in the exchange rate picker. When the line had no currency before, the
    ''' prices are left as typed.
    ''' </summary>
    Private Sub IDDEVISEAComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles IDDEVISEAComboBox.SelectedIndexChanged

        If Doc.ChargementEnCours Then Exit Sub

        Dim hadDevise As Boolean = Not m_ro.Line.IsIDDEVISENull
        Dim oldDevise As Integer = 0
        If hadDevise Then oldDevise = m_ro.Line.IDDEVISE
        ' The new currency is stored before the conversion, which reads it back from the line as
        ' the target. It is also stored before enableOrNotPrixUnitA, which unlocks the price boxes
        ' once the line has a currency.
        m_ro.Line.IDDEVISE = CInt(Me.IDDEVISEAComboBox.SelectedValue)
        enableOrNotPrixUnitA()

        If hadDevise Then
            Dim buf As String = tbx_laborPrice.Text
            Dim valuee As Decimal = 0
            ' Both boxes must hold numbers or nothing is converted; this keeps CDec below from
            ' failing on text such as an empty box.
            If Not Decimal.TryParse(buf, valuee) Then Return

            buf = tbx_sparesPrice.Text
            valuee = 0
            If Not Decimal.TryParse(buf, valuee) Then Return

            Dim labor As Decimal = CDec(m_deviseConverter.ConversionDevise(CDec(tbx_laborPrice.Text), oldDevise, m_ro.Line.IDDEVISE, Me.dtp_exchangeRateDate.Value, True))
            Dim spares As Decimal = CDec(m_deviseConverter.ConversionDevise(CDec(tbx_sparesPrice.Text), oldDevise, m_ro.Line.IDDEVISE, Me.dtp_exchangeRateDate.Value, True))
            ' Setting the boxes raises prixLaborOrSparesChanged, so the unit price is summed again
            ' in the new currency.
            tbx_laborPrice.Text = CStr(labor)
            tbx_sparesPrice.Text = CStr(spares)
        End If

    End Sub

    ''' <summary>
    ''' The unit price is the sum of labor and spares; for example, 120.50 and 30 give 150.50. If
    ''' either box is not a number, the unit price is left unchanged. Setting PRIXUNITATextBox then
    ''' feeds the calculator through PRIXUNITATextBox_TextChanged.
    ''' </summary>
    Private Sub prixLaborOrSparesChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbx_sparesPrice.TextChanged, tbx_laborPrice.TextChanged
        If Doc.ChargementEnCours Then Exit Sub

        Dim buf As String = tbx_laborPrice.Text
        Dim value As Decimal = 0
        If Not Decimal.TryParse(buf, value) Then Return

        buf = tbx_sparesPrice.Text
        value = 0
        If Not Decimal.TryParse(buf, value) Then Return


        Me.PRIXUNITATextBox.Text = CStr(Decimal.Add(Decimal.Parse(tbx_laborPrice.Text), Decimal.Parse(tbx_sparesPrice.Text)))
    End Sub

    ''' <summary>
    ''' The labor and spares boxes stay read-only until the line has a currency, so prices can only
    ''' be typed once one is chosen.
    ''' </summary>
    Private Sub enableOrNotPrixUnitA()
        ' With no line there is nothing to test, and the boxes keep their current state.
        If m_ro.Ligne Is Nothing Then Exit Sub
        Dim isNull As Boolean = m_ro.Line.IsIDDEVISENull
        tbx_laborPrice.ReadOnly = isNull
        tbx_sparesPrice.ReadOnly = isNull
    End Sub

    Private Sub chk_DSToCustomer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_DSToCustomer.CheckedChanged
        If Doc.ChargementEnCours Then Exit Sub
        m_ro.CMD.DSToCustomer = chk_DSToCustomer.Checked
        ' The delivery address follows the new choice at once, before the change is flagged.
        updateDeliveryAddress()
        m_DSToCustomerChanged = True
    End Sub
#Region "grille facture"
    ''' <summary>
    ''' Opens the invoice of the first selected cell's row in its own MDI child, shown only if open
    ''' succeeds. Any exception, for example when no cell is selected, ends the handler without a
    ''' message.
    ''' </summary>
    Private Sub ctx_Invoice_open_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctx_Invoice_open.Click
        Try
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
        ' The opener does not use its arguments, so Nothing is passed.
        ctx_Invoice_open_Click(Nothing, Nothing)
    End Sub
#End Region

    ''' <summary>
    ''' Printing is always offered; PrintDocument makes its checks when it runs.
    ''' </summary>
    Public Overrides ReadOnly Property CanBePrint() As Object
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Printing needs the order saved (a False from showSaveMessage stops it) and a line to print.
    ''' </summary>
    Public Overrides Sub PrintDocument()
        If showSaveMessage() = False Then Return

        If m_ro.Ligne Is Nothing Then
            MessageBox.Show(GetLocalStr("Repair_MustHaveLineBeforePrint"), GetLocalStr("Title_RepairOrder"), MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Return
        End If


        ' The forwarding agent is read from its control into the order before printing, so the
        ' printout uses the agent shown on the form.
        m_ro.Transitaire = UsR_Transitaire1.getTransitaire()

        CPrinter.PrintWithTraces(New CRepairOrderPrinter(m_ro, m_ro))

    End Sub

    ''' <summary>
    ''' Warns when the repair shop reference already appears on other requests; returning True lets
    ''' the caller go on. A null or empty reference skips the check.
    ''' </summary>
    Protected Overrides Function verifRefClient() As Boolean
        If m_ro.CMD.IsREFREPAIRSHOPNull() Then
            Return True
        End If
        If m_ro.CMD.REFREPAIRSHOP = "" Then
            Return True
        End If

        Dim req As ArrayList = rs_RepairReq.verifRefClient(m_ro.CMD.REFREPAIRSHOP, m_ro.IDDocument)

        ' Nothing from rs_RepairReq.verifRefClient means there is no match to report.
        If req Is Nothing Then Return True

        Dim strreq As String
        Dim i As String
        ' The references are joined, and then the last comma and space are removed: R1 and R2 give
        ' "R1, R2, ", then "R1, R2".
        For Each i In req
            strreq &= i & ", "
        Next
        strreq = strreq.Remove(strreq.LastIndexOf(","), 2)
        ' The placeholders $refclient$ and $REQ$ in the localized text take the reference and the
        ' joined list.
        Dim msg As String = GetLocalStr("Message_Prevent_multiple_order").Replace("$refclient$", m_ro.CMD.REFREPAIRSHOP).Replace("$REQ$", strreq)
        ' OK goes on despite the duplicate reference; Cancel returns False.
        If MessageBox.Show(msg, GetLocalStr("Title_Warning"), MessageBoxButtons.OKCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.OK Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Only when the order is linked to a customer repair or exchange order is the user asked
    ''' whether the new repair type is copied to it.
    ''' </summary>
    Private Sub cbx_repairType_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbx_repairType.SelectedValueChanged
        If Doc.ChargementEnCours Then Exit Sub
        If m_ro.CMD.IsIDREP_CMDCLIENTNull() AndAlso m_ro.CMD.IsIDEXC_CMDCLIENTNull() Then Exit Sub

        If MessageBox.Show(GetLocalStr("UpdateRepairTypeInRRQ"), getTitleHeader(), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            m_ro.updateRepairTypeInLinkedDoc()
        End If

    End Sub

    Private Sub ctx_generateInvoice_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctx_generateInvoice.Click
        ' Reads IDEXP from the history row that is current in the binder. ctx_rfdn_Opening enables
        ' this item only for a selected row that is not a receipt.
        Dim idexp As Integer = CType(CType(m_gb_rfdn.Bind.Current, DataRowView).Row, DTS_rep_rfdn_cmdclient_plus_four.TBL_AUTRESPECRow).IDEXP
        FRM_Liste.GenerateInvoice(idexp)
    End Sub

    Private Sub ctx_rfdn_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctx_rfdn.Opening
        If grid_rfdn.SelectedCells.Count = 0 Then
            ctx_generateInvoice.Enabled = False
            Exit Sub
        End If
        ' The rf cell marks a receipt, for which no invoice is generated from this menu.
        Dim rf As Boolean = CBool(grid_rfdn.Rows(grid_rfdn.SelectedCells(0).RowIndex).Cells("rf").Value)
        If rf Then
            ctx_generateInvoice.Enabled = False
            Exit Sub
        End If

        ctx_generateInvoice.Enabled = True
    End Sub


#Region "Statut"
    ''' <summary>
    ''' Each box of the status frame sets or clears its own step of the order: waiting for
    ''' validation, validated, quotation edited for the customer, and the customer's choice
    ''' (repair, return or scrap, in the order of cbx_CustomerChoice).
    ''' </summary>
    Private Sub updateStatut(ByVal sender As Object, ByVal e As System.EventArgs) Handles CHB_WAITINGVALIDATION.CheckedChanged, CHB_VALIDATED.CheckedChanged, chb_quotationSended.CheckedChanged, chb_CustomerChoice.CheckedChanged, cbx_CustomerChoice.SelectedValueChanged
        ' Each box maps to one step. The customer-choice box and its combo share the last branch,
        ' so changing either one applies the step for the combo's current index with the box's
        ' state.
        If Doc.ChargementEnCours Then Exit Sub
        If sender Is CHB_WAITINGVALIDATION Then
            setStatut(Statut.RO.EnAttenteDeValidation, CHB_WAITINGVALIDATION.Checked)
        ElseIf sender Is CHB_VALIDATED Then
            setStatut(Statut.RO.Validée, CHB_VALIDATED.Checked)
        ElseIf sender Is chb_quotationSended Then
            setStatut(Statut.RO.EnAttenteDeChoixClient, chb_quotationSended.Checked)
        Else
            ' With no choice selected (index -1), no step is set.
            Select Case cbx_CustomerChoice.SelectedIndex
                Case 0
                    setStatut(Statut.RO.EnAttenteDeReparation, chb_CustomerChoice.Checked)
                Case 1
                    setStatut(Statut.RO.EnAttenteDeRetour, chb_CustomerChoice.Checked)
                Case 2
                    setStatut(Statut.RO.EnAttenteDeDestruction, chb_CustomerChoice.Checked)
            End Select
        End If
    End Sub
#End Region

#Region "Cartouche"
    Private Sub BTN_NUMBER_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_NUMBER.Click
        ' The format dialog opens as an MDI child for the chosen site. Its number is taken in
        ' FRM_SELECTFORMAT_Closing, which is wired before the dialog opens.
        Dim frm As New FRM_SelectFormat(FRM_SelectFormat.TypeDeDoc.Order, FRM_SelectFormat.SousTypeDeDoc.RO, CBX_SITE.SelectedValue)
        frm.MdiParent = Me.MdiParent
        frm.FenetreParent = Me
        AddHandler frm.Closing, AddressOf FRM_SELECTFORMAT_Closing
        frm.Open()
    End Sub

    ''' <summary>
    ''' getNumber gives the number id (0), the number (1) and the format id (2), kept on Yes only.
    ''' </summary>
    Private Sub FRM_SELECTFORMAT_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim frm As FRM_SelectFormat = DirectCast(sender, FRM_SelectFormat)
        If frm.DialogResult = Windows.Forms.DialogResult.Yes Then
            m_ro.CMD.IDNUMDOC = frm.getNumber(0)
            m_ro.CMD.NUMDOC = frm.getNumber(1)
            m_ro.CMD.IDFORMAT = frm.getNumber(2)
            ' The number box shows the new number at once.
            TBX_NUMBER.Text = m_ro.CMD.NUMDOC
        End If
    End Sub

    ''' <summary>
    ''' A new site in creation releases the number reserved on the old one and takes a new number.
    ''' </summary>
    Private Sub CBX_SITE_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBX_SITE.SelectedValueChanged
        ' The site is committed to its bound row before the guards, so it is kept even while
        ' loading or outside creation.
        Bind_Site.EndEdit()
        If Doc.ChargementEnCours OrElse ModeOuverture <> SPM_Core.Module1.ModeOuverture.Creation Then Exit Sub
        ' A previous number is released only if a format was used to take it.
        If Not m_ro.CMD.IsIDFORMATNull Then
            webDocType.tryToAnnuleResa(m_ro.CMD.IDFORMAT, TBX_NUMBER.Text, 0)
        End If
        initDocNumber()
    End Sub

    Private Sub RTB_Comment_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles RTB_Comment.Validated
        If Doc.ChargementEnCours Then Exit Sub
        ' The comment is copied to the order once the box is validated on leaving it, not on each
        ' keystroke.
        m_ro.CMD.COMMENTAIRE = RTB_Comment.Text
    End Sub

    ''' <summary>
    ''' Each address, contact and forwarding agent tab is filled when shown: from the repair shop
    ''' while the order is created, from the order once it is saved.
    ''' </summary>
    Private Sub Tab_GeneralInfos_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Tab_GeneralInfos.SelectedIndexChanged
        If Doc.ChargementEnCours OrElse m_ro Is Nothing Then Exit Sub
        Dim creation As Boolean = (ModeOuverture = SPM_Core.Module1.ModeOuverture.Creation)
        ' A null repair shop reads as 0. In creation, the tabs filled from the shop stay as they
        ' are until a shop is chosen.
        Dim idTiers As Integer = If(IsDBNull(m_ro.CMD("IDTIERS_REPAIRSHOP")), 0, CInt(m_ro.CMD("IDTIERS_REPAIRSHOP")))

        If Tab_GeneralInfos.SelectedTab Is tab_InvoiceAddress Then
            If Not creation Then
                UsR_InvoiceAddress1.setByCommande(m_ro.IDDocument, idTiers)
            ElseIf idTiers <> 0 Then
                UsR_InvoiceAddress1.setByTiers(idTiers)
            End If
        ElseIf Tab_GeneralInfos.SelectedTab Is Tab_DeliveryAddress Then
            If Not creation Then
                UsR_DeliveryAddress1.setByCommande(m_ro.IDDocument, idTiers)
            ElseIf idTiers <> 0 Then
                UsR_DeliveryAddress1.setByTiers(idTiers)
            End If
        ElseIf Tab_GeneralInfos.SelectedTab Is Tab_RepairAddress Then
            If Not creation Then
                UsR_RepairAddress1.setByCommande(m_ro.IDDocument, 0)
            ElseIf m_ro.Ligne IsNot Nothing Then
                updateRepairAddress()
            End If
        ElseIf Tab_GeneralInfos.SelectedTab Is Tab_Contact Then
            If Not creation Then
                UsR_Contact1.setByDocument(m_ro)
            ElseIf idTiers <> 0 Then
                UsR_Contact1.setByTiers(idTiers)
            End If
        ElseIf Tab_GeneralInfos.SelectedTab Is Tab_Transitaire Then
            If Not creation Then
                UsR_Transitaire1.SetByCommande(m_ro.IDDocument, idTiers)
            ElseIf idTiers <> 0 Then
                UsR_Transitaire1.SetByTiers(idTiers)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The history and invoice grids are loaded each time their tab is selected.
    ''' </summary>
    Private Sub tab_cartoucheBas_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles tab_cartoucheBas.SelectedIndexChanged
        ' Neither loader is forced here: the history is read only when its binder is first made,
        ' and the invoices only while their binder does not exist.
        If tab_cartoucheBas.SelectedTab Is tab_history Then
            tab_cartoucheBas.Invalidate()
            loadRFDNTab()
        ElseIf tab_cartoucheBas.SelectedTab Is tab_invoice Then
            tab_cartoucheBas.Invalidate()
            loadInvoiceTab()
        End If
    End Sub
#End Region

#Region "Prix"
    Private Sub CBX_CURRENCY_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBX_CURRENCY.SelectedValueChanged
        ' The total currency goes to the calculator, and the currency labels are updated to match.
        m_calcul.IdDeviseTotal = CBX_CURRENCY.SelectedValue
        updateLabelsDevises()
    End Sub

    Private Sub cbx_tva_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbx_tva.SelectedValueChanged
        m_calcul.IdTVA = CInt(cbx_tva.SelectedValue)
    End Sub

    Private Sub dtp_exchangeRateDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtp_exchangeRateDate.ValueChanged
        ' The calculator's rate date follows the picker; the line-currency conversion in
        ' IDDEVISEAComboBox_SelectedIndexChanged reads the picker directly.
        m_calcul.ExchangeRateDate = dtp_exchangeRateDate.Value
    End Sub

    ' The order's price, in its line's currency, is the price that the calculator totals (as in FRM_ExcFour).
    Private Sub IDDEVISEAComboBox_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles IDDEVISEAComboBox.SelectedValueChanged
        m_calcul.IdDeviseV = CInt(IDDEVISEAComboBox.SelectedValue)
    End Sub

    Private Sub PRIXUNITATextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PRIXUNITATextBox.TextChanged
        Dim prix As Decimal = 0
        ' Only a number that differs from the calculator's price is passed on; unparsable text
        ' leaves the last valid price in place.
        If Decimal.TryParse(PRIXUNITATextBox.Text, prix) AndAlso m_calcul.PrixV <> prix Then
            m_calcul.PrixV = prix
        End If
    End Sub

    Private Sub QTYTOREPAIRTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles QTYTOREPAIRTextBox.TextChanged
        Dim qte As Decimal = 0
        ' An unparsable quantity keeps the last valid one in the calculator.
        If Decimal.TryParse(QTYTOREPAIRTextBox.Text, qte) Then
            m_calcul.Qty = qte
        End If
    End Sub

    Private Sub tbx_frais_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbx_frais.TextChanged
        ' A change in the costs box only asks the calculator to compute its totals again.
        m_calcul.calculTotaux()
    End Sub

    Private Sub m_calcul_PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles m_calcul.PropertyChanged
        ' Mono's BindingSource does not pass the calculator's changes on to the total and VAT boxes.
        Bind_Calcul.ResetBindings(False)
    End Sub

    Private Sub btn_miscCosts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_miscCosts.Click
        ' The costs dialog works in the total currency, with its label and the exchange rates of
        ' the chosen day; CDate of the short date string drops the time of day.
        Dim frm As New FRM_Cost(CBX_CURRENCY.SelectedValue, lbl_Devise1.Text, getExchangeRates(CDate(dtp_exchangeRateDate.Value.ToShortDateString)))
        frm.FenetreParent = Me
        frm.MdiParent = m_MDI
        frm.Mode = FRM_Cost.type_fenetre.AFFICHAGE
        ' Existing costs are passed in for editing; when there are none, nothing is passed.
        If m_ro.FraisManager.Frais IsNot Nothing Then frm.GetSetFrais = m_ro.FraisManager.Frais
        ' The result is taken in frm_cost_closing when the dialog closes.
        AddHandler frm.FormClosing, AddressOf frm_cost_closing
        frm.open()
    End Sub

    ''' <summary>
    ''' The costs are replaced on Yes only; the cost box gets the order's cost manager the first
    ''' time.
    ''' </summary>
    Private Sub frm_cost_closing(ByVal sender As Object, ByVal e As Windows.Forms.FormClosingEventArgs)
        Dim frm As FRM_Cost = DirectCast(sender, FRM_Cost)
        If frm.DialogResult = Windows.Forms.DialogResult.Yes Then
            If tbx_frais.FraisManager Is Nothing Then tbx_frais.FraisManager = m_ro.FraisManager
            m_ro.FraisManager.Frais = frm.GetSetFrais
            tbx_frais.Frais = m_ro.FraisManager.Frais
        End If
    End Sub
#End Region

#Region "Boutons"
    Private Sub btn_certif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_certif.Click
        ' The certificate dialog is modal and disposed when the Using block ends; the certificates
        ' are replaced and shown on OK only.
        Using frm As New frm_certifs(m_ro.Certif, Me.ModeOuverture, False)
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            m_ro.Certif = frm.Certif
            tbx_certif.Certif = m_ro.Certif
        End If
        End Using
    End Sub

    Private Sub btn_choosepn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_choosepn.Click
        ' With no line, or no part reference on the line, the user picks a part; otherwise the
        ' part's own form is opened.
        If m_ro.Ligne Is Nothing OrElse m_ro.Line.IsIDREFNull Then
            choosePN()
            Exit Sub
        End If
        DebutAttente()
        Dim frm As New FRM_PN
        frm.IDPN = m_ro.Line.IDREF
        frm.MdiParent = m_MDI
        If frm.open Then
            frm.Show()
        End If
        FinAttente()
    End Sub

    Private Sub btn_createDN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_createDN.Click
        ' The order must be saved before a delivery note is made from it; the new note gets the
        ' order number and id once it has opened.
        If Not showSaveMessage() Then Exit Sub
        Dim newDN As New FRM_DELIVERY
        newDN.Mode = SPM_Core.Module1.ModeOuverture.Creation
        newDN.IDExpedition = 0
        newDN.MdiParent = m_MDI
        newDN.FenetreParent = m_MDI
        If newDN.open Then newDN.CreateDNFromRepairOrder(m_ro.CMD.NUMDOC, m_ro.IDDocument)
    End Sub

    Private Sub btn_createRF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_createRF.Click
        ' The order must be saved before a receipt is made from it; the new receipt gets the order
        ' number and id once it has opened.
        If Not showSaveMessage() Then Exit Sub
        Dim newRF As New FRM_RECEIPT
        newRF.Mode = SPM_Core.Module1.ModeOuverture.Creation
        newRF.IDReception = 0
        newRF.MdiParent = m_MDI
        newRF.FenetreParent = m_MDI
        If newRF.open Then newRF.CreateRF_FromRepOrd(m_ro.CMD.NUMDOC, m_ro.IDDocument)
    End Sub

    ''' <summary>
    ''' The scrap details of the line (date, value...) are entered in their own dialog and kept on
    ''' OK.
    ''' </summary>
    Private Sub btn_scrap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_scrap.Click
        Dim frm As FRM_Scrap
        ' An existing scrap record is passed in, so the dialog opens on it.
        If m_ro.Scrap Is Nothing Then
            frm = New FRM_Scrap()
        Else
            frm = New FRM_Scrap(m_ro.Scrap)
        End If
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            m_ro.Scrap = frm.Scrap
        End If
    End Sub

    ''' <summary>
    ''' Opens the stored tear-down report, if any; a changed link replaces it.
    ''' </summary>
    Private Sub btn_teardown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_teardown.Click
        If m_ro.CMD.IsTEARDOWNREPORTNull() Then Exit Sub
        Dim fm As New FRM_Attachment(GetLocalStr("RO_TearDownReport"), m_ro.CMD.TEARDOWNREPORT)
        If fm.ShowDialog() = Windows.Forms.DialogResult.OK AndAlso fm.Modified Then
            m_ro.CMD.TEARDOWNREPORT = fm.Link
        End If
    End Sub

    Private Sub btn_viewRRQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_viewRRQ.Click
        ' Only an order linked to a repair request has one to open.
        If m_ro.CMD.IsIDREP_CMDCLIENTNull Then Exit Sub
        DebutAttente()
        open(Of FRM_RepairReq)(m_ro.CMD.IDREP_CMDCLIENT)
        FinAttente(False)
    End Sub

    ''' <summary>
    ''' Opens the receipt or delivery note of the history row ("rf" marks a receipt).
    ''' </summary>
    Private Sub ctx_rfdn_open_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ctx_rfdn_open.Click
        If grid_rfdn.SelectedCells.Count = 0 Then Exit Sub
        Dim row As DataGridViewRow = grid_rfdn.Rows(grid_rfdn.SelectedCells(0).RowIndex)
        If CBool(row.Cells("rf").Value) Then
            ' Receipt rows open by idrece, delivery rows by idexp.
            FRM_RECEIPT.open(CInt(row.Cells("idrece").Value))
        Else
            FRM_DELIVERY.open(CInt(row.Cells("idexp").Value))
        End If
    End Sub

    Private Sub grid_rfdn_CellMouseDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles grid_rfdn.CellMouseDoubleClick
        ' Opening uses the selected cell rather than the event arguments, so Nothing is passed.
        ctx_rfdn_open_Click(Nothing, Nothing)
    End Sub
#End Region

#Region "Statut (affichage)"

    ''' <summary>
    ''' Takes (Atteint) or undoes a step of the order: undoing a step goes back to the step before it.
    ''' </summary>
    Private Sub setStatut(ByVal s As Statut.RO, ByVal Atteint As Boolean)
        ' Example: unticking CHB_VALIDATED calls this with Validée and Atteint False, so the order
        ' goes back to EnAttenteDeValidation. Undoing a step that is not listed changes nothing.
        Dim Nouveau As Statut.RO = s
        If Not Atteint Then
            Select Case s
                Case Statut.RO.EnAttenteDeValidation : Nouveau = Statut.RO.EnCreation
                Case Statut.RO.Validée : Nouveau = Statut.RO.EnAttenteDeValidation
                Case Statut.RO.EnAttenteDeChoixClient : Nouveau = Statut.RO.EnAttenteQuotation
                Case Statut.RO.EnAttenteDeReparation, Statut.RO.EnAttenteDeRetour, Statut.RO.EnAttenteDeDestruction
                    Nouveau = Statut.RO.EnAttenteDeChoixClient
                Case Else : Exit Sub
            End Select
        End If
        ' The stored status and the boxes are updated together.
        m_ro.CMD.IDSTATUT = Nouveau
        initStatut(Nouveau)
    End Sub

    ''' <summary>
    ''' The boxes of the status frame as the status stands, each step reached ticked (the order loaded, or a step taken).
    ''' </summary>
    Private Sub initStatut(ByVal s As Statut.RO)
        Dim Chargement As Boolean = Doc.ChargementEnCours
        ' Setting the flag keeps the CheckedChanged events of the boxes below from re-entering
        ' updateStatut. The former value is put back in Finally, so a load already in progress
        ' stays flagged.
        Doc.ChargementEnCours = True
        Try
            ' Each tick compares the status with one step, so the ticks rely on the steps' enum
            ' values rising in order; a later step ticks every earlier box.
            CHB_WAITINGVALIDATION.Checked = (s >= Statut.RO.EnAttenteDeValidation)
            CHB_VALIDATED.Checked = (s >= Statut.RO.Validée)
            chb_quotationSended.Checked = (s >= Statut.RO.EnAttenteDeChoixClient)
            chb_CustomerChoice.Checked = (s >= Statut.RO.EnAttenteDeReparation)
        Finally
            Doc.ChargementEnCours = Chargement
        End Try
    End Sub

#End Region


#Region "Onglets des documents liés"

    ''' <summary>
    ''' The receipts and deliveries of the document, read again when force is set.
    ''' </summary>
    Private Sub loadRFDNTab(Optional ByVal force As Boolean = False)
        ' The first call makes the grid binder and forces a read; later calls read again only when
        ' force is set.
        If m_gb_rfdn Is Nothing Then
            DebutAttente()
            m_gb_rfdn = New CGridBinderSPM(m_ro.SpiderGridIds.IdRFDNTab, grid_rfdn)

            FinAttente(False)
            force = True
        End If
        ' Rows are read by the ID of the order header.
        If force Then m_gb_rfdn.setDataSource(rs_RepairCmdFour.getRFDNListe(m_ro.CMD.ID))
    End Sub

    ''' <summary>
    ''' The invoices of the document, their status translated; read again when force is set.
    ''' </summary>
    Private Sub loadInvoiceTab(Optional ByVal force As Boolean = False)
        ' Here force rebuilds the binder and the selection manager as well as the data.
        If m_gbInvoice Is Nothing OrElse force Then
            DebutAttente()
            m_gbInvoice = New CGridBinderSPM(m_ro.SpiderGridIds.idInvoice, grid_Invoices)
            m_selInvoice = New CDatagridviewSelectionManager(grid_Invoices)
            Dim ds As DTS_Rep_Invoice = rs_RepairCmdFour.getInvoices(m_ro.CMD.ID)
            ' The STATUT column is translated before binding, so the grid shows the translated
            ' values.
            CDatasetTranslator.getInstance.translate(ds.TBL_VREP_FACTURECMDCLIENT, "STATUT")
            m_gbInvoice.setDataSource(ds)
            FinAttente(False)
        End If
    End Sub

    ''' <summary>
    ''' While the document is created, the repair address is the one of the repair shop of the order.
    ''' </summary>
    Private Sub updateRepairAddress()
        ' With no repair shop, the address is left as it is.
        If Not IsDBNull(m_ro.CMD("IDTIERS_REPAIRSHOP")) Then UsR_RepairAddress1.setByTiers(CInt(m_ro.CMD("IDTIERS_REPAIRSHOP")))
    End Sub

#End Region

End Class
