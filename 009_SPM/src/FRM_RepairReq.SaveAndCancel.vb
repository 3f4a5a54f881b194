' Cancels, saves and refreshes a repair requisition form. Saving commits the bound edits and
' checks required fields. It then builds a clone of the in-memory requisition whose datasets hold
' only pending changes, and sends it to rs_RepairReq.save. The IDs the server returns replace the
' local ones, and changes are accepted so the next save sends only later edits. After a save or a
' cancel, a linked RO document (m_idRO > 0) is asked to refresh, and showSaveMessage refuses to go
' on while unsaved changes remain.
Imports TalvoVia
Imports SPM_Core

Partial Public Class FRM_RepairReq
    Inherits CDocMDI

    Public Overrides Sub CancelDocument()
        ' In creation mode cancelling does nothing; otherwise the document is closed on the server
        ' and reloaded so the form shows the closed state.
        If (Doc.ModeOuverture = ModeOuverture.Creation_Standard) Then
        Else
            DebutAttente()
            rs_RepairReq.ClotureDocument(m_req.CMD.ID)
            Me.loadDocument(m_req.CMD.ID)
            If (m_idRO > 0) Then
                m_MDI.ExectuteRequest(Me, New CRequestObject(m_idRO, CDeleteDoc_Infos.eTypeDocument.RO, eRequestType.refresh, CDeleteDoc_Infos.eTypeDocument.RRQ, m_req.CMD.NUMDOC))
            End If
            FinAttente(False)
        End If
    End Sub

    Public Overrides ReadOnly Property MenuEnable() As Object
        Get
            Return True
        End Get
    End Property
    Public Overrides Sub RefreshDocument()
        MyBase.RefreshDocument()
        UsR_Transitaire1.reinitModified()
        initBtnViewRO()
    End Sub
    Public Sub endEdit()
        ' Commits pending control edits into the bound rows, so later change checks and GetChanges
        ' calls see them.
        Bind_Cmd.EndEdit()
        Bind_Line.EndEdit()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        save()
    End Sub

    Protected Overrides Function save() As Boolean
        ' Returns True on success and False when required fields fail; a server error is rethrown,
        ' not returned.
        save = True

        DebutAttente()
        UsR_General1.updateReq()
        Me.Validate()
        ' The purchase price (labour + spares) is written by code into a read-only box that focus never leaves: its
        ' value is pushed into the line here (Mono's EndEdit does not read the boxes back), an empty box keeps the line's.
        If m_req.Ligne IsNot Nothing AndAlso PRIXUNITATextBox.Text <> "" Then PRIXUNITATextBox.DataBindings("Text").WriteValue()
        Me.endEdit()
        ' Both NotOk and AlertNotOK stop the save, and the wait state is released before leaving.
        If (Me.verifChampsObligatoires() = eResultatValidation.NotOk) OrElse (Me.verifChampsObligatoires = eResultatValidation.AlertNotOK) Then
            FinAttente(False)
            save = False
            Exit Function
        End If
        Dim req2 As CRepairReq
        ' The clone carries what goes to the server; its expense manager is replaced by only the
        ' part that must be saved.
        req2 = m_req.Clone
        req2.FraisManager = m_req.FraisManager.getObjectToSave
        ' Set after cloning but still sent, because req2's dataset is taken from m_req's pending
        ' changes below.
        m_req.CMD.COMMENTAIRE = RTB_Comment.Text

        If (ModeOuverture = ModeOuverture.Creation_Standard) Then
            m_req.CMD.IDUSER_DOC = User.IDUser
            ' The header row must be Added so GetChanges reports it as an insert; AcceptChanges
            ' comes first because SetAdded only works on an Unchanged row.
            If m_req.CMD.RowState <> DataRowState.Added Then
                m_req.Dataset.AcceptChanges()
                m_req.CMD.SetAdded()
            End If
        End If
        req2.Dataset = CType(m_req.Dataset.GetChanges(), DTS_rep_cmdclient)
        req2.Contacts = Me.UsR_Contact1.getData.GetChanges
        ' Rebuilt on every save from the forwarder control's current data.
        m_req.Transitaire = New DTS_rep_transitaireCmdClient
        If Not (Me.UsR_Transitaire1.getTransitaire Is Nothing) Then
            m_req.Transitaire.Merge(Me.UsR_Transitaire1.getTransitaire)
            req2.Transitaire = m_req.Transitaire
        End If
        ' A new requisition sends all three addresses from their pickers; an existing one resends
        ' only the repair address, and only when it was flagged as changed.
        If (ModeOuverture = ModeOuverture.Creation_Standard) Then
            m_req.AddressInvoice = New DTS_CoordFacturation
            m_req.AddressInvoice.TBL_InfoFacturation.ImportRow(Me.UsR_InvoiceAddress1.getSelectedAddress)
            req2.AddressInvoice = CType(m_req.AddressInvoice.GetChanges, DTS_CoordFacturation)
            m_req.AddressDelivery = New DTS_CoordLivraison
            m_req.AddressDelivery.TBL_InfoLivraison.ImportRow(Me.UsR_DeliveryAddress1.getSelectedAddress)
            req2.AddressDelivery = CType(m_req.AddressDelivery.GetChanges, DTS_CoordLivraison)
            m_req.AddressRepair = New DTS_CoordLivraison
            m_req.AddressRepair.TBL_InfoLivraison.ImportRow(Me.UsR_RepairAddress1.getSelectedAddress)
            req2.AddressRepair = CType(m_req.AddressRepair.GetChanges, DTS_CoordLivraison)
        Else
            If m_DSToRepairShopChanged = True Then
                m_req.AddressRepair = New DTS_CoordLivraison
                m_req.AddressRepair.TBL_InfoLivraison.ImportRow(UsR_RepairAddress1.getSelectedAddress)
                req2.AddressRepair = CType(m_req.AddressRepair.GetChanges, DTS_CoordLivraison)
            End If
        End If
        If Not (m_req.Ligne Is Nothing) Then
            req2.Ligne = CType(m_req.Ligne.GetChanges, TalvoVia.DTS_rep_lgncmdclient)
        End If

        If Not m_req.InfosEnvoi Is Nothing Then
            req2.InfosEnvoi = CType(m_req.InfosEnvoi.GetChanges, DTS_InfosEnvoi)
        End If
        Try
            Dim retval3 As CSaveReturn

            ' The server returns the new IDs; ReAffect swaps the local row IDs for them so later
            ' saves update the same records.
            retval3 = rs_RepairReq.save(req2, User.IDUser)
            If Not m_req.Contacts Is Nothing Then
                PeldeRex.CIDAffecter.ReAffect(m_req.Contacts.TBL_CONTACT, retval3.idContactAdded, 2011)
            End If

            m_req.IDDocument = PeldeRex.CIDAffecter.ReAffect(m_req.Dataset.TBL_REP_CMDCLIENT, m_req.IDDocument, retval3.idCmd)
            Me.Id = m_req.IDDocument
            m_req.CMD.ID = m_req.IDDocument

            If Not m_req.Ligne Is Nothing Then

                PeldeRex.CIDAffecter.ReAffect(m_req.Ligne.TBL_REP_LGNCMDCLIENT, retval3.idLgns, 2010)
            End If
            ' Accepting clears pending state so the next GetChanges sends only later edits, and
            ' edition mode stops the next save from re-marking the header as added.
            m_req.acceptChanges()
            Me.UsR_Transitaire1.acceptChanges()
            Me.ModeOuverture = ModeOuverture.Edition_Standard
            UsR_General1.TextBoxTiers1.ReadOnly = True
            initStatut(CType(m_req.CMD.IDSTATUT, Statut.RRQ))
            Me.initCbxSite()
            UsR_General1.BTN_NUMBER.Enabled = False
            UsR_Transitaire1.reinitModified()
            m_DSToRepairShopChanged = False

            If (m_idRO > 0) Then
                m_MDI.ExectuteRequest(Me, New CRequestObject(m_idRO, CDeleteDoc_Infos.eTypeDocument.RO, eRequestType.refresh, CDeleteDoc_Infos.eTypeDocument.RRQ, m_req.CMD.NUMDOC))
            End If
        Catch ex As Exception
            ' The wait state ends before rethrowing; m_req is not accepted, so a retry resends the
            ' same changes.
            FinAttente(False)
            Throw
        End Try
        FinAttente(False)
    End Function
    Public Function showSaveMessage() As Boolean
        showSaveMessage = True
        endEdit()
        ' Shows the message and returns False while the requisition has unsaved changes, otherwise
        ' True.
        If (m_req.isModified) Then
            MessageBox.Show(GetLocalStr("Error_MustSave"), GetLocalStr("Title_RepairRequisition"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
            showSaveMessage = False
        End If

    End Function
End Class
