' Opens, loads, closes and fills an MDI delivery note form. On load it sets the opening mode from
' the user's rights and fills the combos. It then either loads an existing delivery or, in
' creation mode, sets today's date and reserves a document number through m_numTools. Closing
' first closes the child windows, offers to save pending changes and then reports the close to
' m_numTools. The type chosen in CBX_DELIVERYTYPE becomes m_dnType, which decides which
' type-specific tab sits at index 1 of TAB_MAIN. The Create methods turn the form into a delivery
' for a repair requisition or a customer exchange, load that document's lines and copy its
' forwarder, priority and site.
Imports TalvoVia
Imports System.Resources
Imports SPM_Core.Module1
Partial Public Class FRM_DELIVERY
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument, IDoc

#Region "Déclarations"
#End Region

#Region " Windows Form Designer generated code "
#End Region

#Region "Ouverture"
    ''' <summary>
    ''' Returns False and disposes this new instance when another delivery window already shows the
    ''' same IDExpedition and is not in creation mode; that window is activated instead and restored
    ''' if minimized. Otherwise this form is shown and True is returned, so callers must check the
    ''' result before they use the form.
    ''' </summary>
    Public Function open() As Boolean
        Dim FenetreEnCours As Form
        Dim FenetreExpedition As FRM_DELIVERY

        For Each FenetreEnCours In MdiParent.MdiChildren
            If TypeOf FenetreEnCours Is FRM_DELIVERY And Not FenetreEnCours Is Me Then
                FenetreExpedition = CType(FenetreEnCours, FRM_DELIVERY)
                ' A window in creation mode never counts as a match, so several new deliveries can
                ' be open at once even when their IDExpedition values are equal.
                If FenetreExpedition.Expedition.IDExpedition = Expedition.IDExpedition And Not FenetreExpedition.ModeOuverture = ModeOuverture.Creation Then
                    FenetreEnCours = Nothing
                    ' After Dispose this instance must not be used, which is why the method
                    ' returns right after bringing the other window forward.
                    Dispose()
                    FenetreExpedition.Activate()
                    If FenetreExpedition.WindowState = FormWindowState.Minimized Then FenetreExpedition.WindowState = FormWindowState.Normal
                    Return False
                End If
            End If
        Next
        FenetreEnCours = Nothing
        Me.Show()
        Return True
    End Function
#End Region

#Region "DocNumber tools"

    ''' <summary>
    ''' Asks m_numTools for a number for the selected site, passing the current text of
    ''' TBX_DELIVERY_NOTE and dontAnnule unchanged. It writes the returned number into both the text
    ''' box and Expedition, and the format into Expedition, so the two stay in step. m_numTools must
    ''' already exist, which InitDocNumber ensures.
    ''' </summary>
    Private Sub getNumdoc(Optional ByVal dontAnnule As Boolean = False)
        Dim res As CNumdocTool.NumResult
        res = m_numTools.getNumdoc(CBX_SITE.SelectedValue, TBX_DELIVERY_NOTE.Text, dontAnnule)

        TBX_DELIVERY_NOTE.Text = res.Numdoc
        Expedition.IDFormat = res.IDFormat
        Expedition.NumeroBL = res.Numdoc
    End Sub

    ''' <summary>
    ''' Reports the close to m_numTools with site, number and opening mode, except on a forced close
    ''' or when DialogResult is Abort, the value the Closing handler sets when it cancels the close.
    ''' m_numTools is assigned in InitDocNumber, which Load calls in creation mode; the Nothing
    ''' check covers forms where it was never set.
    ''' </summary>
    Private Sub FRM_DELIVERY_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If m_forceClose Then Return
        If DialogResult = DialogResult.Abort Then Return
        If Not m_numTools Is Nothing Then
            m_numTools.onDocClose(CBX_SITE.SelectedValue, Expedition.NumeroBL, ModeOuverture)
        End If
    End Sub

#End Region

#Region "Chargement"
    ''' <summary>
    ''' Order matters here. The opening mode is settled before fields, menus and combos are set up.
    ''' An existing delivery is read and the grid formatted before the values are displayed.
    ''' InitModeOuverture follows MiseEnFormeSpread, as its own comment requires. ChargementEnCours
    ''' stays True until the controls are filled.
    ''' </summary>
    Private Sub FRM_DELIVERY_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim d As Date
        Dim j As Integer
        Dim Drow As data.DataRow
        Dim Dcol As Object

        DebutAttente()
        ChargementEnCours = True   'Indique le début du chargement pour empécher le déclenchement des événements

        Call InitStyle(Me)

        ' For an existing delivery, the CATEGORIES row whose LIBELLE is Category_Delivery sets the
        ' mode: MODIFIER true gives Modification, otherwise Consultation. With no such row the
        ' mode set by the caller stays; with several rows the last one wins.
        If ModeOuverture <> ModeOuverture.Creation Then
            For j = 0 To (DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1)
                Drow = DroitsUtilisateur.Tables("CATEGORIES").Rows(j)
                Dcol = Drow("LIBELLE")
                If Dcol = "Category_Delivery" Then
                    If DroitsUtilisateur.Tables("CATEGORIES").Rows(j)("MODIFIER") Then
                        ModeOuverture = SPM_Core.Module1.ModeOuverture.Modification
                    Else
                        ModeOuverture = SPM_Core.Module1.ModeOuverture.Consultation
                    End If
                End If
                Drow = Nothing
            Next j
        End If
        InitChampsObligatoires() 'Définit les champs obligatoires

        InitMenuExtender(MenuExtender1)
        AfficheIcones()
        ChargementToolTip()

        InitFormatDateHeure_DTP_Date()
        InitCombos()


        If ModeOuverture <> ModeOuverture.Creation Then
            GetGeneralInfos()
            GetRequisitionInfos()
            MiseEnFormeSpread()
            AfficheGeneralInfos()
        Else
            MiseEnFormeSpread()
            ' Both pickers get the same Now value, so a new delivery starts with its date equal to
            ' its customs date.
            d = Now
            DTP_DATE.Value = d
            DTP_CUSTOMSDATE.Value = d
            InitDocNumber() 'Obtient a la volée le prochain numéro de RA
        End If

        InitMenus()
        InitModeOuverture() 'Doit être impérativement en fin après MiseEnFormeSpread parce qu'il y a le blocage des cellule des pièces.
        ChargementEnCours = False

        ' Runs after the combos are filled and ChargementEnCours is cleared, so CBX_DELIVERYTYPE
        ' already holds the delivery's type when m_dnType and the tabs are derived from it.
        initDeliveryType()

        updateTabs()
        updatePakingButton()
        ' Changement is saved here and restored below, so the ready-to-ship updates cannot leave
        ' the modified flag different from what loading produced.
        Dim temp As Boolean = Changement
        Call updateReadyToShipDateVisibility()
        ' A Nothing date means none is recorded; the picker then keeps its current value.
        If Expedition.DateReadyToShip <> Nothing Then
            dtp_readyToShip.Value = Expedition.DateReadyToShip
        End If
        Changement = temp
        FinAttente(False)
    End Sub

    ''' <summary>
    ''' Maps the id selected in CBX_DELIVERYTYPE to m_dnType; any id not listed falls back to
    ''' Standard. Both repair types disable BTN_CREATERF, and the other types leave it unchanged.
    ''' </summary>
    Private Sub initDeliveryType()
        Select Case CInt(CBX_DELIVERYTYPE.SelectedValue)
            Case DonneesStandard.Constantes.Delivery_Type_idRepairOrder
                m_dnType = DeliveryType.RepairOrder
                BTN_CREATERF.Enabled = False
            Case DonneesStandard.Constantes.Delivery_Type_idRepairReq
                m_dnType = DeliveryType.RepairRequisition
                BTN_CREATERF.Enabled = False
            Case DonneesStandard.Constantes.Delivery_Type_idSale
                m_dnType = DeliveryType.Sale
            Case DonneesStandard.Constantes.Delivery_Type_idExcClient
                m_dnType = DeliveryType.ExcClient
            Case DonneesStandard.Constantes.Delivery_Type_idExcFour
                m_dnType = DeliveryType.ExchangeOrder
            Case DonneesStandard.Constantes.Delivery_Type_idWorkOrder
                m_dnType = DeliveryType.WorkOrder
            Case Else
                m_dnType = DeliveryType.Standard
        End Select
    End Sub
#End Region

#Region "Fermeture"
    ''' <summary>
    ''' Closes each registered child window first. If any child ends with DialogResult Abort, this
    ''' close is cancelled and Abort is passed on. With unsaved changes the user chooses Yes, No or
    ''' Cancel. Yes saves through EnregistreDelivery and cancels the close if saving returns False.
    ''' Cancel cancels the close. No leaves DialogResult at No and lets the form close unsaved.
    ''' </summary>
    Private Sub FRM_DELIVERY_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim FenetreEnfant As Form
        Dim ResultatDemandeEnregistrement As System.Windows.Forms.DialogResult
        Dim result As Boolean

        If m_forceClose Then
            Exit Sub
        End If
        For Each FenetreEnfant In FenetresEnfants
            FenetreEnfant.Activate()
            FenetreEnfant.Close()
            If FenetreEnfant.DialogResult = DialogResult.Abort Then
                e.Cancel = True
                Me.DialogResult = DialogResult.Abort
                Exit Sub
            End If
        Next

        ' Turns grid edit mode off before Changement is read and before any save runs.
        FPS_DELIVERY.EditMode = False
        If Changement Then
            Me.DialogResult = System.Windows.Forms.DialogResult.No
            ResultatDemandeEnregistrement = MessageBox.Show(ressource.GetString("Question_SaveBeforeClosing"), _
                                           ressource.GetString("Title_Delivery"), _
                                           MessageBoxButtons.YesNoCancel, _
                                           MessageBoxIcon.Question, _
                                           MessageBoxDefaultButton.Button1)
            If ResultatDemandeEnregistrement = DialogResult.Yes Then
                result = EnregistreDelivery(False)
                If Not result Then
                    e.Cancel = True
                    Me.DialogResult = DialogResult.Abort
                Else
                    Me.DialogResult = DialogResult.Yes
                End If
            ElseIf ResultatDemandeEnregistrement = DialogResult.Cancel Then
                e.Cancel = True
                Me.DialogResult = DialogResult.Abort
            End If
        End If
    End Sub

    ''' <summary>
    ''' One handler for all the listed header fields; any edit to them marks the delivery as
    ''' changed.
    ''' </summary>
    Private Sub TBX_NUMBER_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBX_AWB.TextChanged, CBX_FORWARDAGENT.SelectedIndexChanged, DTP_DATE.ValueChanged, TBX_DELIVERY_NOTE.TextChanged, TBX_EXPORTDOC.TextChanged, TBX_ITEM.TextChanged, DTP_CUSTOMSDATE.ValueChanged, CBX_PRIORITYLEVEL.SelectedIndexChanged, RTB_COMMENT.TextChanged
        Call SetFlagChangement(True)
    End Sub

#End Region

#Region "Numéro Document"
    ''' <summary>
    ''' Opens the format picker for delivery documents of the selected site. It is added to
    ''' FenetresEnfants only when Open succeeds, so the Closing handler closes it along with this
    ''' form. The user's choice is applied in FRM_SELECTFORMAT_Closing.
    ''' </summary>
    Private Sub BTN_DELIVERY_NOTE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_DELIVERY_NOTE.Click
        'declaration d'une variable de type Frm_SelectFormat
        Dim NomFenetre As New FRM_SelectFormat(FRM_SelectFormat.TypeDeDoc.Order, FRM_SelectFormat.SousTypeDeDoc.Expedition, CBX_SITE.SelectedValue)

        NomFenetre.MdiParent = MdiParent
        NomFenetre.FenetreParent = Me
        AddHandler NomFenetre.Closing, AddressOf FRM_SELECTFORMAT_Closing

        If NomFenetre.Open Then
            FenetresEnfants.Add(NomFenetre)
        End If
    End Sub

    ''' <summary>
    ''' Acts only when the picker closes with Yes. RDB_NEXT reserves a new number through
    ''' getNumdoc(True) and takes IDNumDoc from getNumber(0). RDB_UNUSED copies IDNumDoc, the number
    ''' and the format from getNumber(0), (1) and (2). With any other result the current number
    ''' stays.
    ''' </summary>
    Private Sub FRM_SELECTFORMAT_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim ResultatSelectionFormat As FRM_SelectFormat
        ResultatSelectionFormat = CType(sender, FRM_SelectFormat)
        If ResultatSelectionFormat.DialogResult = DialogResult.Yes Then
            If ResultatSelectionFormat.RDB_NEXT.Checked Then
                getNumdoc(True)
                Expedition.IDNumDoc = CType(sender, FRM_SelectFormat).getNumber(0)
            ElseIf ResultatSelectionFormat.RDB_UNUSED.Checked Then
                ' Must run before TBX_DELIVERY_NOTE.Text is overwritten below, because it is given
                ' the number currently shown.
                m_numTools.tryToAnnuleResa(CBX_SITE.SelectedValue, TBX_DELIVERY_NOTE.Text)

                Expedition.IDNumDoc = CType(sender, FRM_SelectFormat).getNumber(0)
                Expedition.NumeroBL = CType(sender, FRM_SelectFormat).getNumber(1)
                Expedition.IDFormat = CType(sender, FRM_SelectFormat).getNumber(2)
                TBX_DELIVERY_NOTE.Text = Expedition.NumeroBL
            End If
        End If
    End Sub

    ''' <summary>
    ''' Creates the number tool for BD_Delivery and reserves a number at once; in this code Load
    ''' calls it only in creation mode.
    ''' </summary>
    Private Sub InitDocNumber()
        m_numTools = New CNumdocTool("BD_Delivery")
        getNumdoc()
    End Sub
#End Region

#Region "Need Order"
    ''' <summary>
    ''' With a linked customer order (IDCmdClient above 0), that order opens in a requisition
    ''' window. Otherwise a list of requisitions to deliver opens in list mode, and
    ''' FRM_LISTE_REQUISITION_Closing handles what the user picks.
    ''' </summary>
    Private Sub BTN_ORDER_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_ORDER.Click
        Dim DemandeAchat As FRM_REQUISITION
        Dim ListeDemandeAchat As FRM_NewList
        If Expedition.IDCmdClient > 0 Then
            DemandeAchat = New FRM_REQUISITION()
            DemandeAchat.IDRequisition = Expedition.IDCmdClient
            DemandeAchat.MdiParent = m_MDI
            If DemandeAchat.open Then
                DemandeAchat.Show()
            End If

        Else
            ListeDemandeAchat = FRM_NewList.Open(New CListInfos_Requisition(CListInfos_Requisition.ETypeListeRequisition.RequisitionToDeliver, 0))
            ListeDemandeAchat.ModeListe = True
            AddHandler ListeDemandeAchat.FormClosing, AddressOf FRM_LISTE_REQUISITION_Closing
        End If
    End Sub
#End Region

#Region "DN type"
    ''' <summary>
    ''' Sets the type and rebuilds the tabs; updatecbx also moves CBX_DELIVERYTYPE to the matching
    ''' id.
    ''' </summary>
    Private Sub setDNType(ByVal type As DeliveryType, Optional ByVal updatecbx As Boolean = False)
        m_dnType = type
        updateTabs(updatecbx)
    End Sub

    ''' <summary>
    ''' Removes every type-specific tab still attached (Parent not Nothing), then inserts at most
    ''' one at index 1, so repeated calls never duplicate a tab. Standard adds no tab and enables
    ''' CBX_SITE and the add menu. Sale and both repair types disable that menu. Standard selects id
    ''' 3 directly, the others read their id from CConstantesManager, and an unknown type throws.
    ''' </summary>
    Private Sub updateTabs(Optional ByVal updatecbx As Boolean = False)
        If TAB_REQUISITION.Parent IsNot Nothing Then
            TAB_MAIN.TabPages.Remove(TAB_REQUISITION)
        End If

        If TAB_RO.Parent IsNot Nothing Then
            TAB_MAIN.TabPages.Remove(TAB_RO)
        End If

        If TAB_RRQ.Parent IsNot Nothing Then
            TAB_MAIN.TabPages.Remove(TAB_RRQ)
        End If

        If TAB_EXC_FLAT.Parent IsNot Nothing Then
            TAB_MAIN.TabPages.Remove(TAB_EXC_FLAT)
        End If

        If TAB_EXC_FOUR.Parent IsNot Nothing Then
            TAB_MAIN.TabPages.Remove(TAB_EXC_FOUR)
        End If
        If TAB_WORKORDER.Parent IsNot Nothing Then
            TAB_MAIN.TabPages.Remove(TAB_WORKORDER)
        End If

        Select Case m_dnType
            Case DeliveryType.Sale
                TAB_MAIN.TabPages.Insert(1, TAB_REQUISITION)
                CTXMNU_DELIVERY_ADD.Enabled = False
                If updatecbx Then
                    CBX_DELIVERYTYPE.SelectedValue = CConstantesManager.getInstance().Delivery_Type_idSale
                End If
            Case DeliveryType.Standard
                CTXMNU_DELIVERY_ADD.Enabled = True
                If updatecbx Then
                    CBX_DELIVERYTYPE.SelectedValue = 3
                End If
                CBX_SITE.Enabled = True
            Case DeliveryType.RepairOrder
                TAB_MAIN.TabPages.Insert(1, TAB_RO)
                CTXMNU_DELIVERY_ADD.Enabled = False
                If updatecbx Then
                    CBX_DELIVERYTYPE.SelectedValue = CConstantesManager.getInstance().Delivery_Type_idRepairOrder
                End If
            Case DeliveryType.RepairRequisition
                TAB_MAIN.TabPages.Insert(1, TAB_RRQ)
                CTXMNU_DELIVERY_ADD.Enabled = False
                If updatecbx Then
                    CBX_DELIVERYTYPE.SelectedValue = CConstantesManager.getInstance().Delivery_Type_idRepairReq
                End If
            Case DeliveryType.ExcClient
                TAB_MAIN.TabPages.Insert(1, TAB_EXC_FLAT)
                If updatecbx Then
                    CBX_DELIVERYTYPE.SelectedValue = CConstantesManager.getInstance().Delivery_Type_idExcClient
                End If
            Case DeliveryType.ExchangeOrder
                TAB_MAIN.TabPages.Insert(1, TAB_EXC_FOUR)
                If updatecbx Then
                    CBX_DELIVERYTYPE.SelectedValue = CConstantesManager.getInstance().Delivery_Type_idExcFour
                End If
            Case DeliveryType.WorkOrder
                TAB_MAIN.TabPages.Insert(1, TAB_WORKORDER)
                If updatecbx Then
                    CBX_DELIVERYTYPE.SelectedValue = CConstantesManager.getInstance().Delivery_Type_idWorkOrder
                End If

            Case Else
                Throw New Exception("FRM_Delivery.setDNType : type '" & m_dnType.ToString() & "' non géré.")
        End Select
    End Sub

#Region "Fonctions lourdes"
    ''' <summary>
    ''' Fills Commande from the customer exchange with id m_idExc_CmdClient; CreateDNFromFlatExc
    ''' then reads forwarder, priority and site from it.
    ''' </summary>
    Private Sub GetExcClientInfos()
        ' On failure the exception is passed on to the caller, whose handler shows the error.
        Commande = rs_ExchangeClient.getInfosDiversExcClientAsSRequisition(Expedition.m_idExc_CmdClient)
    End Sub

    ''' <summary>
    ''' Fills Commande from the work order with id m_idKit_WorkOrder.
    ''' </summary>
    Private Sub GetWorkOrderInfos()
        ' On failure the exception is passed on to the caller, whose handler shows the error.
        Commande = rs_WorkOrder.getInfosDiversWorkOrderAsSRequisition(Expedition.m_idKit_WorkOrder)
    End Sub

    ''' <summary>
    ''' Fills Commande from the repair requisition with id m_idRep_CmdClient;
    ''' CreateDNFromRepairRequisition reads its header fields from it.
    ''' </summary>
    Private Sub GetRepairRequisitionInfos()
        ' On failure the exception is passed on to the caller, whose handler shows the error.
        Commande = rs_RepairReq.getInfosDiversRepReqAsSRequisition(Expedition.m_idRep_CmdClient)
    End Sub

    ''' <summary>
    ''' Fills Commande from the repair order with id m_idRep_CmdFour.
    ''' </summary>
    Private Sub GetRepairOrderInfos()
        ' On failure the exception is passed on to the caller, whose handler shows the error.
        Commande = rs_RepairCmdFour.getInfosDiversRepairOrderAsSRequisition(Expedition.m_idRep_CmdFour)
    End Sub

    ''' <summary>
    ''' Unlike the four helpers above, this one catches the error and shows it itself; on failure
    ''' the assignment never happens, so Commande keeps its previous value.
    ''' </summary>
    Private Sub GetExchangeOrderInfos()
        Try
            Commande = rs_ExchangeFour.getInfosDiversExchangeOrderAsSRequisition(Expedition.m_idExc_CmdFour)
        Catch ex As Exception
            Dim ErreurMsg As New FRM_Erreur(ressource.GetString("Error_GettingDeliveryInfo"), _
                           ex.Message & vbCr & ex.StackTrace, _
                           ressource.GetString("Title_Receipt"), _
                           FRM_Erreur.MessageErreurIcone.Error)
            ErreurMsg.ShowDialog()
            ErreurMsg.Dispose()
        End Try
    End Sub
#End Region

#Region "Creation"
    ''' <summary>
    ''' Turns this form into a delivery for a repair requisition. A locked customer stops it with a
    ''' message before anything on the form changes. Otherwise it switches type and tab, clears the
    ''' grid and appends the requisition's lines to Expedition.Lignes. It then copies forwarder,
    ''' priority and site from the requisition header. Any error goes to a dialog, and the form is
    ''' marked changed either way.
    ''' </summary>
    Sub CreateDNFromRepairRequisition(ByVal numero As String, ByVal idRep_CmdClient As Integer)
        ' Rows(0) throws when the requisition id matches no row, and this happens before the form
        ' is changed.
        Dim idclient As Integer = webFreeRequest.ExecuteRequest("select idclient from rep_cmdclient where id = " & idRep_CmdClient).Tables(0).Rows(0)(0)
        If rs_Customer.isCustomerLocked(idclient) Then
            FinAttente(False)
            FRM_CUSTOMER.ShowLockedMessage()
            Return
        End If
        ' Set before setDNType so that changing CBX_DELIVERYTYPE and the other controls runs with
        ' the loading flag raised.
        ChargementEnCours = True
        setDNType(DeliveryType.RepairRequisition, True)
        tbx_RepairReq.Text = numero
        Expedition.m_idRep_CmdClient = idRep_CmdClient

        Try
            If Not Expedition.Lignes Is Nothing Then
                Dim iLigneCourante As Integer
                ' Each row for which LigneGroupe is False goes to SupprimerLigneExpedition;
                ' RowCount = 0 below then empties the grid.
                For iLigneCourante = 0 To FPS_DELIVERY_Sheet1.RowCount - 1
                    If Not LigneGroupe(iLigneCourante, FPS_DELIVERY_Sheet1) Then
                        SupprimerLigneExpedition(FPS_DELIVERY_Sheet1, iLigneCourante)
                    End If
                Next
            End If
            FPS_DELIVERY_Sheet1.RowCount = 0
            InitConstantes()
            Dim dl As TalvoVia.CLigneDelivery() = webDelivery.getInfosLignesFromRepairRequisition(Expedition.m_idRep_CmdClient, "DELIVERY_PN", Module1.User.IDUser)

            If Not dl Is Nothing Then

                Dim cpt As Integer
                If Expedition.Lignes Is Nothing Then
                    cpt = 0
                Else
                    cpt = Expedition.Lignes.GetUpperBound(0) + 1
                End If
                ' Example: 3 existing lines (upper bound 2) give cpt = 3. 2 fetched lines (upper
                ' bound 1) resize the array to upper bound 4, five slots, and CopyTo fills slots 3
                ' and 4.
                ReDim Preserve Expedition.Lignes(cpt + dl.GetUpperBound(0))
                dl.CopyTo(Expedition.Lignes, cpt)
                dl = Nothing
                AfficheLignes(True, 0, -1, Nothing)
            End If

            GetRepairRequisitionInfos()
            Expedition.IDTransitaire = Commande.idTransitaire
            CBX_FORWARDAGENT.SelectedValue = Expedition.IDTransitaire
            Expedition.IDCriticite = Commande.IDCriticite
            ' A zero IDCriticite leaves the priority combo as it is. Otherwise each item is
            ' selected in turn until its value matches. With no match the loop ends with the last
            ' item selected.
            If Expedition.IDCriticite Then
                For Each item In CBX_PRIORITYLEVEL.Items
                    CBX_PRIORITYLEVEL.SelectedItem = item
                    If CBX_PRIORITYLEVEL.SelectedValue = Expedition.IDCriticite Then
                        Exit For
                    End If
                Next
            End If

            Expedition.IDSite = Commande.IDSite
            ' Same search as for priority: each site is selected in turn until one matches
            ' Expedition.IDSite, and the last site stays selected if none does.
            If Expedition.IDSite Then
                For Each item In CBX_SITE.Items
                    CBX_SITE.SelectedItem = item
                    If CBX_SITE.SelectedValue = Expedition.IDSite Then
                        Exit For
                    End If
                Next
            End If

            UpdateMenuContextAdd()
        Catch ex As Exception
            Dim ErreurMsg As New FRM_Erreur(ressource.GetString("Error_GettingDeliveryInfo"), _
                           ex.Message & vbCr & ex.StackTrace, _
                           ressource.GetString("Title_Receipt"), _
                           FRM_Erreur.MessageErreurIcone.Error)
            ErreurMsg.ShowDialog()
            ErreurMsg.Dispose()
        End Try
        ' Runs after both success and a shown error. Changement = True makes a later close ask
        ' whether to save.
        ChargementEnCours = False
        Changement = True
    End Sub
    ''' <summary>
    ''' Same steps as CreateDNFromRepairRequisition, but for a customer exchange. The customer is
    ''' idtiers_customer of exc_cmdclient, the type is ExcClient, and the lines and header come from
    ''' the exchange.
    ''' </summary>
    Sub CreateDNFromFlatExc(ByVal numero As String, ByVal idExc_cmdclient As Integer)
        ' Rows(0) throws when the exchange id matches no row; the form has not been changed yet at
        ' that point.
        Dim idclient As Integer = webFreeRequest.ExecuteRequest("select idtiers_customer from exc_cmdclient where id = " & idExc_cmdclient).Tables(0).Rows(0)(0)
        If rs_Customer.isCustomerLocked(idclient) Then
            FinAttente(False)
            FRM_CUSTOMER.ShowLockedMessage()
            Return
        End If

        ChargementEnCours = True
        setDNType(DeliveryType.ExcClient, True)
        tbx_Exc_Flat.Text = numero
        Expedition.m_idExc_CmdClient = idExc_cmdclient

        Try
            If Not Expedition.Lignes Is Nothing Then
                Dim iLigneCourante As Integer
                For iLigneCourante = 0 To FPS_DELIVERY_Sheet1.RowCount - 1
                    If Not LigneGroupe(iLigneCourante, FPS_DELIVERY_Sheet1) Then
                        SupprimerLigneExpedition(FPS_DELIVERY_Sheet1, iLigneCourante)
                    End If
                Next
            End If
            FPS_DELIVERY_Sheet1.RowCount = 0
            InitConstantes()
            Dim dl As TalvoVia.CLigneDelivery() = webDelivery.getInfosLignesFromExcClient(Expedition.m_idExc_CmdClient, "DELIVERY_PN", Module1.User.IDUser)

            If Not dl Is Nothing Then

                Dim cpt As Integer
                If Expedition.Lignes Is Nothing Then
                    cpt = 0
                Else
                    cpt = Expedition.Lignes.GetUpperBound(0) + 1
                End If
                ' Appends after any lines left in Expedition.Lignes, using the same index
                ' arithmetic as the repair requisition case.
                ReDim Preserve Expedition.Lignes(cpt + dl.GetUpperBound(0))
                dl.CopyTo(Expedition.Lignes, cpt)
                dl = Nothing
                AfficheLignes(True, 0, -1, Nothing)
            End If

            GetExcClientInfos()
            Expedition.IDTransitaire = Commande.idTransitaire
            CBX_FORWARDAGENT.SelectedValue = Expedition.IDTransitaire
            Expedition.IDCriticite = Commande.IDCriticite
            If Expedition.IDCriticite Then
                For Each item In CBX_PRIORITYLEVEL.Items
                    CBX_PRIORITYLEVEL.SelectedItem = item
                    If CBX_PRIORITYLEVEL.SelectedValue = Expedition.IDCriticite Then
                        Exit For
                    End If
                Next
            End If

            Expedition.IDSite = Commande.IDSite
            ' A zero site id leaves CBX_SITE as it is; otherwise the last site stays selected when
            ' none matches.
            If Expedition.IDSite Then
                For Each item In CBX_SITE.Items
                    CBX_SITE.SelectedItem = item
                    If CBX_SITE.SelectedValue = Expedition.IDSite Then
                        Exit For
                    End If
                Next
            End If

            UpdateMenuContextAdd()

        Catch ex As Exception
            Dim ErreurMsg As New FRM_Erreur(ressource.GetString("Error_GettingDeliveryInfo"), _
                           ex.Message & vbCr & ex.StackTrace, _
                           ressource.GetString("Title_Receipt"), _
                           FRM_Erreur.MessageErreurIcone.Error)
            ErreurMsg.ShowDialog()
            ErreurMsg.Dispose()
        End Try
        ChargementEnCours = False
        Changement = True
    End Sub
#End Region
#End Region

End Class
