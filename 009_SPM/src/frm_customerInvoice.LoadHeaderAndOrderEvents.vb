' Drives the customer invoice and credit note window: it loads the header, reacts to edits of
' header fields, and manages the linked orders and the invoice line grid. The Facture object is
' the model that the handlers write into. Two flags are shared by almost every handler.
' ChargementEnCours is raised for the whole of the Load sequence, so filling controls from code
' does not count as a user edit. Changement records that the user has edited something, and it
' decides whether a save question is asked at closing or before a credit note is opened. Lookup
' windows are opened without blocking, report back through their Closing handlers, and are kept in
' FenetresEnfants so they are closed before this window.
Imports TalvoVia
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread

Partial Public Class frm_customerInvoice
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument

    ' spread

    Private Sub FRM_CustomerInvoice_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    End Sub
    ''' <summary>
    ''' Looks through the sibling MDI children for another invoice window showing the same IDFacture
    ''' with the same m_flagCN. If one is found, this instance is disposed, the existing window is
    ''' brought forward (restored if minimized), and the function returns False, so the caller must
    ''' not use this instance any further. Otherwise the form is shown and True is returned.
    ''' MdiParent must be set before the call, because the loop reads its MdiChildren.
    ''' </summary>
    Public Function open() As Boolean

        Dim FormTrouve As Form
        Dim FactureTrouvee As frm_customerInvoice

        For Each FormTrouve In Me.MdiParent.MdiChildren
            ' This instance is excluded from the match because it can itself appear among the
            ' children once its MdiParent is set.
            If TypeOf FormTrouve Is frm_customerInvoice And Not FormTrouve Is Me Then
                FactureTrouvee = FormTrouve
                ' Both the ID and the credit-note flag must match, so an invoice and a credit note
                ' are never taken for each other.
                If FactureTrouvee.Facture.IDFacture = Facture.IDFacture And FactureTrouvee.m_flagCN = m_flagCN Then
                    FormTrouve = Nothing
                    ' The instance is disposed before the other window is activated, which is why
                    ' the caller receives False and must drop its reference.
                    Me.Dispose()
                    FactureTrouvee.Activate()
                    If FactureTrouvee.WindowState = FormWindowState.Minimized Then
                        FactureTrouvee.WindowState = FormWindowState.Normal
                    End If
                    Return False
                End If
            End If
        Next
        FormTrouve = Nothing

        Me.Show()
        Return True

    End Function

    ''' <summary>
    ''' Given to the customer box at load as a callback, so the customer lookup always uses the site
    ''' selected at that moment; SelectedValue is converted implicitly to Integer.
    ''' </summary>
    Private Function getIDSite() As Integer
        Return CBX_SITE.SelectedValue
    End Function
    ''' <summary>
    ''' The three modes are added in a fixed order, so a selected index of 0, 1 or 2 maps to sale,
    ''' gross revenue and net revenue.
    ''' </summary>
    Private Sub initModeCompensationCombo()
        cbx_optioncalculinvoice.Items.Clear()
        cbx_optioncalculinvoice.Items.Add(GetLocalStr(CModeCompensation.OnSale.HeaderResx))
        cbx_optioncalculinvoice.Items.Add(GetLocalStr(CModeCompensation.OnGrossRevenue.HeaderResx))
        cbx_optioncalculinvoice.Items.Add(GetLocalStr(CModeCompensation.OnNetRevenue.HeaderResx))
    End Sub
    ''' <summary>
    ''' The data source is bound before SelectedValue is set so the saved type can be matched. At
    ''' load this runs while ChargementEnCours is True, so the SelectedValueChanged handler neither
    ''' writes back to Facture nor marks a change.
    ''' </summary>
    Private Sub initTypeFacture()
        Bind_TypeFacture.DataSource = DonneesStandard.TypesFactureRRQ
        cbx_typefacture.SelectedValue = facture.idTypeDoc
    End Sub
    ''' <summary>
    ''' Child windows close first. If any child ends with Abort, the close is cancelled and this
    ''' form also reports Abort, which is the same signal this handler checks on its own children.
    ''' </summary>
    Private Sub FRM_CustomerInvoice_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim Fenetre As Form
        Dim Reponse As System.Windows.Forms.DialogResult

        For Each Fenetre In FenetresEnfants
            Fenetre.Activate()
            Fenetre.Close()
            If Fenetre.DialogResult = System.Windows.Forms.DialogResult.Abort Then
                e.Cancel = True
                Me.DialogResult = System.Windows.Forms.DialogResult.Abort
                Exit Sub
            End If
        Next

        ' Leaves cell edit mode so that a value still being typed in the grid is committed before
        ' Changement is checked.
        FPS_INVOICE.EditMode = False

        'Normalement il faudrait normalement demander si l'utilisateur désire vraiment annuler les dernières modifications
        'à la place à chaque changement on met le bouton save enabled puis à l'enregistrement on le remet à false
        If Changement Then
            ' No is preset as the result. Answering No therefore closes without saving and reports
            ' No. Yes with a successful save reports Yes. Yes with a failed save, or Cancel, keeps
            ' the window open and reports Abort.
            Me.DialogResult = System.Windows.Forms.DialogResult.No
            Reponse = Windows.Forms.MessageBox.Show(ressource.GetString("Question_SaveBeforeClosing"), ressource.GetString("Title_CustomerInvoice"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

            If Reponse = Windows.Forms.DialogResult.Yes Then
                If Not EnregistreInvoice(False) Then
                    e.Cancel = True
                    Me.DialogResult = System.Windows.Forms.DialogResult.Abort
                Else
                    Me.DialogResult = System.Windows.Forms.DialogResult.Yes
                End If
            ElseIf Reponse = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
                Me.DialogResult = System.Windows.Forms.DialogResult.Abort
            End If
        End If
    End Sub
    ''' <summary>
    ''' One handler serves several header fields; a change is counted only outside loading, because
    ''' Load fills these same controls from code.
    ''' </summary>
    Private Sub Changement_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DTP_STARTINGDATE.ValueChanged, DTP_DATEOFPAYMENT.ValueChanged, CBX_PAYMENTMODE.SelectedIndexChanged, TBX_CUSTOMERREF.TextChanged, CBX_DELAY_PAYMENT.SelectedIndexChanged, TBX_TRAY.TextChanged, TBX_NRVAT.TextChanged
        If Not ChargementEnCours Then
            Changement = True
        End If
    End Sub
    ''' <summary>
    ''' Site and number edits count as changes only when the window is not in Lecture mode and not
    ''' loading.
    ''' </summary>
    Private Sub Change_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBX_SITE.SelectedIndexChanged, TBX_NUMBER.TextChanged
        If Not m_ModeOuverture = SPM_Core.Module1.ModeOuverture.Lecture Then
            If Not ChargementEnCours Then
                Changement = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' A new site invalidates the customer: the bank list is rebound for that site, and the
    ''' customer text and IDTiers are cleared. Orders cannot be added until a customer is chosen
    ''' again, because the add handler refuses IDTiers 0.
    ''' </summary>
    Private Sub cbx_site_changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBX_SITE.SelectedIndexChanged
        If Not ChargementEnCours Then
            bindBank()
            TBX_CUSTOMER.Text = ""
            facture.IDTiers = 0
        End If
    End Sub

    Private Sub Changement_DateCaptured(ByVal sender As Object, ByVal e As System.EventArgs) Handles DTP_DATE.ValueChanged
        Dim IDLigne As Integer
        Dim Ligne As Integer
        If Not ChargementEnCours Then
            ' Index 1 of the exchange-rate-date option means the lines follow the invoice date, so
            ' each line is updated with the new date.
            If CBX_OPTIONEXCHANGERATEDATE.SelectedIndex = 1 Then
                'Modification des cours de change
                For Ligne = 0 To FPS_INVOICE_Sheet1.Rows.Count - 1
                    ' The INDEX column holds the line's position in facture.Lignes; this is how a
                    ' grid row is mapped to its model line.
                    IDLigne = FPS_INVOICE_Sheet1.Cells(Ligne, SAVE_FPS_COL_INVOICE_INDEX).Value
                    UpdateColonneFromDateTauxChange(Ligne, IDLigne, DTP_DATE.Value)
                Next
            End If
            Changement = True
            ' The starting date follows the invoice date. Setting it raises its own ValueChanged,
            ' which only marks the change again.
            DTP_STARTINGDATE.Value = DTP_DATE.Value
        End If
    End Sub
    Private Sub RTB_NOTE_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RTB_NOTE.TextChanged
        If Not ChargementEnCours Then
            Changement = True
        End If
        ' Tooltips are refreshed on every change, including those made during loading.
        MiseAJourInfosBulle()
    End Sub
    Private Sub CBX_CURRENCY_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBX_CURRENCY.SelectedIndexChanged
        Dim Ligne As Integer
        ' The currency labels are updated even while loading, so the totals show the loaded
        ' currency.
        LBL_TOTALAMOUNT_ET_CURRENCY.Text = CBX_CURRENCY.Text
        LBL_TOTALAMOUNT_IT_CURRENCY.Text = CBX_CURRENCY.Text
        LBL_TOTALPAID_ET_CURRENCY.Text = CBX_CURRENCY.Text
        LBL_TOTALPAID_IT_CURRENCY.Text = CBX_CURRENCY.Text
        LBL_DUETOTAL_ET_CURRENCY.Text = CBX_CURRENCY.Text
        LBL_DUETOTAL_IT_CURRENCY.Text = CBX_CURRENCY.Text

        ' Outside loading, every payment row takes the new currency text and the totals are
        ' recomputed.
        If Not ChargementEnCours Then
            For Ligne = 0 To FPS_PAYMENT_Sheet1.RowCount - 1
                FPS_PAYMENT_Sheet1.Cells(Ligne, Constantes.FPS_COL_CUSTOMERINVOICE_PAYMENT_CURRENCY).Value = CBX_CURRENCY.Text
            Next
            CalculMontantTotalHT()
            Changement = True
        End If
        ' A bank is bound only when the invoice has none yet.
        If facture.BankInfos Is Nothing Then
            bindBank()
        End If
    End Sub
    Private Function getTypeDoc() As frm_selectFormat.SousTypeDeDoc
        ' The credit-note flag selects the numbering sub-type offered by the format selector.
        If m_flagCN = True Then
            Return frm_selectFormat.SousTypeDeDoc.CNClient
        Else
            Return frm_selectFormat.SousTypeDeDoc.FactureClient
        End If
    End Function
    Private Sub BTN_NUMBER_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTN_NUMBER.Click
        Dim frmSelect As frm_selectFormat

        ' Génération du prochain numéro de facture
        frmSelect = New frm_selectFormat(SPM.frm_selectFormat.TypeDeDoc.Order, getTypeDoc, CBX_SITE.SelectedValue)
        frmSelect.MdiParent = Me.MdiParent
        frmSelect.FenetreParent = Me
        AddHandler frmSelect.Closing, AddressOf FRM_SELECTFORMAT_Closing
        If frmSelect.Open Then FenetresEnfants.Add(frmSelect)

    End Sub
    Private Sub FRM_SELECTFORMAT_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ' getNumber returns, by position, the number's ID, the number text and the format ID.
        ' Putting the text into TBX_NUMBER fires Change_TextChanged, which marks the change.
        If CType(sender, frm_selectFormat).DialogResult = Windows.Forms.DialogResult.Yes Then
            facture.IDNumDoc = CType(sender, frm_selectFormat).getNumber(0)
            facture.Numero = CType(sender, frm_selectFormat).getNumber(1)
            facture.IDFormat = CType(sender, frm_selectFormat).getNumber(2)
            TBX_NUMBER.Text = facture.Numero
        End If
    End Sub
    ''' <summary>
    ''' Reads facture.IDTiers, which FRM_LISTE_CUSTOMER_Closing sets just before the call, and fills
    ''' the payment delay, payment mode, VAT, VAT number and currency from the customer's stored
    ''' data.
    ''' </summary>
    Private Sub SetClient(ByVal idTiers As Integer)
        Dim oItem As Object

        InitSafetyCaf()

        Dim dataCustomer As RSCustomer.CustomerSubInfo = webCustomer.getInfosDiversClient(facture.idTiers)

        ' On an Integer, "= Nothing" means 0, so an ID of 0 counts as no preference and leaves the
        ' combo as it is.
        If Not dataCustomer.IDDelaisPaiement = Nothing Then
            ' Each item is selected in turn until SelectedValue matches. For values 10, 20 and 30
            ' with 20 wanted, the combo passes through 10 and stops on 20. With 40 wanted, it ends
            ' on 30, the last item. Each intermediate selection raises the combo's change
            ' handlers.
            For Each oItem In CBX_DELAY_PAYMENT.Items
                CBX_DELAY_PAYMENT.SelectedItem = oItem
                If CBX_DELAY_PAYMENT.SelectedValue = dataCustomer.IDDelaisPaiement Then Exit For
            Next
        End If
        If Not dataCustomer.IDModePaiment = Nothing Then
            For Each oItem In CBX_PAYMENTMODE.Items
                CBX_PAYMENTMODE.SelectedItem = oItem
                If CBX_PAYMENTMODE.SelectedValue = dataCustomer.IDModePaiment Then Exit For
            Next
        End If
        If Not dataCustomer.IDTVA = Nothing Then
            ' For VAT, each intermediate selection also raises CBX_VAT_SelectedIndexChanged, so
            ' the totals are recomputed on the way to the match.
            For Each oItem In CBX_VAT.Items
                CBX_VAT.SelectedItem = oItem
                If CBX_VAT.SelectedValue = dataCustomer.IDTVA Then Exit For
            Next
        End If

        TBX_NRVAT.Text = dataCustomer.NrTVA

        ' Only the customer's first currency is applied.
        If dataCustomer.Devises IsNot Nothing AndAlso Not dataCustomer.Devises(0) = Nothing Then
            For Each oItem In CBX_CURRENCY.Items
                CBX_CURRENCY.SelectedItem = oItem
                If CBX_CURRENCY.SelectedValue = dataCustomer.Devises(0) Then Exit For
            Next
        End If

    End Sub
    ''' <summary>
    ''' Callback of the customer box: the chosen customer is stored and marked as a change before
    ''' its dependent fields are filled.
    ''' </summary>
    Private Sub FRM_LISTE_CUSTOMER_Closing(ByVal idTiers As Integer)

        Changement = True
        facture.IDTiers = idTiers
        SetClient(facture.idTiers)


    End Sub
    Private Sub CBX_VAT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBX_VAT.SelectedIndexChanged
        If Not ChargementEnCours Then
            ' Outside loading, a VAT change recomputes, in sequence, the total including tax, the
            ' paid amount and the due amount.
            CalculMontantTotalTTC()
            CalculMontantPayeHT()
            CalculMontantDuTTC()
            Changement = True
        End If

    End Sub


    Private Sub PCT_PRINTCOC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Printing needs a saved invoice, that is, a non-zero IDFacture.
        If facture.IDFacture <> 0 Then
            Dim f_report_select As Frm_SelectOnlyReport
            Dim Err As FRM_Erreur
            Dim subreport2DS As DataSet
            Dim printer As String

            Try

                f_report_select = New Frm_SelectOnlyReport("COC")
                If f_report_select.ShowDialog = DialogResult.OK AndAlso f_report_select.FileName <> "" Then
                    DebutAttente()

                    Dim rpt As New CrystalDecisions.CrystalReports.Engine.ReportDocument
                    rpt.Load(f_report_select.FileName)

                    ' The report data comes from the invoice service for this invoice ID and its
                    ' send version.
                    subreport2DS = webCustomerInvoice.getPrintInfos(New Integer() {Facture.IDFacture}, Facture.InfosEnvoi.NumVersion)
                    rpt.SetDataSource(subreport2DS)

                    printer = f_report_select.GetPrinter

                    ' With no printer chosen, the report is previewed. The preview window keeps
                    ' the report open, so it is not closed or disposed here.
                    If printer Is Nothing Then

                        Dim MyForm As FRM_Report
                        MyForm = New FRM_Report(ressource.GetString("Title_Invoice"))
                        MyForm.MdiParent = MdiParent
                        MyForm.FenetreParent = Me
                        MyForm.CRV_Viewer.ReportSource = rpt
                        MyForm.ExportFileName = Facture.Numero
                        MyForm.Show()

                    Else
                        rpt.PrintOptions.PrinterName = printer
                        ' Prints one copy, uncollated; start and end pages of 0 mean all pages in
                        ' Crystal Reports. The report is then closed and disposed.
                        rpt.PrintToPrinter(1, False, 0, 0)
                        rpt.Close()
                        rpt.Dispose()
                    End If

                End If

                f_report_select.Dispose()
            Catch ex As Exception
                If f_report_select IsNot Nothing Then f_report_select.Dispose()
                ' The error form shows the message followed by the stack trace.
                Err = New FRM_Erreur(ressource.GetString("Error_GettingReport"), ex.Message + vbCr + ex.StackTrace, ressource.GetString("Title_Invoice"), FRM_Erreur.MessageErreurIcone.Error)
                Err.ShowDialog()
                Err.Dispose()
            End Try

            FinAttente(False)
        End If
    End Sub

    Private Sub BTN_TRAY_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTN_TRAY.Click
        Dim frmListeBanette As FRM_Liste
        Dim listeBanette As FRM_Liste.ListeBanette

        ' Lists the trays of the current site for the customer invoice sub-type, in single
        ' selection; the choice arrives through FRM_LISTE_TRAY_Closing.
        listeBanette.IDSite = CBX_SITE.SelectedValue
        listeBanette.SubDocType = "BD_CustomerInvoice"
        frmListeBanette = New FRM_Liste(listeBanette, True, FarPoint.Win.Spread.OperationMode.SingleSelect, True, Nothing, True, _
                                -1, True, False, False)

        frmListeBanette.MdiParent = Me.MdiParent
        frmListeBanette.FenetreParent = Me
        AddHandler frmListeBanette.Closing, AddressOf FRM_LISTE_TRAY_Closing
        If frmListeBanette.Open Then FenetresEnfants.Add(frmListeBanette)
    End Sub
    Private Sub FRM_LISTE_TRAY_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim listeCustomer As ArrayList

        ' GetSelectedID returns Nothing when nothing was picked, and the tray is then left as it
        ' was. Otherwise the first row holds the ID at 0, the code at 1 and the description at 2.
        listeCustomer = CType(sender, FRM_Liste).GetSelectedID

        If listeCustomer IsNot Nothing Then
            ' Setting the text fires Changement_TextChanged, so picking a tray marks the change.
            TBX_TRAY.Text = listeCustomer(0)(1)
            ShowToolTip.SetToolTip(TBX_TRAY, listeCustomer(0)(2))
            Facture.IDBanette = listeCustomer(0)(0)
            Facture.DescriptionBanette = listeCustomer(0)(2)
            Facture.Banette = listeCustomer(0)(1)
        End If
    End Sub
    Private Sub CTXMNU_ORDER_VIEW_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_ORDER_VIEW.Click
        ' The document type chooses the form: type 0 opens a requisition from the order ID column,
        ' types 1 and 2 open by the value in column 3, and other types do nothing.
        If facture.idTypeDoc = 0 Then 'Requisition
            Dim requisition As FRM_REQUISITION

            requisition = New FRM_REQUISITION
            requisition.IDRequisition = FPS_ORDERS_Sheet1.Cells(FPS_ORDERS_Sheet1.ActiveRowIndex, Constantes.FPS_COL_CUSTOMERINVOICE_ORDER_IDORDER).Value
            requisition.MdiParent = Me.MdiParent
            requisition.open()

        ElseIf facture.idTypeDoc = 1 Then '"Rep. Req."
            Call CDocMDI.open(Of FRM_RepairReq)(FPS_ORDERS_Sheet1.Cells(FPS_ORDERS_Sheet1.ActiveRowIndex, 3).Value)
        ElseIf facture.idTypeDoc = 2 Then
            Call CDocMDI.open(Of FRM_ExcClient)(FPS_ORDERS_Sheet1.Cells(FPS_ORDERS_Sheet1.ActiveRowIndex, 3).Value)
        End If
    End Sub
    Private Sub CTXMNU_ORDER_ADD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_ORDER_ADD.Click
        ' Orders are always looked up for a customer, so nothing is offered until one is chosen.
        If facture.IDTiers = 0 Then
            MessageBox.Show(GetLocalStr("Customer_Invoice_NoCustomerSelected"), GetLocalStr("Category_CustomerInvoice"), MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Return
        End If


        If facture.idTypeDoc = 0 Then 'Requisition

            Dim critereListeCommande As FRM_Liste.ListeRequisitionFacture
            Dim frm As FRM_Liste
            critereListeCommande.IDTiers = facture.IDTiers
            critereListeCommande.FlgDS = False
            critereListeCommande.FlgIntersite = False
            critereListeCommande.refClient = TBX_CUSTOMER.Text


            ' When orders are already linked, the first one sets the site and the intersite and DS
            ' flags, so new orders match the existing ones. For a DS order, the origin customer,
            ' name and site replace the invoice's own.
            If Not facture.m_InfosCommandes Is Nothing Then
                critereListeCommande.firstReq = 0
                critereListeCommande.IDSite = facture.m_InfosCommandes(0).idSite
                If Not facture.m_InfosCommandes(0).flgDS Then
                    critereListeCommande.FlgIntersite = facture.m_InfosCommandes(0).flgIntersite
                    critereListeCommande.FlgDS = False
                Else
                    critereListeCommande.IDTiers = facture.m_InfosCommandes(0).idClient_Origine
                    critereListeCommande.refClientOrigine = facture.m_InfosCommandes(0).NomClient_origine
                    critereListeCommande.IDSite = facture.m_InfosCommandes(0).idSite_Origine
                    critereListeCommande.FlgIntersite = True
                    critereListeCommande.FlgDS = True
                End If
            Else
                critereListeCommande.firstReq = True
                critereListeCommande.FlgIntersite = False
                critereListeCommande.FlgDS = False
            End If

            ' Extended selection lets several requisitions be added at once. The result arrives
            ' through FRM_LISTE_REQUISITION_Closing, while repair and exchange orders are picked
            ' in modal lists below.
            frm = New FRM_Liste(critereListeCommande, True, FarPoint.Win.Spread.OperationMode.ExtendedSelect, True, Nothing, True, -1, True, False, False)
            frm.MdiParent = Me.MdiParent
            frm.FenetreParent = Me
            AddHandler frm.Closing, AddressOf FRM_LISTE_REQUISITION_Closing

            If frm.Open Then
                FenetresEnfants.Add(frm)
            End If
            Return

        ElseIf facture.idTypeDoc = 1 Then  'Repair requisition

            Dim frm As FRM_DocListe
            Dim ret As DialogResult
            Dim ordersOfInvoice As Generic.List(Of TalvoVia.DTS_rep_ListeRepairReq.TBL_REP_CMDCLIENTRow)
            Dim selectedRows As List(Of DataRow)


            frm = New FRM_DocListe(FRM_DocListe.ETypeNewList.RepairRequisition, FRM_DocListe.EModeListe.Selection)
            frm.setModeRRQToInvoice(facture.IDTiers)

            ordersOfInvoice = New Generic.List(Of TalvoVia.DTS_rep_ListeRepairReq.TBL_REP_CMDCLIENTRow)
            ret = frm.ShowDialog()

            If ret = DialogResult.OK Then

                DebutAttente()
                selectedRows = frm.SelectedRows

                ' Each DataRow is converted implicitly to the typed row of the list; a row from
                ' another table would fail that cast.
                For Each oRow As DataRow In selectedRows
                    ordersOfInvoice.Add(oRow)
                Next

                ' The wait cursor is raised only after the user confirms, and is lowered once the
                ' orders are added.
                frm_liste_RRQ_Closing(ordersOfInvoice)

                FinAttente(False)

            End If

        ElseIf facture.idTypeDoc = 2 Then  'Exchange
            Dim frm As FRM_DocListe
            Dim ret As DialogResult
            Dim ordersOfInvoice As Generic.List(Of TalvoVia.DTS_Exc_ListeCmdClient.TBL_VEXC_LISTECMDCLIENTRow)
            Dim selectedRows As List(Of DataRow)

            frm = New FRM_DocListe(FRM_DocListe.ETypeNewList.ExchangeClientFlat, FRM_DocListe.EModeListe.Selection)
            frm.setModeEXCToInvoice(facture.IDTiers)

            ordersOfInvoice = New Generic.List(Of TalvoVia.DTS_Exc_ListeCmdClient.TBL_VEXC_LISTECMDCLIENTRow)

            ret = frm.ShowDialog

            If ret = DialogResult.OK Then

                DebutAttente()
                selectedRows = frm.SelectedRows

                For Each oRow As DataRow In selectedRows
                    ordersOfInvoice.Add(oRow)
                Next

                frm_liste_EXC_Closing(ordersOfInvoice)

                FinAttente(False)

            End If

        Else
            ' Any document type other than 0, 1 or 2 is rejected with an exception naming the
            ' value.
            Throw New Exception("FRM_CustomerInvoice.CTXMNU_ORDER_ADD_Click: idTypeDoc '" & facture.idTypeDoc & "' non géré.")

        End If


    End Sub
    ''' <summary>
    ''' Collects the selected order rows, selects every invoice line that belongs to one of those
    ''' orders, and lets the line-removal handler do the deletion. Order rows are removed only if
    ''' that handler reports, through Suppression, that lines were removed.
    ''' </summary>
    Private Sub CTXMNU_ORDER_REMOVE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_ORDER_REMOVE.Click
        Dim Ligne As Integer
        Dim Colonne As Integer
        Dim Groupe As Integer
        Dim Selection As ArrayList

        ' Clears the line selection so that only lines of the chosen orders are removed.
        FPS_INVOICE_Sheet1.ClearSelection()
        Selection = New ArrayList()
        ' Each selection block adds all of its rows; blocks at rows 2–3 and row 5 give the list
        ' {2, 3, 5}.
        For Groupe = 0 To FPS_ORDERS_Sheet1.GetSelections.Length - 1
            For Ligne = FPS_ORDERS_Sheet1.GetSelection(Groupe).Row To FPS_ORDERS_Sheet1.GetSelection(Groupe).Row + FPS_ORDERS_Sheet1.GetSelection(Groupe).RowCount - 1
                Selection.Add(Ligne)
            Next
        Next

        If Selection.Count > 0 Then

            For Ligne = 0 To FPS_INVOICE_Sheet1.RowCount - 1
                ' Group header rows are skipped, and their INDEX cell is never read.
                If Not LigneGroupe(Ligne, FPS_INVOICE_Sheet1) Then

                    For Colonne = 0 To Selection.Count - 1
                        If facture.Lignes(CInt(FPS_INVOICE_Sheet1.Cells(Ligne, SAVE_FPS_COL_INVOICE_INDEX).Value)).IDCommande = FPS_ORDERS_Sheet1.Cells(Selection(Colonne), Constantes.FPS_COL_CUSTOMERINVOICE_ORDER_IDORDER).Value Then
                            ' A column of -1 with a count of -1 selects the whole row.
                            FPS_INVOICE_Sheet1.AddSelection(Ligne, -1, 1, -1)
                        End If
                    Next

                End If
            Next

            ' Suppression is set by the line-removal handler and is reset here once the order rows
            ' have been removed.
            CTXMNU_INVOICE_REMOVE_Click(sender, e)

            If Suppression Then
                ' Rows are removed starting from the end of the collected list. The list is sorted
                ' ascending, so deleting a row never shifts a row that is still waiting
                ' to be removed.
                Selection.Sort()
                For Ligne = Selection.Count - 1 To 0 Step -1
                    FPS_ORDERS_Sheet1.RemoveRows(Selection(Ligne), 1)
                Next
                ChangementListeCommande = True
                Changement = True
                Suppression = False
            End If

            ' The selection these entries acted on is gone, so they are disabled until a new
            ' selection is made.
            If CTXMNU_ORDER_VIEW.Visible = True Then CTXMNU_ORDER_VIEW.Enabled = False
            If CTXMNU_ORDER_REMOVE.Visible = True Then CTXMNU_ORDER_REMOVE.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Builds the window: rights decide between modification and consultation (creation stays),
    ''' the invoice is read before the combos that depend on it, and the grids are laid out before
    ''' the lines, costs, payments and orders are shown.
    ''' </summary>
    Private Sub FRM_CustomerInvoice_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DebutAttente()
        ' While this flag is True, change handlers neither mark Changement nor recompute values.
        ChargementEnCours = True

        InitStyle(Me)
        ' Creation mode is kept as it is. Otherwise the rights row labelled
        ' Category_CustomerInvoice decides between modification and consultation, and without such
        ' a row the mode stays as given.
        If m_ModeOuverture <> SPM_Core.Module1.ModeOuverture.Creation Then
            For j As Integer = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(j)("LIBELLE") = "Category_CustomerInvoice" Then
                    If DroitsUtilisateur.Tables("CATEGORIES").Rows(j)("MODIFIER") Then
                        m_ModeOuverture = SPM_Core.Module1.ModeOuverture.Modification
                    Else
                        m_ModeOuverture = SPM_Core.Module1.ModeOuverture.Consultation
                    End If
                End If
            Next j
        End If
        InitChampsObligatoires()
        InitErrorProvider()
        InitMenuExtender(MenuExtender1)
        AfficheIcones()
        InitFormatDateHeure_DTP_Date()
        initModeCompensationCombo()
        ' The customer box gets FRM_LISTE_CUSTOMER_Closing as its result callback and getIDSite as
        ' its site source.
        TBX_CUSTOMER.initControl(AddressOf FRM_LISTE_CUSTOMER_Closing, True, AddressOf getIDSite)

        If m_ModeOuverture <> SPM_Core.Module1.ModeOuverture.Creation Then
            GetGeneralInfos()
        End If
        InitCombos()
        initTypeFacture()
        MiseEnFormeSpread()
        MiseEnFormeSpreadInvoice()
        AppliqueModeLignes(FPS_INVOICE_Sheet1, m_ModeOuverture, eCategories.Category_CustomerInvoice)

        If m_ModeOuverture <> SPM_Core.Module1.ModeOuverture.Creation Then
            AfficheGeneralInfos()
            AfficheFrais()
            AffichePaiements()
            AfficheCommandes()
            afficheInfosBank()
            InitSafetyCaf()
        Else
            ' A new invoice defaults to the current date. The date handler ignores this because
            ' loading is still in progress, so no line rate is changed.
            DTP_DATE.Value = Now
            bindBank()
        End If
        setCompensationVisiblility(True)

        InitMenus()
        InitSplitBar()
        MiseAJourInfosBulle()
        ' afficheCompensation ends the loading state itself, so it comes last.
        afficheCompensation()

        ChargementEnCours = False
        FinAttente(False)
    End Sub

    ''' <summary>
    ''' Waiting for validation can be changed only until validated is ticked, and validated only
    ''' while waiting is ticked. A user tick marks the invoice as changed.
    ''' </summary>
    Private Sub CHB_VALIDATED_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CHB_VALIDATED.CheckedChanged, CHB_WAITINGVALIDATION.CheckedChanged
        ' Starting with both boxes unticked, "validated" is disabled. Ticking "waiting" enables
        ' it, and ticking "validated" then disables "waiting", so "waiting" cannot be unticked
        ' while the invoice is validated. Consultation mode leaves both boxes as they are.
        If m_ModeOuverture <> SPM_Core.Module1.ModeOuverture.Consultation Then
            CHB_WAITINGVALIDATION.Enabled = Not CHB_VALIDATED.Checked
            CHB_VALIDATED.Enabled = CHB_WAITINGVALIDATION.Checked
        End If
        If Not ChargementEnCours Then Changement = True
    End Sub

    ''' <summary>
    ''' In creation, a new site gives a new number root: the number reserved for the old site is
    ''' released and the number box takes the new root, editable when the counter allows it.
    ''' </summary>
    Private Sub CBX_SITE_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBX_SITE.SelectedValueChanged
        ' Applies only to a user change during creation.
        If ChargementEnCours OrElse m_ModeOuverture <> SPM_Core.Module1.ModeOuverture.Creation Then Exit Sub
        Try
            ' Errors from releasing the reservation are swallowed, so they never block the site
            ' change.
            webDocType.tryToAnnuleResa(Facture.IDFormat, TBX_NUMBER.Text, 0)
        Catch ex As Exception
        End Try
        ' The number root depends on the site, on the credit-note flag and on the parent invoice.
        m_numdoc = webCustomerInvoice.getRacineNumdoc(CBX_SITE.SelectedValue, m_flagCN, m_idFactureParent)
        TBX_NUMBER.Text = m_numdoc.racine & m_numdoc.NumericField
        TBX_NUMBER.ReadOnly = Not m_numdoc.isEditable
        ' A credit note on a counter takes its number at once, as the vendor invoice does.
        If m_flagCN AndAlso m_numdoc.NumericField <> "" Then
            ' The format is the first row returned for the credit note sub-type of the site, and
            ' it provides the next number straight away.
            Facture.IDFormat = CInt(webDocType.getFormatSubTypeDoc("ORD", "BD_CustomerCreditNote", CBX_SITE.SelectedValue).Tables(0).Rows(0)("IDFORMAT"))
            TBX_NUMBER.Text = webDocType.getNextDocNumber(Facture.IDFormat, False)
        End If
    End Sub

    ''' <summary>
    ''' Same number rule as VerifChampsObligatoires, shown as soon as the number is left: in
    ''' creation, an invoice number on a numeric counter keeps the site's root and its digits.
    ''' </summary>
    Private Sub TBX_NUMBER_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBX_NUMBER.Validated
        ' The old message is cleared first, so a corrected number loses it. The error is shown on
        ' BTN_NUMBER.
        ErrorProvider.SetError(BTN_NUMBER, "")
        If m_flagCN OrElse m_ModeOuverture <> SPM_Core.Module1.ModeOuverture.Creation OrElse m_numdoc Is Nothing Then Exit Sub
        If m_numdoc.typeCompteur <> "BD_NumericField" Then Exit Sub
        ' With a root "AB" and 5 digits, "AB00012" passes because its length 7 equals 2 + 5,
        ' "AB123" fails on length, and "XY00012" fails on the root.
        If Not TBX_NUMBER.Text.StartsWith(m_numdoc.racine) Then
            ErrorProvider.SetError(BTN_NUMBER, GetLocalStr("CreditNote_RacineNumdocInvalide"))
        ElseIf TBX_NUMBER.Text.Length <> m_numdoc.racine.Length + m_numdoc.nbDigit Then
            ErrorProvider.SetError(BTN_NUMBER, GetLocalStr("CreditNote_NumdocNotValid").Replace("[NBRDIGITS]", m_numdoc.nbDigit))
        End If
    End Sub

    Private Sub RTB_NOTE_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles RTB_NOTE.KeyPress
        ' Typed double quotes are swallowed; this handler does not filter pasted text.
        If e.KeyChar = """" Then e.Handled = True
    End Sub

    Private Sub cbx_typefacture_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbx_typefacture.SelectedValueChanged
        ' Outside loading, the chosen type is written straight into the invoice.
        If Not ChargementEnCours Then
            Facture.idTypeDoc = cbx_typefacture.SelectedValue
            Changement = True
        End If
    End Sub

    ''' <summary>
    ''' With the invoice-date option (index 1) every line takes the invoice date as its exchange
    ''' rate date, as a change of that date does.
    ''' </summary>
    Private Sub CBX_OPTIONEXCHANGERATEDATE_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBX_OPTIONEXCHANGERATEDATE.SelectedIndexChanged
        ' The change is marked for any option, including those that update no line.
        If ChargementEnCours Then Exit Sub
        If CBX_OPTIONEXCHANGERATEDATE.SelectedIndex = 1 Then
            For Ligne As Integer = 0 To FPS_INVOICE_Sheet1.Rows.Count - 1
                If Not LigneGroupe(Ligne, FPS_INVOICE_Sheet1) Then
                    UpdateColonneFromDateTauxChange(Ligne, CInt(FPS_INVOICE_Sheet1.Cells(Ligne, SAVE_FPS_COL_INVOICE_INDEX).Value), DTP_DATE.Value)
                End If
            Next
        End If
        Changement = True
    End Sub

    ''' <summary>
    ''' Asks the exchange rate date of the selected line, for it alone or for every line, as the
    ''' requisition and quotation do.
    ''' </summary>
    Private Sub CTXMNU_INVOICE_EXCHRATEDATE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_INVOICE_EXCHRATEDATE.Click
        ' Uses the first row of the first selection block. The menu entry is enabled only for one
        ' non-group row, so this is the selected line.
        Dim idxspread As Integer = FPS_INVOICE_Sheet1.GetSelection(0).Row
        Dim idxLigne As Integer = CType(FPS_INVOICE_Sheet1.Cells(idxspread, SAVE_FPS_COL_INVOICE_INDEX).Value, Integer)
        Using frmExchRateDate As New FRM_EXCHRATEDATE(Facture.Lignes(idxLigne).m_ExchangeRateDate, m_ModeOuverture <> SPM_Core.Module1.ModeOuverture.Consultation)

        ' Nothing is changed when the dialog is cancelled or the date was left the same.
        If (Not frmExchRateDate.ShowDialog() = DialogResult.OK OrElse Not frmExchRateDate.IsChangement) Then Exit Sub
        If frmExchRateDate.IsApplyToAllLines Then
            For i As Integer = 0 To FPS_INVOICE_Sheet1.Rows.Count - 1
                If Not LigneGroupe(i, FPS_INVOICE_Sheet1) Then
                    UpdateColonneFromDateTauxChange(i, CType(FPS_INVOICE_Sheet1.Cells(i, SAVE_FPS_COL_INVOICE_INDEX).Value, Integer), frmExchRateDate.ExchRateDate)
                End If
            Next
        Else
            UpdateColonneFromDateTauxChange(idxspread, idxLigne, frmExchRateDate.ExchRateDate)
        End If
        End Using
    End Sub

    ''' <summary>
    ''' Opens the credit note of this invoice, or the invoice of this credit note. An invoice with
    ''' no credit note yet offers to create one, after the save question when it has changed.
    ''' </summary>
    Private Sub BTN_CREDITNOTE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_CREDITNOTE.Click
        ' The same save question as at closing. Cancel, or a failed save, stops here without
        ' opening anything.
        If Changement Then
            DialogResult = Windows.Forms.DialogResult.No
            Dim reponse As DialogResult = MessageBox.Show(ressource.GetString("Question_SaveBeforeClosing"), ressource.GetString("Title_CustomerInvoice"), Windows.Forms.MessageBoxButtons.YesNoCancel, Windows.Forms.MessageBoxIcon.Question, Windows.Forms.MessageBoxDefaultButton.Button1)
            If reponse = Windows.Forms.DialogResult.Yes Then
                If Not EnregistreInvoice(False) Then
                    DialogResult = Windows.Forms.DialogResult.Abort
                    Exit Sub
                End If
                DialogResult = Windows.Forms.DialogResult.Yes
            ElseIf reponse = Windows.Forms.DialogResult.Cancel Then
                DialogResult = Windows.Forms.DialogResult.Abort
                Exit Sub
            End If
        End If

        ' Three cases: an invoice without a credit note offers to create one, an invoice with one
        ' opens it, and a credit note with a parent opens that invoice.
        If m_flagCN = False And Facture.m_idCNParent = 0 Then
            If MessageBox.Show(GetLocalStr("CreditNote_Create?"), GetLocalStr("Title_Invoice"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) = DialogResult.Yes Then
                ' The new credit note is built with True, like the existing credit note opened in
                ' the next case, while the parent invoice is built without an argument. Its parent
                ' ID is set after open.
                Dim formCN As New frm_customerInvoice(True)
                formCN.MdiParent = Me.MdiParent
                formCN.Mode = SPM_Core.Module1.ModeOuverture.Creation
                formCN.open()
                formCN.setIdFactureParent(Facture.IDFacture)
            End If
        ElseIf m_flagCN = False And Facture.m_idCNParent > 0 Then
            Dim form As New frm_customerInvoice(True)
            form.Mode = SPM_Core.Module1.ModeOuverture.Modification
            form.IDFacture = Facture.m_idCNParent
            form.MdiParent = Me.MdiParent
            form.open()
        ElseIf m_flagCN = True And Facture.m_idFactureParent > 0 Then
            Dim form As New frm_customerInvoice()
            form.Mode = SPM_Core.Module1.ModeOuverture.Modification
            form.IDFacture = Facture.m_idFactureParent
            form.MdiParent = Me.MdiParent
            form.open()
        End If
    End Sub

#Region "Order"
    Private Sub FPS_ORDERS_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_ORDERS.CellClick
        ' A right-click on a row outside the selection replaces the selection with that row and
        ' calls the selection handler directly, so the context menu entries match the new row.
        If e.Button = System.Windows.Forms.MouseButtons.Right And Not e.ColumnHeader Then
            If FPS_ORDERS_Sheet1.IsSelected(e.Row, -1) = False Then
                FPS_ORDERS_Sheet1.ClearSelection()
                FPS_ORDERS_Sheet1.ActiveRowIndex = e.Row
                FPS_ORDERS_Sheet1.AddSelection(e.Row, -1, 1, -1)
                FPS_ORDERS_SelectionChanged(sender, New FarPoint.Win.Spread.SelectionChangedEventArgs(e.View, FPS_ORDERS_Sheet1.GetSelection(0)))
            End If
        End If
    End Sub

    ''' <summary>
    ''' View acts on one order; removing orders is allowed only when the invoice can be edited.
    ''' </summary>
    Private Sub FPS_ORDERS_SelectionChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles FPS_ORDERS.SelectionChanged
        ' Rows are summed over every selection block.
        Dim nSelectedRows As Integer = 0
        For i As Integer = 0 To FPS_ORDERS_Sheet1.GetSelections.GetUpperBound(0)
            nSelectedRows += FPS_ORDERS_Sheet1.GetSelections()(i).RowCount
        Next
        If CTXMNU_ORDER_VIEW.Visible Then CTXMNU_ORDER_VIEW.Enabled = (nSelectedRows = 1)
        If CTXMNU_ORDER_REMOVE.Visible Then CTXMNU_ORDER_REMOVE.Enabled = (nSelectedRows > 0) AndAlso m_ModeOuverture <> SPM_Core.Module1.ModeOuverture.Consultation
    End Sub
#End Region

#Region "Facture"
    Private Sub FPS_INVOICE_AutoSortingColumn(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AutoSortingColumnEventArgs) Handles FPS_INVOICE.AutoSortingColumn
        ' Sorting is refused because folding a group walks the rows that follow its header, so the
        ' grid order must not change.
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' A click on a tagged column header folds or unfolds its columns, a click on a row header
    ''' button folds or unfolds its group, and a right-click selects the row under the cursor.
    ''' </summary>
    Private Sub FPS_INVOICE_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_INVOICE.CellClick
        If e.ColumnHeader Or e.RowHeader Then
            ' Only header cells with a Tag can fold; the Tag holds their open or closed state, and
            ' the button picture is swapped to match.
            If e.ColumnHeader And (FPS_INVOICE_Sheet1.ColumnHeader.Cells(0, e.Column).Tag <> Nothing) Then
                If FPS_INVOICE_Sheet1.ColumnHeader.Cells(0, e.Column).Tag = EtatColonne.Ferme Then
                    FPS_INVOICE_Sheet1.ColumnHeader.Cells(0, e.Column).Tag = EtatColonne.Ouvert
                    CType(FPS_INVOICE_Sheet1.ColumnHeader.Cells(0, e.Column).CellType, FarPoint.Win.Spread.CellType.ButtonCellType).Picture = images.GetObject("Expand")
                Else
                    FPS_INVOICE_Sheet1.ColumnHeader.Cells(0, e.Column).Tag = EtatColonne.Ferme
                    CType(FPS_INVOICE_Sheet1.ColumnHeader.Cells(0, e.Column).CellType, FarPoint.Win.Spread.CellType.ButtonCellType).Picture = images.GetObject("Collapse")
                End If
                Dim ouvert As Boolean = (FPS_INVOICE_Sheet1.ColumnHeader.Cells(0, e.Column).Tag = EtatColonne.Ouvert)
                Select Case e.Column
                    Case SAVE_FPS_COL_INVOICE_PN
                        ' A column becomes visible only when its group is open and its own
                        ' visibility setting allows it.
                        FPS_INVOICE_Sheet1.Columns(SAVE_FPS_COL_INVOICE_DESCRIPTION).Visible = ouvert AndAlso FPS_COL_DELIVERY_DESCRIPTION_VISIBLE
                    Case SAVE_FPS_COL_INVOICE_SN
                        FPS_INVOICE_Sheet1.Columns(SAVE_FPS_COL_INVOICE_BN).Visible = ouvert AndAlso FPS_COL_DELIVERY_BN_VISIBLE
                        FPS_INVOICE_Sheet1.Columns(SAVE_FPS_COL_INVOICE_MANUFDATE).Visible = ouvert AndAlso FPS_COL_DELIVERY_MANUFDATE_VISIBLE
                        FPS_INVOICE_Sheet1.Columns(SAVE_FPS_COL_INVOICE_CUREDATE).Visible = ouvert AndAlso FPS_COL_DELIVERY_CUREDATE_VISIBLE
                        FPS_INVOICE_Sheet1.Columns(SAVE_FPS_COL_INVOICE_EXPDATE).Visible = ouvert AndAlso FPS_COL_DELIVERY_EXPDATE_VISIBLE
                        If (FPS_COL_INVOICE_NBCHARACTERISTIC <> 0) AndAlso (FPS_COL_DELIVERY_CHARACTERISTIC_VISIBLE) Then
                            ' The characteristic columns are contiguous: a start of 20 with 3
                            ' characteristics toggles columns 20, 21 and 22.
                            For i As Integer = SAVE_FPS_COL_INVOICE_CHARACTERISTIC To (SAVE_FPS_COL_INVOICE_CHARACTERISTIC + FPS_COL_INVOICE_NBCHARACTERISTIC - 1)
                                FPS_INVOICE_Sheet1.Columns(i).Visible = ouvert
                            Next
                        End If
                End Select

            ElseIf e.RowHeader AndAlso FPS_INVOICE_Sheet1.RowCount <> 0 AndAlso TypeOf FPS_INVOICE_Sheet1.RowHeader.Cells(e.Row, 0).CellType Is FarPoint.Win.Spread.CellType.ButtonCellType AndAlso CType(FPS_INVOICE_Sheet1.RowHeader.Cells(e.Row, 0).CellType, FarPoint.Win.Spread.CellType.ButtonCellType).Picture IsNot Nothing Then
                Dim i As Integer = e.Row + 1
                If i > FPS_INVOICE_Sheet1.RowCount - 1 Then Exit Sub
                If FPS_INVOICE_Sheet1.Rows(i).Visible = True Then
                    ' Hides consecutive rows with an empty part number, stopping at the first row
                    ' that has one or at the last row. With a header at 4, empty rows 5 and 6 and
                    ' a part number at 7, rows 5 and 6 are hidden.
                    While FPS_INVOICE_Sheet1.Cells(i, SAVE_FPS_COL_INVOICE_PN).Value = Nothing
                        FPS_INVOICE_Sheet1.Rows(i).Visible = False
                        If i <> FPS_INVOICE_Sheet1.RowCount - 1 Then
                            i += 1
                        Else
                            Exit While
                        End If
                    End While
                    CType(FPS_INVOICE_Sheet1.RowHeader.Cells(e.Row, 0).CellType, FarPoint.Win.Spread.CellType.ButtonCellType).Picture = images.GetObject("Collapse")
                Else
                    ' Shows consecutive hidden rows, stopping at the first visible row or at the
                    ' last row.
                    While FPS_INVOICE_Sheet1.Rows(i).Visible = False
                        FPS_INVOICE_Sheet1.Rows(i).Visible = True
                        If i <> FPS_INVOICE_Sheet1.RowCount - 1 Then
                            i += 1
                        Else
                            Exit While
                        End If
                    End While
                    CType(FPS_INVOICE_Sheet1.RowHeader.Cells(e.Row, 0).CellType, FarPoint.Win.Spread.CellType.ButtonCellType).Picture = images.GetObject("Expand")
                End If
            End If

        ElseIf e.Button = System.Windows.Forms.MouseButtons.Right Then
            ' As in the order grid, a right-click outside the selection selects only the clicked
            ' row and updates the menus.
            If Not FPS_INVOICE_Sheet1.IsSelected(e.Row, -1) Then
                FPS_INVOICE_Sheet1.ClearSelection()
                FPS_INVOICE_Sheet1.ActiveRowIndex = e.Row
                FPS_INVOICE_Sheet1.AddSelection(e.Row, -1, 1, -1)
                FPS_INVOICE_SelectionChanged(sender, New FarPoint.Win.Spread.SelectionChangedEventArgs(e.View, FPS_INVOICE_Sheet1.GetSelection(0)))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Viewing and the exchange rate date act on one row that is not a group; duplicating (the
    ''' MenuItem2 entry) likewise. Adding and removing follow the open mode.
    ''' </summary>
    Private Sub FPS_INVOICE_SelectionChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles FPS_INVOICE.SelectionChanged
        Dim NbSelection As Integer = 0
        For i As Integer = 0 To FPS_INVOICE_Sheet1.GetSelections.GetUpperBound(0)
            NbSelection += FPS_INVOICE_Sheet1.GetSelections(i).RowCount
        Next
        ' The group check uses the active row, which is the single selected row when exactly one
        ' row is selected.
        Dim uneLigne As Boolean = (NbSelection = 1) AndAlso Not LigneGroupe(FPS_INVOICE_Sheet1.ActiveRowIndex, FPS_INVOICE_Sheet1)
        Dim edition As Boolean = (m_ModeOuverture <> SPM_Core.Module1.ModeOuverture.Consultation)

        If CTXMNU_INVOICE_VIEW.Visible Then CTXMNU_INVOICE_VIEW.Enabled = (NbSelection = 1)
        If CTXMNU_INVOICE_VIEW_PN.Visible Then CTXMNU_INVOICE_VIEW_PN.Enabled = (NbSelection = 1)
        If CTXMNU_INVOICE_EXCHRATEDATE.Visible Then CTXMNU_INVOICE_EXCHRATEDATE.Enabled = uneLigne
        If MenuItem2.Visible Then MenuItem2.Enabled = uneLigne AndAlso edition
        If CTXMNU_INVOICE_ADD.Visible Then CTXMNU_INVOICE_ADD.Enabled = edition
        If CTXMNU_INVOICE_REMOVE.Visible Then CTXMNU_INVOICE_REMOVE.Enabled = edition AndAlso NbSelection > 0
    End Sub
#End Region
End Class
