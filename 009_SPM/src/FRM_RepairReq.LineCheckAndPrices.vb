' Validates the repair request's line before saving and keeps the price, currency, quantity and
' exchange-rate controls in step with the m_calcul calculator. Edits in the text boxes flow into
' m_calcul, whose PropertyChanged refreshes Bind_Calcul, while its PrixVenteChanged event writes
' the sale price back to the line. Labor and spares prices add up to the purchase unit price, and
' changing the purchase currency converts both from the previous currency at the exchange-rate
' date. Attachment dialogs record quote and customer acknowledgment links on the header, and the
' cost, repair-order and invoice windows open as MDI children. Several handlers return early while
' Doc.ChargementEnCours is set, so filling the form during load does not trigger conversions or
' write-backs.
Imports TalvoVia
Imports SPM_Core.Module1
Partial Public Class FRM_RepairReq
    Inherits SPM.CDocMDI

#Region "Variables"
#End Region
#Region "Fonctions"

    ''' <summary>
    ''' Returns Ok, NotOk, AlertOK or AlertNotOK. Each failed check flags its control and clears
    ''' bCartoucheLine without returning, so every missing field is marked in one pass. The markup
    ''' is only examined once all field checks have passed, and the user's answer then decides
    ''' between AlertOK and AlertNotOK.
    ''' </summary>
    Private Function verifLine() As SPM.CDocMDI.eResultatValidation
        ' Commits pending edits from the bound controls into the line row, so the null checks
        ' below see what the user has just typed.
        Bind_Line.EndEdit()
        Dim bCartoucheLine As Boolean = True ' verif du cartouche de la ligne
        ' With no line, the part-number button is flagged but the result is still Ok.
        If m_req.Ligne Is Nothing Then
            SetErrorProvider(btn_choosepn)
            Return eResultatValidation.Ok
        End If

        Dim lline = m_req.Line
        If lline.IsIDCONDNull() Then
            SetErrorProvider(IDCONDComboBox)
            bCartoucheLine = False
        End If

        If lline.IsREPAIRLEADTIMENull Then
            SetErrorProvider(REPAIRLEADTIMETextBox)
            bCartoucheLine = False
        Else
            ' The row value exists, but the box text can still fail CInt (for example "abc" or a
            ' number too large); the Catch treats that like a lead time below 1, so "0" fails and
            ' "3" passes.
            Try
                If CInt(REPAIRLEADTIMETextBox.Text) < 1 Then
                    SetErrorProvider(REPAIRLEADTIMETextBox)
                    bCartoucheLine = False
                End If
            Catch ex As Exception
                SetErrorProvider(REPAIRLEADTIMETextBox)
                bCartoucheLine = False
            End Try

        End If
        If lline.IsIDINCOTERMNull() Then
            SetErrorProvider(IDINCOTERMComboBox)
            bCartoucheLine = False
        End If
        If lline.IsIDREFNull() Then
            SetErrorProvider(PNTextBox)
            bCartoucheLine = False
        End If
        If lline.IsIDREPAIRSTATIONNull() Then
            SetErrorProvider(tbx_repairStation)
            bCartoucheLine = False
        End If

        If lline.IsIDREPAIRTYPENull() Then
            SetErrorProvider(cbx_repairType)
            bCartoucheLine = False
        End If
        ' Quantity must be present and strictly positive; both null and a value of 0 or less flag
        ' the same box.
        If lline.IsQTYTOREPAIRNull() Then
            SetErrorProvider(QTYTOREPAIRTextBox)
            bCartoucheLine = False
        ElseIf lline.QTYTOREPAIR <= 0 Then
            SetErrorProvider(QTYTOREPAIRTextBox)
            bCartoucheLine = False
        End If
        If lline.IsEXCHANGERATEDATENull() Then
            SetErrorProvider(EXCHANGERATEDATEDateTimePicker)
            bCartoucheLine = False
        End If

        ' A purchase or sale price needs its currency, but a null price needs none at this stage.
        If Not lline.IsPRIXUNITANull() Then
            If lline.IsIDDEVISEANull() Then
                SetErrorProvider(IDDEVISEAComboBox)
                bCartoucheLine = False
            End If
        End If
        If Not lline.IsPRIXUNITVNull() Then
            If lline.IsIDDEVISEVNull() Then
                SetErrorProvider(IDDEVISEVComboBox)
                bCartoucheLine = False
            End If
        End If

        ' The comparison uses the status order, so every status from CUSTOMER_CHOICE onward also
        ' requires both prices to be present and nonzero, together with their currencies.
        If m_req.CMD.IDSTATUT >= Statut.RRQ.CUSTOMER_CHOICE Then 'Statut de verif à controler.

            If lline.IsPRIXUNITVNull() Then
                SetErrorProvider(PRIXUNITVTextBox)
                bCartoucheLine = False
            ElseIf lline.PRIXUNITV = 0 Then
                SetErrorProvider(PRIXUNITVTextBox)
                bCartoucheLine = False
            End If
            If lline.IsIDDEVISEVNull() Then
                SetErrorProvider(IDDEVISEVComboBox)
                bCartoucheLine = False
            End If
            If lline.IsPRIXUNITANull() Then
                SetErrorProvider(PRIXUNITATextBox)
                bCartoucheLine = False
            ElseIf lline.PRIXUNITA = 0 Then
                SetErrorProvider(PRIXUNITATextBox)
                bCartoucheLine = False
            End If
            If lline.IsIDDEVISEANull() Then
                SetErrorProvider(IDDEVISEAComboBox)
                bCartoucheLine = False
            End If
        End If
        If bCartoucheLine Then
            'Verif des markups !!!

                Dim markup As Decimal
                ' Markup text that does not parse is ignored here; only a value below zero raises
                ' the alert.
                If Decimal.TryParse(tbx_markup.Text, markup) Then
                    'verif de la markup
                    If markup < 0 Then
                        AlertProvider.SetError(lbl_percent, GetLocalStr("Error_NegativeMarkUp"))

                        Dim strAlert As String = "- " & GetLocalStr("Error_NegativeMarkUp")
                        ' Yes gives AlertOK, while No or Cancel gives AlertNotOK, and either way
                        ' the method returns before the final Ok/NotOk choice.
                        bCartoucheLine = MessageBox.Show(GetLocalStr("Error_CheckingData") & vbNewLine & vbNewLine & strAlert & _
                                                 vbNewLine & vbNewLine & GetLocalStr("Error_Continue"), Me.getTitleHeader, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Information) = DialogResult.Yes
                        If Not bCartoucheLine Then
                            Return eResultatValidation.AlertNotOK
                        Else
                            Return eResultatValidation.AlertOK
                        End If
                    End If
                End If


        End If
        lline = Nothing


        If bCartoucheLine Then
            Return eResultatValidation.Ok
        Else
            Return eResultatValidation.NotOk
        End If

    End Function

    ''' <summary>
    ''' Every compulsory-field error shares one localized message; resetErrorProvider clears it
    ''' together with the markup alert.
    ''' </summary>
    Private Sub SetErrorProvider(ByVal ctrl As Control)
        errorProvider.SetError(ctrl, GetLocalStr("Various_FieldCompulsory"))
    End Sub

    Private Sub resetErrorProvider()
        errorProvider.Clear()
        AlertProvider.Clear()
    End Sub

    Private Sub grid_rfdn_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grid_rfdn.CellMouseDoubleClick
        ' Reuses the context-menu view action, passing Nothing for both arguments.
        ctx_rfdn_view_Click(Nothing, Nothing)
    End Sub
    Private Sub btn_miscCosts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_miscCosts.Click

        ' The ToShortDateString and CDate round trip drops the time of day, so exchange rates are
        ' fetched for the picker's date alone.
        Dim fm As New FRM_Cost(CInt(UsR_General1.CBX_CURRENCY.SelectedValue), lbl_Devise1.Text, getExchangeRates(CDate(EXCHANGERATEDATEDateTimePicker.Value.ToShortDateString)))
        fm.FenetreParent = Me
        fm.MdiParent = m_MDI
        fm.Mode = FRM_Cost.type_fenetre.AFFICHAGE
        ' Existing costs are handed over only when the manager already holds some.
        If Not m_req.FraisManager.Frais Is Nothing Then
            fm.GetSetFrais = m_req.FraisManager.Frais
        End If
        ' The cost window is an MDI child rather than a modal dialog, so its result comes back
        ' through frm_cost_closing.
        AddHandler fm.FormClosing, AddressOf frm_cost_closing
        fm.open()
    End Sub

    Public Sub frm_cost_closing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        Dim fm As FRM_Cost = CType(sender, FRM_Cost)
        ' Only a Yes result copies the costs back; any other way of closing leaves
        ' m_req.FraisManager.Frais as it was.
        If fm.DialogResult = Windows.Forms.DialogResult.Yes Then
            If tbx_frais.FraisManager Is Nothing Then
                tbx_frais.FraisManager = m_req.FraisManager
            End If
            m_req.FraisManager.Frais = fm.GetSetFrais
            setFrais()
        End If
    End Sub
    ''' <summary>
    ''' Pushes the costs into tbx_frais and attaches the manager the first time;
    ''' tbx_frais_TextChanged recalculates the totals whenever that box's text changes.
    ''' </summary>
    Private Sub setFrais()
        tbx_frais.Frais = m_req.FraisManager.Frais

        If Not m_req.FraisManager Is Nothing Then
            If tbx_frais.FraisManager Is Nothing Then
                tbx_frais.FraisManager = m_req.FraisManager

            End If
        End If


    End Sub
#End Region


    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tab_CartoucheBas.SelectedIndexChanged
        ' The history and invoice tabs load their data only when selected; Invalidate repaints the
        ' tab control before the load.
        If Me.tab_CartoucheBas.SelectedTab Is tab_history Then



            tab_CartoucheBas.Invalidate()
            loadRFDNTab(False)
        ElseIf Me.tab_CartoucheBas.SelectedTab Is Me.tab_invoice Then
            tab_CartoucheBas.Invalidate()
            loadInvoiceTab(False)
        End If

    End Sub

    ''' <summary>
    ''' Builds the title from the localized name, then " -- " and NUMDOC when the header has a
    ''' number, then " - " and the third-party text when it is not empty, e.g. name -- N1 - T.
    ''' </summary>
    Private Sub setTitle()

        Dim strTitle As String = GetLocalStr("Title_RepairReq")
        If Not m_req.CMD.IsNUMDOCNull Then
            strTitle &= " -- " & m_req.CMD.NUMDOC
        End If
        If Not Me.UsR_General1.TextBoxTiers1.Text = "" Then
            strTitle &= " - " & UsR_General1.TextBoxTiers1.Text
        End If
        Me.Text = strTitle
    End Sub
    Private Sub btn_viewRO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_viewRO.Click

        ' The wait indicator surrounds the opening so the user sees the form is busy meanwhile.
        Module1.DebutAttente()
        CDocMDI.open(Of FRM_RepairOrder)(m_idRO)
        Module1.FinAttente(False)
    End Sub
    Private Sub initBtnViewRO()
        ' Below ASKINVOICE_REPAIRSTATION the method returns without touching the button or m_idRO.
        If m_req.CMD.IDSTATUT < Statut.RRQ.ASKINVOICE_REPAIRSTATION Then
            Return
        End If
        btn_viewRO.Enabled = True

        ' m_idRO is kept so that btn_viewRO_Click opens this repair order.
        m_idRO = rs_RepairReq.getLinkedROID(m_req.CMD.ID)

        ' A balloon tooltip shows the order's document number; delays of 1 ms show it almost at
        ' once, and an AutoPopDelay of 900000 ms keeps it up for 15 minutes.
        Dim toolTip As New ToolTip
        toolTip.IsBalloon = True
        toolTip.ReshowDelay = 1
        toolTip.InitialDelay = 1
        toolTip.AutoPopDelay = 900000

        Dim numdoc As String = rs_RepairCmdFour.getNumdocFromId(m_idRO)

        toolTip.SetToolTip(btn_viewRO, numdoc)

    End Sub

    Private Sub tbx_markup_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbx_markup.Validated

    End Sub

    Public Overrides ReadOnly Property DocType() As CDeleteDoc_Infos.eTypeDocument
        Get
            Return CDeleteDoc_Infos.eTypeDocument.REP_RREQ

        End Get
    End Property

    ''' <summary>
    ''' VAT, currencies, prices, quantity and date each pass into m_calcul, whose PropertyChanged is
    ''' handled further down by refreshing Bind_Calcul.
    ''' </summary>
    Private Sub cbx_tva_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbx_tva.SelectedValueChanged
        m_calcul.IdTVA = CInt(cbx_tva.SelectedValue)
    End Sub

    ''' <summary>
    ''' Purchase unit price = labor + spares, e.g. 120.50 and 30 give "150.50"; if either box does
    ''' not parse, nothing changes. Writing PRIXUNITATextBox then fires its own handler, which
    ''' passes the value on to m_calcul.PrixA.
    ''' </summary>
    Private Sub prixLaborOrSparesChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbx_sparesPrice.TextChanged, tbx_laborPrice.TextChanged
        If Doc.ChargementEnCours Then
            Return
        End If
        Dim prix As Decimal = 0
        If Not Decimal.TryParse(tbx_laborPrice.Text, prix) Then
            Return
        End If
        prix = 0
        If Not Decimal.TryParse(tbx_sparesPrice.Text, prix) Then
            Return
        End If


        PRIXUNITATextBox.Text = CStr(Decimal.Parse(tbx_laborPrice.Text) + Decimal.Parse(tbx_sparesPrice.Text))
    End Sub
    ''' <summary>
    ''' Labor and spares stay read-only while the line has no purchase currency, so no price can be
    ''' typed without a currency to convert from later.
    ''' </summary>
    Private Sub enableOrNotPrixUnitA()
        If m_req.Ligne Is Nothing Then
            Return
        End If
        Dim isIdDevise As Boolean = m_req.Line.IsIDDEVISEANull
        tbx_laborPrice.ReadOnly = isIdDevise
        tbx_sparesPrice.ReadOnly = isIdDevise
    End Sub
    Private Sub IDDEVISEAComboBox_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles IDDEVISEAComboBox.SelectedValueChanged
        ' m_calcul takes the new currency even during load, before the ChargementEnCours return.
        m_calcul.IdDeviseA = CInt(IDDEVISEAComboBox.SelectedValue)
        Dim prix As Decimal
        If Doc.ChargementEnCours Then
            Return
        End If

        ' The old currency is read before it is overwritten so existing prices can be converted
        ' from it; when there was none, the prices stay as typed.
        Dim wasDeviseNull As Boolean = m_req.Line.IsIDDEVISEANull()
        Dim oldDevise As Integer = 0
        If Not wasDeviseNull Then
            oldDevise = m_req.Line.IDDEVISEA
        End If
        m_req.Line.IDDEVISEA = CInt(Me.IDDEVISEAComboBox.SelectedValue)
        Me.enableOrNotPrixUnitA()
        Me.d5.Text = Me.IDDEVISEAComboBox.Text
        Me.d6.Text = Me.IDDEVISEAComboBox.Text
        ' Both prices must parse or no conversion happens. Each converted value written back
        ' refires prixLaborOrSparesChanged, which recomputes PRIXUNITA from the boxes.
        If Not wasDeviseNull Then
            Dim memoprix1 As String = Me.tbx_laborPrice.Text
            prix = 0
            If Not Decimal.TryParse(memoprix1, prix) Then
                Return
            End If
            Dim memoprix2 As String = Me.tbx_sparesPrice.Text
            prix = 0
            If Not Decimal.TryParse(memoprix2, prix) Then
                Return
            End If
            Dim laborPrice As Decimal = CDec(m_deviseConverter.ConversionDevise(CDec(memoprix1), _
                                        oldDevise, m_req.Line.IDDEVISEA, Me.EXCHANGERATEDATEDateTimePicker.Value, True))
            Dim sparesPrice As Decimal = CDec(m_deviseConverter.ConversionDevise(CDec(memoprix2), _
                                        oldDevise, m_req.Line.IDDEVISEA, Me.EXCHANGERATEDATEDateTimePicker.Value, True))
            Me.tbx_laborPrice.Text = CStr(laborPrice)
            Me.tbx_sparesPrice.Text = CStr(sparesPrice)
        End If



    End Sub
    Private Sub IDDEVISEVComboBox_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles IDDEVISEVComboBox.SelectedValueChanged
        m_calcul.IdDeviseV = CInt(IDDEVISEVComboBox.SelectedValue)

    End Sub

    Private Sub PRIXUNITATextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PRIXUNITATextBox.TextChanged
        Dim text As String = PRIXUNITATextBox.Text
        Dim prix As Decimal = 0
        ' Non-numeric text is ignored, and PrixA is only assigned when the parsed value differs
        ' from the one m_calcul already holds.
        If Decimal.TryParse(text, prix) AndAlso m_calcul.PrixA <> Decimal.Parse(PRIXUNITATextBox.Text) Then
            m_calcul.PrixA = CDec(PRIXUNITATextBox.Text)
        End If
    End Sub

    Private Sub PRIXUNITVTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PRIXUNITVTextBox.TextChanged
        Dim text As String = PRIXUNITVTextBox.Text
        Dim prix As Decimal = 0

        ' Unparsable sale price text leaves m_calcul.PrixV as it was.
        If Decimal.TryParse(text, prix) Then
            Me.m_calcul.PrixV = CDec(PRIXUNITVTextBox.Text)
        End If
    End Sub

    ''' <summary>
    ''' Despite its name this handles TextChanged, so each keystroke that leaves a parsable number
    ''' updates m_calcul.Qty.
    ''' </summary>
    Private Sub QTYTOREPAIRTextBox_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles QTYTOREPAIRTextBox.TextChanged
        Dim text As String = QTYTOREPAIRTextBox.Text
        Dim prix As Decimal = 0
        If Decimal.TryParse(text, prix) Then
            Me.m_calcul.Qty = CDec(QTYTOREPAIRTextBox.Text)
        End If
    End Sub

    Private Sub EXCHANGERATEDATEDateTimePicker_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles EXCHANGERATEDATEDateTimePicker.ValueChanged
        Me.m_calcul.ExchangeRateDate = Me.EXCHANGERATEDATEDateTimePicker.Value
    End Sub
    ''' <summary>
    ''' Any change in the costs box recalculates the totals.
    ''' </summary>
    Private Sub tbx_frais_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbx_frais.TextChanged
        m_calcul.calculTotaux()
    End Sub
    Private Sub m_calcul_PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles m_calcul.PropertyChanged
        ' Mono's BindingSource does not pass the calculator's changes on to the total, VAT and markup boxes.
        Bind_Calcul.ResetBindings(False)
    End Sub
    Private Sub m_calcul_PrixVenteChanged(ByVal value As Decimal) Handles m_calcul.PrixVenteChanged
        ' Detaching the handler while the line value is set and committed keeps the resulting text
        ' change from writing the same price back into m_calcul.PrixV and raising this event
        ' again.
        RemoveHandler PRIXUNITVTextBox.TextChanged, AddressOf PRIXUNITVTextBox_TextChanged
        m_req.Line.PRIXUNITV = value
        Me.Bind_Line.EndEdit()
        AddHandler PRIXUNITVTextBox.TextChanged, AddressOf PRIXUNITVTextBox_TextChanged
    End Sub

    ''' <summary>
    ''' Does nothing more once a quote link exists. OK with a changed link stores it and enables
    ''' btn_quote; OK without a change unticks the box; any other result unticks it and calls
    ''' setStatut with QUOTE_SENT.
    ''' </summary>
    Private Sub chb_quotationSended_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chb_quotationSended.Click
        Dim fm As FRM_Attachment
        If Not m_req.CMD.IsQUOTENull Then
            Return
        End If
        fm = New FRM_Attachment(GetLocalStr("RRQ_Quote"))
        If fm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If fm.Modified Then
                m_req.CMD.QUOTE = fm.Link
                btn_quote.Enabled = True
            Else
                chb_quotationSended.Checked = False
            End If
        Else
            chb_quotationSended.Checked = False
            setStatut(Statut.RRQ.QUOTE_SENT)
        End If
    End Sub

    ''' <summary>
    ''' Opens the current quote link and replaces it only when the dialog reports OK and a
    ''' modification.
    ''' </summary>
    Private Sub btn_quote_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_quote.Click
        Dim fm As New FRM_Attachment(GetLocalStr("RRQ_Quote"), m_req.CMD.QUOTE)
        If fm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If fm.Modified Then
                m_req.CMD.QUOTE = fm.Link
            End If
        End If
    End Sub
    Private Sub btn_cust_acknoledgment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cust_acknoledgment.Click
        Dim fm As New FRM_Attachment(GetLocalStr("RRQ_CustAcknowlegment"), m_req.CMD.CUST_ACKNOWLEDGMENT)
        If fm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If fm.Modified Then
                m_req.CMD.CUST_ACKNOWLEDGMENT = fm.Link
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same pattern as the quote checkbox, for the customer acknowledgment link, calling setStatut
    ''' with CUSTOMER_CHOICE when the dialog is not confirmed.
    ''' </summary>
    Private Sub chb_CustomerChoice_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chb_CustomerChoice.Click
        Dim fm As FRM_Attachment
        If Not m_req.CMD.IsCUST_ACKNOWLEDGMENTNull Then
            Return
        End If
        fm = New FRM_Attachment(GetLocalStr("RRQ_CustAcknowlegment"))
        If fm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If fm.Modified Then
                m_req.CMD.CUST_ACKNOWLEDGMENT = fm.Link
                btn_cust_acknoledgment.Enabled = True
            Else
                chb_CustomerChoice.Checked = False
            End If
        Else
            chb_CustomerChoice.Checked = False
            setStatut(Statut.RRQ.CUSTOMER_CHOICE)
        End If
    End Sub
    Private Sub chk_DSToRepairShop_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_DSToRepairShop.CheckedChanged
        ' Ignored during load; otherwise it stores the flag, refreshes the repair address and
        ' records the change in m_DSToRepairShopChanged.
        If Doc.ChargementEnCours Then
            Return
        End If

        m_req.CMD.DSToRepairShop = chk_DSToRepairShop.Checked
        updateRepairAddress()

        m_DSToRepairShopChanged = True
    End Sub


    '========================================================================================
    'INVOICES
    '========================================================================================
    Private Sub ctx_Invoices_View_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_Invoices_View.Click
        Try
            Dim fm As frm_customerInvoice
            ' The invoice id comes from the row of the first selected cell; with no selection or
            ' no idFacture column the exception is swallowed and nothing opens.
            Dim idFacture As Integer = CInt(grid_Invoices.Rows(grid_Invoices.SelectedCells(0).RowIndex).Cells("idFacture").Value)

            fm = New frm_customerInvoice
            fm.IDFacture = idFacture
            fm.MdiParent = m_MDI
            ' The invoice form is shown only when open returns True.
            If fm.open Then
                fm.Show()
            End If
        Catch ex As Exception

        End Try
    End Sub


    Private Sub grid_Invoices_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grid_Invoices.CellMouseDoubleClick
        ' Double-click reuses the context-menu view action.
        ctx_Invoices_View_Click(Nothing, Nothing)
    End Sub

End Class
