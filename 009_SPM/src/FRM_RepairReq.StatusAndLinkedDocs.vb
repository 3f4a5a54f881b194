Imports TalvoVia
Imports PeldeRex
Imports System.Windows.Forms
Imports SPM_Core.Module1
Imports AMS_DBTools

#Region "Webservice Spécifique aux RRQ"
Partial Public Class FRM_RepairReq
    Inherits CDocMDI

#Region "Vérification des doublons de Ref Client"
    ''' <summary>
    ''' Returns False only when the user cancels the duplicate warning. True lets the caller go on,
    ''' including when the reference is null or empty, which skips the server check.
    ''' </summary>
    Protected Overrides Function verifRefClient() As Boolean
        Dim strMessage As String
        Dim strDoublonsList As String

        If m_req.CMD.IsREFCLIENTNull() Then Return True
        If m_req.CMD.REFCLIENT = "" Then Return True

        Dim oAl As ArrayList
        oAl = rs_RepairReq.verifRefClient(m_req.CMD.REFCLIENT, m_req.IDDocument)

        ' Nothing from the server means no other order uses this reference.
        If oAl Is Nothing Then Return True

        For Each strNum As String In oAl
            strDoublonsList = strDoublonsList & strNum & ", "
        Next
        ' Drops the trailing ", ", so "R1, R2, " becomes "R1, R2".
        strDoublonsList = strDoublonsList.Remove(strDoublonsList.LastIndexOf(","), 2)

        ' The localized message must contain the $refclient$ and $REQ$ placeholders.
        strMessage = GetLocalStr("Message_Prevent_multiple_order").Replace("$refclient$", m_req.CMD.REFCLIENT).Replace("$REQ$", strDoublonsList)
        If MessageBox.Show(strMessage, GetLocalStr("Title_Warning"), MessageBoxButtons.OKCancel, _
           MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.OK Then
            Return True
        Else
            Return False
        End If

    End Function
#End Region

    ''' <summary>
    ''' Met à jour le type de réparation des devis liés.
    ''' </summary>
    Private Sub cbx_repairType_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbx_repairType.SelectedValueChanged
        ' Ignores changes made while the document loads, so filling the combo never prompts.
        If Doc.ChargementEnCours = True Then Exit Sub

        ' Demande de mise à jour du type de réparation dans les devis liés si et seulement si 
        ' le document n'est plus au statut "en création".
        If m_req.CMD.IDSTATUT > Statut.RRQ.EnAttenteDeCreationRO Then
            ' Linked documents are only updated when the user answers Yes.
            If MessageBox.Show(GetLocalStr("UpdateRepairTypeInRO"), getTitleHeader, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                m_req.updateWorkRequiredInLinkedDoc()
            End If
        End If

    End Sub

#Region "Génération de facture de l'avoir"

    ''' <summary>
    ''' Génère une facture pour l'avoir sélectionner
    ''' </summary>
    Private Sub ctx_generateInvoice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_generateInvoice.Click

        Dim _intIDExp As Integer

        ' Uses the binder's current row, which must be a TBL_AUTRESPEC row.
        _intIDExp = CType(CType(m_gbRfDn.Bind.Current, DataRowView).Row, DTS_rep_rfdn_cmdclient_plus_four.TBL_AUTRESPECRow).IDEXP

        FRM_Liste.GenerateInvoice(_intIDExp)

    End Sub

    Private Sub ctx_rfdn_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctx_rfdn.Opening

        ' Rows flagged "rf" cannot generate an invoice. Only the first selected cell's row is
        ' checked.
        If grid_rfdn.SelectedCells.Count = 0 OrElse CBool(grid_rfdn.Rows(grid_rfdn.SelectedCells(0).RowIndex).Cells("rf").Value) Then
            ctx_generateInvoice.Enabled = False
            Exit Sub
        Else
            ctx_generateInvoice.Enabled = True
        End If

    End Sub

#End Region

    Private Sub btn_certif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_certif.Click

        Dim _certif As CCert = RepairRequisition.Certif

        Using form As New frm_certifs(_certif, ModeOuverture, False)

        ' The certificate is written back only on OK. Cancel leaves m_req.Certif unchanged.
        If form.ShowDialog() = Windows.Forms.DialogResult.OK Then
            m_req.Certif = form.Certif
            setCertifs()
        End If
        End Using

    End Sub

    Private Sub setCertifs()
        tbx_certif.Certif = m_req.Certif
    End Sub


#Region "Statut"
    ''' <summary>
    ''' The status follows the boxes of the status frame, step by step as for the exchange orders:
    ''' creation, waiting for validation and validated; once the repair station has quoted, the
    ''' quotation sent to the customer and the customer's choice (repair, return or scrap, in the
    ''' order of cbx_CustomerChoice).
    ''' </summary>
    Private Sub updateStatut(ByVal sender As Object, ByVal e As System.EventArgs) Handles CHB_WAITINGVALIDATION.CheckedChanged, CHB_VALIDATED.CheckedChanged, chb_quotationSended.CheckedChanged, chb_CustomerChoice.CheckedChanged, cbx_CustomerChoice.SelectedValueChanged
        If Doc.ChargementEnCours Then Exit Sub
        Select Case CType(m_req.CMD.IDSTATUT, Statut.RRQ)
            Case Statut.RRQ.EnCreation
                If CHB_WAITINGVALIDATION.Checked Then setStatut(Statut.RRQ.EnAttenteDeValidation)
            Case Statut.RRQ.EnAttenteDeValidation
                If CHB_VALIDATED.Checked Then
                    setStatut(Statut.RRQ.Validée)
                ElseIf Not CHB_WAITINGVALIDATION.Checked Then
                    setStatut(Statut.RRQ.EnCreation)
                End If
            Case Statut.RRQ.Validée
                If Not CHB_VALIDATED.Checked Then setStatut(Statut.RRQ.EnAttenteDeValidation)
            Case Statut.RRQ.EnAttenteDeQuotation
                If chb_quotationSended.Checked Then setStatut(Statut.RRQ.EnAttenteDeChoixClient)
            Case Statut.RRQ.EnAttenteDeChoixClient
                If Not chb_quotationSended.Checked Then
                    setStatut(Statut.RRQ.EnAttenteDeQuotation)
                ElseIf chb_CustomerChoice.Checked Then
                    Select Case cbx_CustomerChoice.SelectedIndex
                        Case 0
                            setStatut(Statut.RRQ.EnAttenteDeReparation)
                        Case 1
                            setStatut(Statut.RRQ.EnAttenteDeRetour)
                        Case 2
                            setStatut(Statut.RRQ.EnAttenteDeDestruction)
                    End Select
                End If
        End Select
    End Sub
#End Region

    ''' <summary>
    ''' The note is kept in the request as soon as it is left.
    ''' </summary>
    Private Sub RTB_Comment_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles RTB_Comment.Validated
        If Doc.ChargementEnCours Then Exit Sub
        m_req.CMD.COMMENTAIRE = RTB_Comment.Text
    End Sub

    ''' <summary>
    ''' Each address, contact and forwarding agent tab is filled when shown: from the customer
    ''' while the request is created, from the request once it is saved.
    ''' </summary>
    Private Sub Tab_GeneralInfos_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Tab_GeneralInfos.SelectedIndexChanged
        If Doc.ChargementEnCours OrElse m_req Is Nothing Then Exit Sub
        Dim creation As Boolean = (ModeOuverture = SPM_Core.Module1.ModeOuverture.Creation)
        Dim idClient As Integer = If(IsDBNull(m_req.CMD("IDCLIENT")), 0, CInt(m_req.CMD("IDCLIENT")))

        If Tab_GeneralInfos.SelectedTab Is tab_InvoiceAddress Then
            If Not creation Then
                UsR_InvoiceAddress1.setByCommande(m_req.IDDocument, idClient)
            ElseIf idClient <> 0 Then
                UsR_InvoiceAddress1.setByTiers(idClient)
            End If
        ElseIf Tab_GeneralInfos.SelectedTab Is Tab_DeliveryAddress Then
            If Not creation Then
                UsR_DeliveryAddress1.setByCommande(m_req.IDDocument, idClient)
            ElseIf idClient <> 0 Then
                UsR_DeliveryAddress1.setByTiers(idClient)
            End If
        ElseIf Tab_GeneralInfos.SelectedTab Is Tab_RepairAddress Then
            If Not creation Then
                UsR_RepairAddress1.setByCommande(m_req.IDDocument, 0)
            ElseIf m_req.Ligne IsNot Nothing Then
                updateRepairAddress()
            End If
        ElseIf Tab_GeneralInfos.SelectedTab Is Tab_Contact Then
            If Not creation Then
                UsR_Contact1.setByDocument(m_req)
            ElseIf idClient <> 0 Then
                UsR_Contact1.setByTiers(idClient)
            End If
        ElseIf Tab_GeneralInfos.SelectedTab Is Tab_Transitaire Then
            If Not creation Then
                UsR_Transitaire1.SetByCommande(m_req.IDDocument, idClient)
            ElseIf idClient <> 0 Then
                UsR_Transitaire1.SetByTiers(idClient)
            End If
        End If
    End Sub

#Region "Documents liés"
    Private Sub btn_choosepn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_choosepn.Click
        If m_req.Ligne Is Nothing OrElse m_req.Line.IsIDREFNull Then
            choosePN()
            Exit Sub
        End If
        DebutAttente()
        Dim frm As New FRM_PN
        frm.IDPN = m_req.Line.IDREF
        frm.MdiParent = m_MDI
        If frm.open Then
            frm.Show()
        End If
        FinAttente()
    End Sub

    Private Sub btn_createDN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_createDN.Click
        If Not showSaveMessage() Then Exit Sub
        Dim frm As New FRM_DELIVERY
        frm.Mode = SPM_Core.Module1.ModeOuverture.Creation
        frm.IDExpedition = 0
        frm.MdiParent = m_MDI
        frm.FenetreParent = m_MDI
        If frm.open Then
            frm.CreateDNFromRepairRequisition(m_req.CMD.NUMDOC, m_req.IDDocument)
        End If
    End Sub

    Private Sub btn_createRF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_createRF.Click
        If Not showSaveMessage() Then Exit Sub
        Dim frm As New FRM_RECEIPT
        frm.Mode = SPM_Core.Module1.ModeOuverture.Creation
        frm.IDReception = 0
        frm.MdiParent = m_MDI
        frm.FenetreParent = m_MDI
        If frm.open Then
            frm.CreateRF_FromRepReq(m_req.CMD.NUMDOC, m_req.IDDocument)
        End If
    End Sub

    Private Sub btn_createRO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_createRO.Click
        If Not showSaveMessage() Then Exit Sub
        If verifChampsObligatoires() <> eResultatValidation.Ok Then Exit Sub
        Dim frm As New FRM_RepairOrder
        frm.ModeOuverture = SPM_Core.Module1.ModeOuverture.Creation
        frm.Id = 0
        frm.MdiParent = m_MDI
        frm.CreateRO_FromRepReq(m_req.IDDocument)
        frm.Show()
    End Sub

    ''' <summary>
    ''' Opens the receipt or delivery note of the history row ("rf" marks a receipt). A
    ''' double-click on the grid does the same.
    ''' </summary>
    Private Sub ctx_rfdn_view_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctx_rfdn_open.Click
        If grid_rfdn.SelectedCells.Count = 0 Then Exit Sub
        Dim row As DataGridViewRow = grid_rfdn.Rows(grid_rfdn.SelectedCells(0).RowIndex)
        If CBool(row.Cells("rf").Value) Then
            FRM_RECEIPT.open(CInt(row.Cells("idrece").Value))
        Else
            FRM_DELIVERY.open(CInt(row.Cells("idexp").Value))
        End If
    End Sub
#End Region

#Region "Statut (affichage)"

    ''' <summary>
    ''' The boxes of the status frame as the status stands: each step reached is ticked, and only
    ''' the steps that can be taken or undone from there can be changed.
    ''' </summary>
    Private Sub initStatut(ByVal s As Statut.RRQ)
        Dim Chargement As Boolean = Doc.ChargementEnCours
        Doc.ChargementEnCours = True
        Try
            CHB_WAITINGVALIDATION.Checked = (s >= Statut.RRQ.EnAttenteDeValidation)
            CHB_VALIDATED.Checked = (s >= Statut.RRQ.Validée)
            chb_quotationSended.Checked = (s >= Statut.RRQ.EnAttenteDeChoixClient)
            chb_CustomerChoice.Checked = (s >= Statut.RRQ.EnAttenteDeReparation)
            CHB_WAITINGVALIDATION.Enabled = (s <= Statut.RRQ.EnAttenteDeValidation)
            CHB_VALIDATED.Enabled = (s = Statut.RRQ.EnAttenteDeValidation OrElse s = Statut.RRQ.Validée)
            chb_quotationSended.Enabled = (s = Statut.RRQ.EnAttenteDeQuotation OrElse s = Statut.RRQ.EnAttenteDeChoixClient)
            chb_CustomerChoice.Enabled = (s = Statut.RRQ.EnAttenteDeChoixClient)
        Finally
            Doc.ChargementEnCours = Chargement
        End Try
    End Sub

    ''' <summary>
    ''' Moves the request to the given status and shows it.
    ''' </summary>
    Private Sub setStatut(ByVal s As Statut.RRQ)
        m_req.CMD.IDSTATUT = s
        initStatut(s)
    End Sub

#End Region


#Region "Onglets des documents liés"

    ''' <summary>
    ''' The receipts and deliveries of the document, read again when force is set.
    ''' </summary>
    Private Sub loadRFDNTab(Optional ByVal force As Boolean = False)
        If m_gbRfDn Is Nothing Then
            DebutAttente()
            m_gbRfDn = New CGridBinderSPM(m_req.SpiderGridIds.IdRFDNTab, grid_rfdn)
            m_sel = New CDatagridviewSelectionManager(grid_rfdn)
            FinAttente(False)
            force = True
        End If
        If force Then m_gbRfDn.setDataSource(rs_RepairReq.getRFDNListe(m_req.CMD.ID))
    End Sub

    ''' <summary>
    ''' The invoices of the document, their status translated; read again when force is set.
    ''' </summary>
    Private Sub loadInvoiceTab(Optional ByVal force As Boolean = False)
        If m_gbInvoice Is Nothing OrElse force Then
            DebutAttente()
            m_gbInvoice = New CGridBinderSPM(m_req.SpiderGridIds.idInvoice, grid_Invoices)
            m_selInvoice = New CDatagridviewSelectionManager(grid_Invoices)
            Dim ds As DTS_Rep_Invoice = rs_RepairReq.getInvoices(m_req.CMD.ID)
            CDatasetTranslator.getInstance.translate(ds.TBL_VREP_FACTURECMDCLIENT, "STATUT")
            m_gbInvoice.setDataSource(ds)
            FinAttente(False)
        End If
    End Sub

    ''' <summary>
    ''' While the document is created, the repair address is the one of the repair station of the line.
    ''' </summary>
    Private Sub updateRepairAddress()
        If m_req.Ligne IsNot Nothing AndAlso Not m_req.Line.IsIDREPAIRSTATIONNull Then UsR_RepairAddress1.setByTiers(m_req.Line.IDREPAIRSTATION)
    End Sub

#End Region

End Class
#End Region
