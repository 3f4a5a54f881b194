' Handles the buttons, menus and grids of a client exchange document: choosing a tray and a
' document number, applying stock or vendor information to the line, printing and closing the
' document, and opening its linked receipts, deliveries and invoices. Tray, number and cost
' choices are made in separate windows whose Closing handlers write the result back into the order
' header or fee manager of m_exc. The price controls feed the shared calculator m_calcul, whose
' events refresh the bound boxes and push the computed sale price back into the line. Many
' handlers return early or are guarded when m_exc.Ligne is Nothing. The linked-document tabs build
' their grid binders the first time they are shown.
Imports SPM_Core
Imports SPM_Core.Module1
Imports TalvoVia
Imports VB = Microsoft.VisualBasic
Imports PeldeRex
Imports WPF = System.Windows.Controls

Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports AMS.DataBaseTools


Imports CStrRes = TalvoVia.My.Resources

Partial Public Class FRM_ExcClient
    Inherits CDocMDI

    ' Enum eTypeExchangeClient
    Public Enum eTypeExchangeClient
        Flat
        FlatCost
    End Enum


    ''' <summary>
    ''' Attached by btn_miscCosts_Click to the cost window's FormClosing. Only a Yes result copies
    ''' the window's fees into the document's fee manager, and setFrais then redisplays them. If the
    ''' fee box has no manager yet, it first gets the document's own, so the box and the document
    ''' share one object.
    ''' </summary>
    Public Sub frm_cost_closing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        Dim frm As FRM_Cost = sender

        If frm.DialogResult = System.Windows.Forms.DialogResult.Yes Then
            If tbx_frais.FraisManager Is Nothing Then
                tbx_frais.FraisManager = m_exc.FraisManager
            End If
            m_exc.FraisManager.Frais = frm.GetSetFrais
            setFrais()
        End If
    End Sub


    Private Sub BTN_TRAY_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTN_TRAY.Click
        ' The tray list is filtered on the site chosen in the header and on this document subtype.
        ' The choice is read back in FRM_LISTE_TRAY_Closing.
        Dim struct As FRM_Liste.ListeBanette
        struct.IDSite = CBX_SITE.SelectedValue
        struct.SubDocType = "BD_ExchangeFLAT"


        Dim frm As New FRM_Liste(struct, True, FarPoint.Win.Spread.OperationMode.SingleSelect, True, Nothing, True, -1, True, False, False)
        frm.MdiParent = m_MDI
        frm.FenetreParent = m_MDI
        AddHandler frm.Closing, AddressOf FRM_LISTE_TRAY_Closing
        frm.Open()

    End Sub

    ''' <summary>
    ''' Runs whenever the list window closes. When GetSelectedID returns Nothing, the text box and
    ''' the order header are left as they were.
    ''' </summary>
    Private Sub FRM_LISTE_TRAY_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim frm As FRM_Liste = sender
        Dim selected As ArrayList = frm.GetSelectedID
        If selected IsNot Nothing Then
            ' The selected row holds the tray ID in column 0, the tray in 1 and its description
            ' in 2. Only the first row is read because the list is single-select.
            TBX_TRAY.Text = selected(0)(1)
            m_exc.CMD.IDBANETTE = selected(0)(0)
            m_exc.CMD.BANETTE = selected(0)(1)
        End If
    End Sub

    Private Sub btn_pnInfos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_pnInfos.Click
        ' Stays 0 when the line is not tied to a stock line. The information window receives this
        ' as its fourth argument.
        Dim cleRfDn As Integer = 0
        If m_exc.Ligne IsNot Nothing AndAlso Not m_exc.Line.IsIDLGNENull Then
            cleRfDn = m_exc.Line.IDLGNE
        End If

        ' Without a line there is no part reference to look up, so no window opens.
        If m_exc.Ligne Is Nothing Then Exit Sub

        Me.m_frmPNInfos.open(m_exc.Line.IDREF, m_exc.CMD.IDOUTLET, m_exc.CMD.IDSTATUT, cleRfDn)

        ' A disabled repair-type combo makes the window open on the vendor tab, preset to the
        ' vendor already on the line.
        If Not Me.cbx_repairtypes.Enabled Then
            Me.m_frmPNInfos.TabControl1.SelectedTab = Me.m_frmPNInfos.Tab_Vendor
            ' Affichage des information du Tiers trouvé dans ERP
            Me.m_frmPNInfos.setIDVendor(m_exc.Line.IDTIERS_FOUR)


        End If



        ' Only OK applies the chosen result. Any other answer leaves the line untouched.
        If (Me.m_frmPNInfos.ShowDialog = System.Windows.Forms.DialogResult.OK) Then
            Me.setPNInfosResult(Me.m_frmPNInfos.Result)
        End If

    End Sub
    ''' <summary>
    ''' Applies a stock or vendor choice to the line and moves the exchange type to match. A stock
    ''' result links the line to a stock line and its condition. A vendor result removes that link
    ''' and records the vendor instead. An unknown result type throws.
    ''' </summary>
    Private Sub setPNInfosResult(ByVal result As CPNInfosExc_Result)
        Dim resStock As CPNInfosExc_ResultStock
        Dim resVendor As CPNInfosExc_ResultVendor

        Select Case result.TypeResult
            Case CPNInfosExc_Result.ETypeResult.Stock
                resStock = result
                m_exc.Line.IDLGNE = resStock.Result.IDLGNE
                m_exc.Line.IDCOND = resStock.Result.IDCOND
                m_exc.Line.CONDITION = resStock.Result.COND

                ' Types numbered below ExcClient_FlatCostStock are treated as the flat family and
                ' become FlatStock; all others become FlatCostStock. A document already at
                ' FlatCostStock is not below it, so it stays in the cost family.
                If m_exc.CMD.IDEXCTYPE < CConstantesManager.getInstance.ExcClient_FlatCostStock Then
                    m_exc.CMD.IDEXCTYPE = CConstantesManager.getInstance.ExcClient_FlatStock
                Else
                    m_exc.CMD.IDEXCTYPE = CConstantesManager.getInstance.ExcClient_FlatCostStock
                End If
                ' The strategy is chosen again from the new type because the title and behaviour
                ' come from it. ResetBindings then makes the line controls show the new values.
                Me.m_strat = CExcClient_Strategy.getStrategyByIDExcType(Me)
                Me.Bind_Line.ResetBindings(False)

            Case CPNInfosExc_Result.ETypeResult.Vendor
                resVendor = result

                ' Clearing IDLGNE detaches the line from any stock line that an earlier stock
                ' choice set.
                m_exc.Line.SetIDLGNENull()
                m_exc.Line.IDCOND = resVendor.idCond
                m_exc.Line.IDTIERS_FOUR = resVendor.idTiers
                m_exc.Line.CONDITION = resVendor.Cond
                ' Called once the vendor is on the line, so the repair address follows the new
                ' vendor.
                Me.updateRepairAddress()

                If m_exc.CMD.IDEXCTYPE < CConstantesManager.getInstance.ExcClient_FlatCostStock Then
                    m_exc.CMD.IDEXCTYPE = CConstantesManager.getInstance.ExcClient_FlatVendor
                Else
                    m_exc.CMD.IDEXCTYPE = CConstantesManager.getInstance.ExcClient_FlatCostVendor
                End If

                Me.m_strat = CExcClient_Strategy.getStrategyByIDExcType(Me)
                Me.Bind_Line.ResetBindings(False)
            Case Else
                Throw New System.Exception
        End Select

        ' Refreshed last, after the strategy may have changed.
        Me.setTitle()
    End Sub


    Public Overrides ReadOnly Property CanBePrint()
        Get
            Return True
        End Get
    End Property
    Public Overrides Function get_CanBeCancel() As Object
        Return True
    End Function

    ''' <summary>
    ''' Does nothing when the document was opened for modification. Otherwise it closes the document
    ''' in the database, reloads it so the form shows the closed state, and refreshes the linked
    ''' documents of the selected status control. All of this runs under the wait cursor.
    ''' </summary>
    Public Overrides Sub CancelDocument()
        If Me.Doc.ModeOuverture <> SPM_Core.Module1.ModeOuverture.Modify Then
            Module1.DebutAttente()
            SPM_Core.Module1.rs_ExchangeClient.ClotureDocument(Me.m_exc.IDDocument)
            Me.loadDocument(Me.m_exc.IDDocument)
            Me.Usr_Exc_Status1.SelectedUsrStatus.refreshLinkedDoc()
            Module1.FinAttente(False)
        End If
    End Sub

    Public Overrides Sub PrintDocument()
        ' Printing is refused while changes are unsaved, when there is no line, and for a document
        ' where isReq is set. Each refusal shows its own message.
        If Not Me.showSaveMessage() Then Exit Sub
        If Me.m_exc.Ligne Is Nothing Then
            MessageBox.Show(GetLocalStr("Repair_MustHaveLineBeforePrint"), Me.m_strat.getTitle(), MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        Else
            If Not m_exc.isReq Then
                CPrinter.PrintWithTraces(New CExcClientPrinter(Me, Me.m_exc))
            Else
                MessageBox.Show(GetLocalStr("Exc_CantPrintReq"), Me.m_strat.getTitle(), MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            End If
        End If

    End Sub


#Region "RFDN"
    ''' <summary>
    ''' Also reached by double-clicking the grid, with Nothing arguments. It reads the row of the
    ''' first selected cell. The rf column tells receipts from deliveries: receipts open by idrece,
    ''' deliveries by idexp.
    ''' </summary>
    Private Sub ctx_rfdn_open_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_rfdn_open.Click
        ' determination du doctype
        Dim isRfdn As Boolean = CBool(Me.grid_rfdn.Rows(Me.grid_rfdn.SelectedCells(0).RowIndex).Cells("rf").Value)
        Dim idDoc As Integer

        If isRfdn Then
            idDoc = Me.grid_rfdn.Rows(Me.grid_rfdn.SelectedCells(0).RowIndex).Cells("idrece").Value
            FRM_RECEIPT.open(idDoc)
        Else
            idDoc = Me.grid_rfdn.Rows(Me.grid_rfdn.SelectedCells(0).RowIndex).Cells("idexp").Value
            FRM_DELIVERY.open(idDoc)
        End If
    End Sub

#End Region


    ''' <summary>
    ''' Shows the must-save message and returns False when m_exc holds unsaved changes.
    ''' PrintDocument uses it as a guard.
    ''' </summary>
    Public Function showSaveMessage() As Boolean
        Dim res As Boolean = True
        If m_exc.isModified Then
            MessageBox.Show(GetLocalStr("Error_MustSave"), Me.m_strat.getTitle(), MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            res = False
        End If
        Return res
    End Function

    Private Sub BTN_NUMBER_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_NUMBER.Click
        ' Asks for an order number format for the client exchange subtype on the header site.
        ' FRM_SELECTFORMAT_Closing reads the answer.
        Dim frm As New FRM_SelectFormat(FRM_SelectFormat.TypeDeDoc.Order, FRM_SelectFormat.SousTypeDeDoc.ExcClient, CBX_SITE.SelectedValue)
        frm.MdiParent = Me.MdiParent
        frm.FenetreParent = Me
        AddHandler frm.Closing, AddressOf FRM_SELECTFORMAT_Closing
        frm.Open()
    End Sub

    Private Sub FRM_SELECTFORMAT_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim frm As FRM_SelectFormat = sender
        ' getNumber(0), (1) and (2) give the number ID, the number text and the format ID. Only a
        ' Yes result stores them and shows the number.
        If frm.DialogResult = System.Windows.Forms.DialogResult.Yes Then
            m_exc.CMD.IDNUMDOC = frm.getNumber(0)
            m_exc.CMD.NUMDOC = frm.getNumber(1)
            m_exc.CMD.IDFORMAT = frm.getNumber(2)
            Me.TBX_NUMBER.Text = m_exc.CMD.NUMDOC
        End If
    End Sub

    Private Sub tab_CartoucheBas_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tab_CartoucheBas.SelectedIndexChanged
        ' Selecting a tab passes False. The history grid is therefore read only when its binder is
        ' first created, and the invoice grid only when its binder does not exist yet.
        If Me.tab_CartoucheBas.SelectedTab Is Me.tab_history Then
            Me.tab_CartoucheBas.Invalidate()
            Me.loadRFDNTab(False)
        ElseIf Me.tab_CartoucheBas.SelectedTab Is Me.tab_invoice Then
            Me.tab_CartoucheBas.Invalidate()
            Me.loadInvoiceTab(False)
        End If
    End Sub
    Private Sub ctx_Invoices_View_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctx_Invoices_View.Click
        ' Any exception, including one from an empty selection, ends the handler without a
        ' message. The invoice window is shown only when open returns True.
        Try
            Dim idDoc As Integer = Me.grid_Invoices.Rows(Me.grid_Invoices.SelectedCells(0).RowIndex).Cells("idFacture").Value
            Dim frm As New frm_customerInvoice
            frm.IDFacture = idDoc
            frm.MdiParent = m_MDI
            If frm.open Then
                frm.Show()
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub grid_Invoices_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grid_Invoices.CellDoubleClick
        Me.ctx_Invoices_View_Click(Nothing, Nothing)
    End Sub
    Private Sub grid_rfdn_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grid_rfdn.CellMouseDoubleClick
        Me.ctx_rfdn_open_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Returns True when the customer reference is null or empty, or when no other document uses
    ''' it. Otherwise the user must confirm with OK, and Cancel returns False. The current document
    ''' is passed so that it is left out of the search.
    ''' </summary>
    Protected Overrides Function verifRefClient() As Boolean

        If m_exc.CMD.IsREFCUSTOMERNull Then
            Return True
        Else


            If (m_exc.CMD.REFCUSTOMER = "") Then
                Return True
            Else
                Dim list As ArrayList = rs_RepairReq.verifRefClient(m_exc.CMD.REFCUSTOMER, m_exc.IDDocument)
                If list Is Nothing Then
                    Return True
                Else
                    Dim strFactId As String

                    ' The IDs are joined with ", " and the trailing separator is then cut. For
                    ' example, IDs 12 and 15 give "12, 15, ", which becomes "12, 15". That text
                    ' replaces $REQ$ in the warning message.
                    For Each str As String In list
                        ' boucle for each sur tous les ID
                        strFactId = strFactId + str + ", "

                    Next

                    'supprimer la dernière virgule
                    strFactId = strFactId.Remove(strFactId.LastIndexOf(","), 2)

                    Dim msg As String = GetLocalStr("Message_Prevent_multiple_order").Replace("$refclient$", m_exc.CMD.REFCUSTOMER).Replace("$REQ$", strFactId)
                    If MessageBox.Show(msg, GetLocalStr("Title_Warning"), MessageBoxButtons.OKCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1) = DialogResult.OK Then
                        Return True
                    Else
                        Return False
                    End If

                End If
            End If

        End If

    End Function


    ' #INC0000973 
    Private Sub ctx_generateInvoice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_generateInvoice.Click
        ' Reads the current row of the binder's binding source. Its IDEXP, the delivery ID, is
        ' what the invoice is generated from.
        Dim rowCourant As DataRowView = m_gbRfDn.Bind.Current
        Dim row As DTS_Exc_RFDN.TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_Row = rowCourant.Row

        Dim idFret As Integer = row.IDEXP
        FRM_Liste.GenerateInvoice(idFret)


    End Sub

    Private Sub ctx_rfdn_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctx_rfdn.Opening
        ' With no selected cell the menu does not open, so its handlers never index an empty
        ' selection when reached through the menu.
        If Me.grid_rfdn.SelectedCells.Count = 0 Then
            e.Cancel = True
            Exit Sub
        End If
        ' determination du doctype
        Dim isRfdn As Boolean = CBool(Me.grid_rfdn.Rows(Me.grid_rfdn.SelectedCells(0).RowIndex).Cells("rf").Value)
        Dim idDoc As Integer

        ' Invoice generation is offered only for delivery rows, where rf is false.
        If isRfdn Then
            ctx_generateInvoice.Enabled = False
        Else
            ctx_generateInvoice.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' A negative markup flags the percent label and asks the user whether to continue. Yes gives
    ''' AlertOK; No and Cancel give AlertNotOK. Text that is not a number, or a markup of zero or
    ''' more, returns res as declared.
    ''' </summary>
    Public Function checkMarkup() As eResultatValidation
        Dim mk As Decimal
        Dim res As eResultatValidation
        If Decimal.TryParse(Me.tbx_markup.Text, mk) Then
            If mk < 0 Then
                AlertProvider.SetError(Me.lbl_percent, GetLocalStr("Error_NegativeMarkUp"))

                Dim msgErr As String = "- " + GetLocalStr("Error_NegativeMarkUp")
                Dim rep As Boolean = Windows.Forms.MessageBox.Show(GetLocalStr("Error_CheckingData") + vbCrLf + vbCrLf + msgErr + vbCrLf + vbCrLf + GetLocalStr("Error_Continue"), _
                    Me.getTitleHeader(), _
                    MessageBoxButtons.YesNoCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes
                If Not rep Then
                    res = eResultatValidation.AlertNotOK
                Else
                    res = eResultatValidation.AlertOK
                End If
            End If
        End If
        Return res
    End Function

    Private Sub btn_certif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_certif.Click
        Dim ck As CCert = EXC.Certif
        ' The certificate editor opens on the current certificates with the form's open mode. OK
        ' stores its result in m_exc and refreshes the certificate box.
        Using frm As New frm_certifs(ck, ModeOuverture, False)
        If (frm.ShowDialog = System.Windows.Forms.DialogResult.OK) Then
            m_exc.Certif = frm.Certif
            setCertifs()

        End If
        End Using
    End Sub
    ' Certifs en plusieurs parties
    Private Sub setCertifs()
        tbx_certif.Certif = m_exc.Certif
    End Sub


#Region "Prix"
    ''' <summary>
    ''' The header currency is the total currency of the price calculation and of the labels.
    ''' </summary>
    Private Sub CBX_CURRENCY_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBX_CURRENCY.SelectedValueChanged
        m_calcul.IdDeviseTotal = CBX_CURRENCY.SelectedValue
        updateLabelsDevises()
    End Sub

    Private Sub cbx_tva_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbx_tva.SelectedValueChanged
        ' Setting IdTVA lets the calculator recompute with the new rate. Its PropertyChanged then
        ' refreshes the bound boxes.
        m_calcul.IdTVA = CInt(cbx_tva.SelectedValue)
    End Sub

    Private Sub dtp_exchangeratedate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtp_exchangeratedate.ValueChanged
        m_calcul.ExchangeRateDate = dtp_exchangeratedate.Value
    End Sub

    ''' <summary>
    ''' The purchase currency goes to the calculation even while loading; the line takes it only
    ''' for a user change.
    ''' </summary>
    Private Sub IDDEVISEAComboBox_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles IDDEVISEAComboBox.SelectedValueChanged
        m_calcul.IdDeviseA = CInt(IDDEVISEAComboBox.SelectedValue)
        If Doc.ChargementEnCours OrElse m_exc.Ligne Is Nothing Then Return
        m_exc.Line.IDDEVISEA = CInt(IDDEVISEAComboBox.SelectedValue)
    End Sub

    Private Sub IDDEVISEVComboBox_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles IDDEVISEVComboBox.SelectedValueChanged
        ' The sale currency goes only to the calculator, unlike the purchase currency, which is
        ' also written to the line.
        m_calcul.IdDeviseV = CInt(IDDEVISEVComboBox.SelectedValue)
    End Sub

    Private Sub PRIXUNITATextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PRIXUNITATextBox.TextChanged
        Dim prix As Decimal = 0
        ' Only a number reaches the calculation, and only when it differs from the price it holds.
        If Decimal.TryParse(PRIXUNITATextBox.Text, prix) AndAlso m_calcul.PrixA <> prix Then
            m_calcul.PrixA = prix
        End If
    End Sub

    Private Sub PRIXUNITVTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PRIXUNITVTextBox.TextChanged
        Dim prix As Decimal = 0
        ' Every number typed here reaches the calculator, even when it is unchanged. This is why
        ' m_calcul_PrixVenteChanged detaches this handler while it writes.
        If Decimal.TryParse(PRIXUNITVTextBox.Text, prix) Then
            m_calcul.PrixV = prix
        End If
    End Sub

    Private Sub tbx_frais_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbx_frais.TextChanged
        ' A change to the fee text triggers a recalculation of the totals.
        m_calcul.calculTotaux()
    End Sub

    Private Sub m_calcul_PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles m_calcul.PropertyChanged
        ' Mono's BindingSource does not pass the calculator's changes on to the total, VAT and markup boxes.
        Bind_Calcul.ResetBindings(False)
    End Sub

    ''' <summary>
    ''' The computed sale price goes into the line. The text box handler is taken off meanwhile so
    ''' that the bound text box does not send the same value back to the calculation.
    ''' </summary>
    Private Sub m_calcul_PrixVenteChanged(ByVal value As Decimal) Handles m_calcul.PrixVenteChanged
        ' With no line there is nowhere to store the sale price.
        If m_exc.Ligne Is Nothing Then Return
        RemoveHandler PRIXUNITVTextBox.TextChanged, AddressOf PRIXUNITVTextBox_TextChanged
        m_exc.Line.PRIXUNITV = value
        ' EndEdit commits the new price to the line row before the handler is attached again.
        Me.Bind_Line.EndEdit()
        AddHandler PRIXUNITVTextBox.TextChanged, AddressOf PRIXUNITVTextBox_TextChanged
    End Sub

    Private Sub btn_miscCosts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_miscCosts.Click
        ' The cost window gets the header currency, its label text and the exchange rates for the
        ' chosen date. Converting through ToShortDateString and back drops the time part of the
        ' date.
        Dim fm As New FRM_Cost(CInt(CBX_CURRENCY.SelectedValue), lbl_Devise1.Text, getExchangeRates(CDate(dtp_exchangeratedate.Value.ToShortDateString)))
        fm.FenetreParent = Me
        fm.MdiParent = m_MDI
        fm.Mode = FRM_Cost.type_fenetre.AFFICHAGE
        ' Existing fees are shown for editing. frm_cost_closing applies the result.
        If Not m_exc.FraisManager.Frais Is Nothing Then
            fm.GetSetFrais = m_exc.FraisManager.Frais
        End If
        AddHandler fm.FormClosing, AddressOf frm_cost_closing
        fm.open()
    End Sub
#End Region

    ''' <summary>
    ''' Opens the part of the line for viewing.
    ''' </summary>
    Private Sub btn_choosepn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_choosepn.Click
        ' With no line or no part yet, the user picks one with choosePN instead of viewing one.
        If m_exc.Ligne Is Nothing OrElse m_exc.Line.IsIDREFNull Then
            choosePN()
            Exit Sub
        End If
        DebutAttente()
        Dim frm As New FRM_PN
        frm.IDPN = m_exc.Line.IDREF
        frm.MdiParent = m_MDI
        If frm.open Then
            frm.Show()
        End If
        FinAttente()
    End Sub

#Region "Onglets des documents liés"

    ''' <summary>
    ''' The receipts and deliveries of the document, read again when force is set.
    ''' </summary>
    Private Sub loadRFDNTab(Optional ByVal force As Boolean = False)
        ' The first call creates the binder and selection manager and forces a read. Later calls
        ' reload only when force is passed.
        If m_gbRfDn Is Nothing Then
            DebutAttente()
            m_gbRfDn = New CGridBinderSPM(m_exc.SpiderGridIds.IdRFDNTab, grid_rfdn)
            m_sel = New CDatagridviewSelectionManager(grid_rfdn)
            FinAttente(False)
            force = True
        End If
        If force Then m_gbRfDn.setDataSource(rs_ExchangeClient.getRFDNListe(m_exc.CMD.ID))
    End Sub

    ''' <summary>
    ''' The invoices of the document, their status translated; read again when force is set.
    ''' </summary>
    Private Sub loadInvoiceTab(Optional ByVal force As Boolean = False)
        ' Unlike the history tab, force here rebuilds the binder and selection manager as well as
        ' reloading the data. The STATUT column is translated before the data is bound.
        If m_gbInvoice Is Nothing OrElse force Then
            DebutAttente()
            m_gbInvoice = New CGridBinderSPM(m_exc.SpiderGridIds.idInvoice, grid_Invoices)
            m_selInvoice = New CDatagridviewSelectionManager(grid_Invoices)
            Dim ds As DTS_Rep_Invoice = rs_ExchangeClient.getInvoices(m_exc.CMD.ID)
            CDatasetTranslator.getInstance.translate(ds.TBL_VREP_FACTURECMDCLIENT, "STATUT")
            m_gbInvoice.setDataSource(ds)
            FinAttente(False)
        End If
    End Sub

    ''' <summary>
    ''' While the document is created, the repair address is the one of the vendor of the line.
    ''' </summary>
    Private Sub updateRepairAddress()
        ' Does nothing without a line or without a vendor on it.
        If m_exc.Ligne IsNot Nothing AndAlso Not m_exc.Line.IsIDTIERS_FOURNull Then UsR_RepairAddress1.setByTiers(m_exc.Line.IDTIERS_FOUR)
    End Sub

#End Region

End Class
