' Saves a supplier exchange order and checks its compulsory fields. save flushes pending edits and
' builds a clone of m_eo that carries mostly changed rows (contacts, lines, addresses, forwarder).
' It sends that clone to rs_ExchangeFour.save, then passes the returned ids to ReAffect against
' m_eo's own tables. After that it refreshes any linked customer order, accepts changes and
' switches the form to modification mode. verifChampsObligatoires flags each missing field with
' the error provider, and asks for price and VAT only from a status threshold.
Imports TalvoVia
Imports TalvoVia.Statut
Imports TalvoVia.CTransport

Imports SPM_Core.Module1
Imports SPM_Core.CustomSignature

Imports PeldeRex.CIDAffecter

Imports SPM_Core.CacheTools.Tiers

Partial Public Class FRM_ExcFour
    Inherits CDocMDI

#Region "Membres"
#End Region

#Region "Override"

    Protected Overrides Function save() As Boolean
        Dim saveDone As Boolean = True
        DebutAttente()
        ' Validate and both EndEdit calls push pending control edits into the datasets before they
        ' are copied, so the last edited cell is part of what gets sent.
        Me.Validate()
        Bind_Line.EndEdit()
        Bind_cmd.EndEdit()

        ' The clone is what goes to the server, while m_eo keeps the full data so the returned ids
        ' can be written back into its tables.
        Dim m_temp As CExcFour = m_eo.Clone()
        m_temp.FraisManager = m_eo.FraisManager.getObjectToSave

        'Génération de deux dataset contenant les infos à envoyer 
        m_temp.Dataset = m_eo.Dataset

        m_temp.Contacts = UsR_Contact1.getData.GetChanges()

        ' In creation, a forwarder control that was never loaded is filled from the order's site,
        ' so a forwarder can still be sent.
        If (Me.ModeOuverture = SPM_Core.Module1.ModeOuverture.Creation AndAlso
            Me.UsR_Transitaire1.isLoaded = False) Then


            UsR_Transitaire1.SetByTiers(m_eo.CMD.IDSITE)
        End If

        ' Transitaire is rebuilt on each save from the control; if the control returns Nothing,
        ' m_temp keeps what the clone carried.
        m_eo.Transitaire = New DTS_rep_transitaireCmdClient

        If UsR_Transitaire1.getTransitaire IsNot Nothing Then
            m_eo.Transitaire.Merge(UsR_Transitaire1.getTransitaire)
            m_temp.Transitaire = m_eo.Transitaire
        End If

        'Gestion des adresses
        If Me.ModeOuverture = SPM_Core.Module1.ModeOuverture.Creation Then
            ' ImportRow keeps the row state, so GetChanges sends a selected address only if that
            ' row is added or modified.
            m_eo.AddressInvoice = New DTS_CoordFacturation
            m_eo.AddressInvoice.TBL_InfoFacturation.ImportRow(UsR_InvoiceAddress1.getSelectedAddress)
            m_temp.AddressInvoice = m_eo.AddressInvoice.GetChanges

            m_eo.AddressDelivery = New DTS_CoordLivraison
            m_eo.AddressDelivery.TBL_InfoLivraison.ImportRow(UsR_DeliveryAddress1.getSelectedAddress)
            m_temp.AddressDelivery = m_eo.AddressDelivery.GetChanges

            m_eo.AddressRepair = New DTS_CoordLivraison
            m_eo.AddressRepair.TBL_InfoLivraison.ImportRow(UsR_RepairAddress1.getSelectedAddress)
            m_temp.AddressRepair = m_eo.AddressRepair.GetChanges
        Else
            ' In modification the invoice address is not sent, and delivery and repair addresses
            ' are sent whole when their controls return a dataset.
            m_eo.AddressDelivery = New DTS_CoordLivraison
            If UsR_DeliveryAddress1.getSelectedAddressDTS IsNot Nothing Then
                m_eo.AddressDelivery.Merge(UsR_DeliveryAddress1.getSelectedAddressDTS)
                m_temp.AddressDelivery = m_eo.AddressDelivery
            End If

            m_eo.AddressRepair = New DTS_CoordLivraison
            If UsR_RepairAddress1.getSelectedAddressDTS IsNot Nothing Then
                m_eo.AddressRepair.Merge(UsR_RepairAddress1.getSelectedAddressDTS)
                m_temp.AddressRepair = m_eo.AddressRepair
            End If
        End If

        If m_eo.Ligne IsNot Nothing Then m_temp.Ligne = m_eo.Ligne.GetChanges

        ' On any failure the wait state ends and the exception is rethrown before anything is
        ' accepted locally.
        Try
            Dim ret = rs_ExchangeFour.save(m_temp, User.IDUser)
            Dim RefDocument As DataTable

            If m_eo.Contacts IsNot Nothing Then
                RefDocument = m_eo.Contacts.TBL_CONTACT
                ReAffect(RefDocument, ret.idContactAdded, m_eo.SpiderGridIds.IdContact)
            End If

            ' ReAffect's result becomes the document id, copied to the order row and the form's Id
            ' so later saves target the saved order.
            m_eo.IDDocument = ReAffect(m_eo.Dataset.TBL_EXC_CMDFOUR, m_eo.IDDocument, ret.idCmd)
            m_eo.CMD.ID = m_eo.IDDocument

            Me.Id = m_eo.IDDocument
            If m_eo.Ligne IsNot Nothing Then
                RefDocument = m_eo.Ligne.TBL_EXC_LGNCMDFOUR
                ReAffect(RefDocument, ret.idLgns, m_eo.SpiderGridIds.IdLignes)
            End If

            ' Only an order linked to a customer order triggers a refresh of that customer order. The focus given back
            ' to this window afterwards makes the box left push its value into the line again (as in the repair
            ' order): the changes are accepted after it.
            If (Not m_eo.CMD.IsIDEXC_CMDCLIENTNull) Then
                m_MDI.ExectuteRequest(Me, New CRequestObject(m_eo.CMD.IDEXC_CMDCLIENT, TalvoVia.CDeleteDoc_Infos.eTypeDocument.Exc_CmdClient, eRequestType.refresh, TalvoVia.CDeleteDoc_Infos.eTypeDocument.Exc_commandeFournisseur, m_eo.CMD.NUMDOC))
            End If
            ' Changes are accepted only after the ids are reassigned, so the next GetChanges holds
            ' only later edits.
            m_eo.acceptChanges()
            UsR_Transitaire1.acceptChanges()
            UsR_DeliveryAddress1.acceptChanges()
            UsR_RepairAddress1.acceptChanges()

            ' Once saved, the vendor, site combo and number button are locked.
            ModeOuverture = SPM_Core.Module1.ModeOuverture.Modif
            TBT_Vendor.ReadOnly = True

            initStatut(m_eo.CMD.IDSTATUT)
            UsR_Transitaire1.reinitModified()
            initCbxSite()

            BTN_NUMBER.Enabled = False
            m_DSToCustomerChanged = False

        Catch ex As Exception
            FinAttente(False)
            Throw
        End Try

        FinAttente(False)
        Return saveDone
    End Function


    Private Sub initCbxSite()
        ' The site can be chosen only while the document is being created.
        CBX_SITE.Enabled = (Doc.ModeOuverture = SPM_Core.Module1.ModeOuverture.Creation)
    End Sub

#End Region

#Region "Validation"
    Private Sub resetErrorProvider()
        errorProvider.Clear()
    End Sub
    Private Sub SetErrorProvider(ctrl As Control)
        errorProvider.SetError(ctrl, GetLocalStr("Various_FieldCompulsory"))
    End Sub

    ''' <summary>
    ''' Marks are cleared first and every failing field is flagged before returning, so the user
    ''' sees all of them at once.
    ''' </summary>
    Protected Overrides Function verifChampsObligatoires() As eResultatValidation
        Dim canSave = True
        resetErrorProvider()

        If m_eo.Ligne IsNot Nothing Then

            ' A receiving store id that is null, zero or negative counts as missing.
            If m_eo.Line.IsIDDEPOTRECENull = True OrElse m_eo.Line.IDDEPOTRECE <= 0 Then
                SetErrorProvider(cbx_store)
                canSave = False
            End If

        End If

        ' en officiel
        Dim Statut As TalvoVia.Statut.EO
        ' Orders with ISLINKEDWITHECR need price and VAT from eAValider on, others from
        ' EnAttentePriseEnCharge on; the >= comparison means any later status requires them too.
        If m_eo.CMD.ISLINKEDWITHECR Then
            Statut = TalvoVia.Statut.EO.eAValider
        Else
            Statut = TalvoVia.Statut.EO.EnAttentePriseEnCharge
        End If

        If m_eo.CMD.IDSTATUT >= Statut Then

            If m_eo.Line.IsPRIXEXCHANGENull Then
                SetErrorProvider(PRIXUNITATextBox)
                canSave = False
            End If

            If m_eo.CMD.IsIDTVANull Then
                SetErrorProvider(cbx_tva)
                canSave = False
            End If

        End If

        If canSave Then Return eResultatValidation.Ok
        Return eResultatValidation.NotOk
    End Function

#End Region

End Class
