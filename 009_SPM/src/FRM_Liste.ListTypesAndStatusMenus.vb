' Declares parameter structures and enums for the list form, plus context-menu handlers that act
' on the active row of the list grid. Each handler reads cell values at ActiveRowIndex through
' column-index constants. It then either calls a web service or opens another MDI child form. The
' handlers cover creating a credit note from a customer invoice, approving an invoice that is
' waiting for validation, and opening a PO status window for a client or for the client of a
' requisition.
Imports SPM.SQLServer
Imports TalvoVia.TracingNotification
Imports SPM_Core
Imports SPM_DBUpdater.PORepairableDAO
Imports SPM_WPF.Cls_Shared.DicoTypeOutilsSpecifiques
Imports AMS.Tools
Partial Public Class FRM_Liste
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handlers of this delegate receive only the sender, with no event arguments.
    ''' </summary>
    Public Delegate Sub BoutonSelectClickEventHandler(ByVal sender As Object)

    Public Structure Liste
        Public TypeListe As FRM_Liste.TypeListe
    End Structure

    ''' <summary>
    ''' Each structure from here on only groups the filter keys (tiers, PN, site, depot or RFQ
    ''' identifiers) that one kind of list takes; none holds behavior.
    ''' </summary>
    Public Structure ListeBanette
        Public IDSite As Integer
        Public SubDocType As String
    End Structure

    Public Structure ListeCaracteristiquePN
        Public IDPN As Integer
    End Structure

    Public Structure ListeCertifications
        Public IDTiers As Integer
    End Structure

    Public Structure ListeContactTiers
        Public IDTiers As Integer
    End Structure

    Public Structure ListeCoordTiers
        Public IDTiers As Integer
        Public TypeCoord As Char
    End Structure

    Public Structure ListeDepotPN
        Public IDPN As Integer
    End Structure

    Public Structure ListeDepotReception
        Public IDPN As Integer
        Public IDSite As Integer
    End Structure

    Public Structure ListeDepotSite
        Public IDTiers As Integer
    End Structure

    Public Structure ListeDistribuePar
        Public IDTiers As Integer
    End Structure

    Public Structure ListeDistributeurDe
        Public IDTiers As Integer
    End Structure

    Public Structure ListeInterchangePN
        Public IDPN As Integer
    End Structure

    Public Structure ListeInterchangePNAndObsoletes
        Public IDPN As Integer
    End Structure

    Public Structure ListeLicenceImport
        Public IDTiers As Integer
    End Structure

    Public Structure ListeLocaVides
        Public IDDepot As Integer
    End Structure

    Public Structure ListePNInterchange
        Public IDPN As Integer
    End Structure

    Public Structure ListePNKit
        Public IDPN As Integer
    End Structure

    Public Structure ListePOEnAttente
        Public IDRFQ As Integer
    End Structure

    Public Structure ListePOFacture
        Public IDTiers As Integer
    End Structure

    ''' <summary>
    ''' Unlike the other structures, this one carries several filters together: tiers, site, two
    ''' flags and four reference strings.
    ''' </summary>
    Public Structure ListeRequisitionFacture
        Public IDTiers As Integer
        Public IDSite As Integer
        Public FlgIntersite As Boolean
        Public FlgDS As Boolean
        Public RefOutlet As String
        Public refClient As String
        Public firstReq As String
        Public refClientOrigine As String
    End Structure

    Public Structure ListeSitesTiers
        Public IDTiers As Integer
    End Structure

    Public Structure ListeTransitairesTiers
        Public IDTiers As Integer
    End Structure

    Public Structure ListeUOMPN
        Public IDPN As Integer
    End Structure

    ''' <summary>
    ''' The mode in which the list opens a document form (its Mode property), on the values of
    ''' SPM_Core.Module1.ModeOuverture.
    ''' </summary>
    Public Enum TypeModeFenetre As Integer
        Consultation = SPM_Core.Module1.ModeOuverture.Consultation
        Modification = SPM_Core.Module1.ModeOuverture.Modification
        Creation = SPM_Core.Module1.ModeOuverture.Creation
    End Enum

    ''' <summary>
    ''' Values are set explicitly from 0 through 37 with no gaps, so a new kind should take 38 to
    ''' leave every existing integer value unchanged.
    ''' </summary>
    Public Enum TypeListe As Integer
        ListeClient = 0
        ListeFournisseur = 1
        ListeSite = 2
        ListeDepot = 3
        ListeContact = 4
        ListeTransitaire = 5
        ListePN = 6
        ListeDescription = 7
        ListeQuotation = 8
        ListeRFQ = 9
        ListeRequisition = 10
        ListePO = 11
        ListeTypeCompteur = 12
        ListeReception = 13
        ListeExpedition = 14
        ListeRepairQuotation = 15
        ListeRepairRequisition = 16
        ListePOReception = 17
        ListeRequisitionExpedition = 18
        ListeEffectivite = 19
        ListeFrais = 20
        ListeCertification = 21
        ListeMilSpec = 22
        ListeOTANSpec = 23
        ListeAutreSpec = 24
        ListeDocumentation = 25
        ListeTitreTarif = 26
        ListeLicenceImport = 27
        ListeUOM = 28
        ListeATA = 29
        ListeCommerciaux = 30
        ListeFactureFournisseur = 31
        ListeFactureClient = 32
        ListeCommentaire = 33
        ListeWO = 34
        ListeCreditNoteClient = 35
        ListeCreditNoteFournisseur = 36
        ListePNKit = 37
    End Enum


    ''' <summary>
    ''' Opens a customer invoice form in creationParent mode for the invoice on the active row, then
    ''' closes the list so only the new form stays open.
    ''' </summary>
    Private Sub CTX_Create_CreditNote_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTX_Create_CreditNote.Click
        ' The invoice id read from the active row becomes the parent of the credit note being
        ' created.
        Dim idAvoir As Integer = CInt(FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex, FPS_COL_CUSTOMERINVOICE_INDEX).Value)


        Dim Frm As New frm_customerInvoice(True)

        Frm.MdiParent = Me.MdiParent
        Frm.Mode = ModeOuverture.creationParent


        ' The parent invoice id is handed over only after open() has run on the new form.
        Frm.open()
        Frm.setIdFactureParent(idAvoir)

        Me.Close()
    End Sub

    ''' <summary>
    ''' Approves the invoice on the active row only if its status cell shows the waiting-validation
    ''' text; in every other case the same cannot-approve message is shown.
    ''' </summary>
    Private Sub CTXMNU_APPROVE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_APPROVE.Click

        Dim idInvoice As Integer

        idInvoice = CInt(FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex, FPS_COL_CUSTOMERINVOICE_INDEX).Value)
		
		'Statut EN ATTENTE VALIDATION
        Dim statut As String
        ' Column 4 is a fixed index holding the displayed status text, so the test below compares
        ' localized strings rather than a status code.
        statut = FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex, 4).Value
     
        If statut = GetLocalStr("Status_WaitingValidation") Then
            'Modif Customer invoice (15/01/2013)
            Dim reussite As Boolean = webCustomerInvoice.approveInvoice(idInvoice, User.Nom + " " + User.Prenom, User.IDUser)
            If reussite Then
                ' On success only the grid cell is updated in place; the list is not reloaded.
                FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex, 4).Value = GetLocalStr("Status_Validated")
            Else
                MessageBox.Show(GetLocalStr("INVOICE_CANTAPPROVE"))
            End If
        Else
            MessageBox.Show(GetLocalStr("INVOICE_CANTAPPROVE"))
        End If

    End Sub

    ''' <summary>
    ''' Shows the PO status window first, then passes it the id, code and name of the client on the
    ''' active row of the client list.
    ''' </summary>
    Private Sub CtxMnu_POStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CtxMnu_POStatus.Click

        Dim NouveauFrom As New FRM_POStatus
        NouveauFrom.MdiParent = Me.MdiParent
        NouveauFrom.Show()

        Dim idclient As Integer = CInt(FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex, FPS_COL_LISTECLIENT_IDTIERS).Value)
        Dim code As String = CStr(FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex, FPS_COL_LISTECLIENT_CODE).Value)
        Dim nom As String = CStr(FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex, FPS_COL_LISTECLIENT_NOM).Value)

        NouveauFrom.setClient(idclient, code, nom)


    End Sub


    ''' <summary>
    ''' Opens a PO status window for the client of the requisition on the active row and attaches
    ''' that requisition to it.
    ''' </summary>
    Private Sub ctxmnu_AddToPOStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxmnu_AddToPOStatus.Click

        Dim selection As FarPoint.Win.Spread.Model.CellRange() = FPS_LISTE_Sheet1.GetSelections
        Dim ds As DataSet

        ' GetUpperBound(0) is the count of selection ranges minus one. Three or more ranges stop
        ' here, while one or two go on; for example, two ranges give 1. Only the active row is
        ' used after this check.
        If selection.GetUpperBound(0) > 1 Then
            Return
        End If

        ' The requisition code on the active row is sent to the web service; only the first row of
        ' the first returned table is read, so at least one row is expected.
        ds = webRequisition.getClientFromSelectedReq(CStr(FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex, FPS_COL_LISTEREQUISITION_CODE).Value))

        Dim NouveauFrom As New FRM_POStatus
        NouveauFrom.MdiParent = Me.MdiParent
        NouveauFrom.Show()
        NouveauFrom.setClient(CInt(ds.Tables(0).Rows(0).Item("idtiers")), CStr(ds.Tables(0).Rows(0).Item("code")), CStr(ds.Tables(0).Rows(0).Item("nom")))
        ' The requisition is set after the client, using the same active-row code that was sent to
        ' the service.
        NouveauFrom.setReq(CStr(FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex, FPS_COL_LISTEREQUISITION_CODE).Value))


    End Sub

End Class
