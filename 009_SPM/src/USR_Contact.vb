' Shows and edits the contacts attached to one document, or the contacts of a third party, in a
' grid bound through a grid binder. The document can be a repair request, a repair order, a client
' exchange or a supplier exchange. One of the setBy methods loads the contact dataset once and
' binds it, and m_type then decides which document the context-menu actions read from. Adding
' opens a multi-select list of a third party's contacts, and its Closing handler copies each
' chosen contact into a new row. Removing deletes the selected row, and getData hands the same
' dataset to the caller.
Imports TalvoVia
Imports SPM_Core.Module1

Public Class USR_Contact
    Private m_gb As CGridBinder
    ''' <summary>
    ''' Shared by every method. Once it is set, setByTiers returns at once, and each setByDocument
    ''' overload returns if the given document already has contacts.
    ''' </summary>
    Private m_contacts As DTS_rep_contactcmdclient
    ''' <summary>
    ''' Each setByDocument overload sets only its own document field; the menu actions pick the
    ''' field that matches m_type.
    ''' </summary>
    Private m_req As CRepairReq
    Private m_ro As CRepairCmdFour
    Private m_excClient As CExcClient
    Private m_excFour As CExcFour
    Private m_type As FRM_DocListe.ETypeNewList
    Private m_sel As CDatagridviewSelectionManager
    ''' <summary>
    ''' Third-party ID from setByTiers, used by Add when no document of the current type is held.
    ''' </summary>
    Private m_idTiers As Integer

    Public Sub New()
        InitializeComponent()
        m_sel = New CDatagridviewSelectionManager(Grid_Contact)
    End Sub

    Public Sub setByTiers(ByVal idTiers As Integer)
        ' si tu as déjà les contacts,sort
        If Not m_contacts Is Nothing Then Exit Sub

        ' An Integer compared with Nothing is compared with 0, so an ID of 0 loads nothing.
        If idTiers = Nothing Then Exit Sub
        m_idTiers = idTiers
        ' récup contacts
        DebutAttente()
        m_contacts = rs_RepairReq.getContactByTiers(idTiers)
        For Each dr As DataRow In m_contacts.TBL_CONTACT
            ' Marking each fetched row Added makes the dataset report it as a new row rather than
            ' an unchanged one. It also means Remove drops such a row entirely instead of keeping
            ' it as Deleted.
            dr.SetAdded()
        Next
        ' m_gb is only created in the Load handler, so this must run after the control has loaded.
        m_gb.setDataSource(m_contacts)
        Bind_Contact = m_gb.Bind()
        FinAttente(False)
    End Sub
    ''' <summary>
    ''' Spread les contacts a partir d'1 document
    ''' </summary>
    ''' <param name="req"></param>
    ''' <remarks></remarks>
    Public Sub setByDocument(ByRef req As CRepairReq)
        ' si tu as déjà les contacts,sort
        If Not m_contacts Is Nothing AndAlso Not req.Contacts Is Nothing Then Exit Sub
        ' Only the document loaders enable this item; the third-party path leaves it untouched.
        ctxmnu_ViewReqContact.Enabled = True
        DebutAttente()
        m_req = req
        ' The document's Contacts is replaced with a fresh fetch whenever the check above did not
        ' return first.
        m_req.Contacts = rs_RepairReq.getContactDocument(User.IDUser, m_req.IDDocument)
        m_contacts = m_req.Contacts
        m_gb.setDataSource(m_contacts)
        Bind_Contact = m_gb.Bind()
        FinAttente(False)
    End Sub
    ''' <summary>
    ''' Same steps as the repair-request overload, for a repair order, fetched through
    ''' rs_RepairCmdFour.
    ''' </summary>
    Public Sub setByDocument(ByRef ro As CRepairCmdFour)
        If Not m_contacts Is Nothing AndAlso Not ro.Contacts Is Nothing Then Exit Sub
        ctxmnu_ViewReqContact.Enabled = True
        DebutAttente()
        m_ro = ro
        m_ro.Contacts = rs_RepairCmdFour.getContactDocument(User.IDUser, m_ro.IDDocument)
        m_contacts = ro.Contacts
        m_gb.setDataSource(m_contacts)
        Bind_Contact = m_gb.Bind()
        FinAttente(False)
    End Sub
    ''' <summary>
    ''' Same steps for a supplier exchange, fetched through rs_ExchangeFour.
    ''' </summary>
    Public Sub setByDocument(ByRef eo As CExcFour)
        If Not m_contacts Is Nothing AndAlso Not eo.Contacts Is Nothing Then Exit Sub
        ctxmnu_ViewReqContact.Enabled = True
        DebutAttente()
        m_excFour = eo
        m_excFour.Contacts = rs_ExchangeFour.getContactDocument(User.IDUser, m_excFour.IDDocument)
        m_contacts = m_excFour.Contacts
        m_gb.setDataSource(m_contacts)
        Bind_Contact = m_gb.Bind()
        FinAttente(False)
    End Sub

    ''' <summary>
    ''' Same steps for a client exchange, fetched through rs_ExchangeClient.
    ''' </summary>
    Public Sub setByDocument(ByRef Exc As CExcClient)
        If Not m_contacts Is Nothing AndAlso Not Exc.Contacts Is Nothing Then Exit Sub
        ctxmnu_ViewReqContact.Enabled = True
        DebutAttente()
        m_excClient = Exc
        m_excClient.Contacts = rs_ExchangeClient.getContactDocument(User.IDUser, m_excClient.IDDocument)
        m_contacts = m_excClient.Contacts
        m_gb.setDataSource(m_contacts)
        Bind_Contact = m_gb.Bind()
        FinAttente(False)
    End Sub

    ''' <summary>
    ''' Selects which document field and service the menu actions use, so it must be set before they
    ''' run.
    ''' </summary>
    Public Property Type() As FRM_DocListe.ETypeNewList
        Get
            Return m_type
        End Get
        Set(ByVal value As FRM_DocListe.ETypeNewList)
            m_type = value
        End Set
    End Property

    Private Sub USR_Contact_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The binder needs runtime data, so nothing is built inside the designer.
        If Me.DesignMode Then Exit Sub
        m_gb = New CGridBinderSPM(Variable.enumVariable.Client_Contact, Grid_Contact)
    End Sub
    Public Sub updatePrefSpread()
        ' Before Load, m_gb is still Nothing and the refresh is skipped.
        If Not m_gb Is Nothing Then
            m_gb.updateDescriptor()
        End If
    End Sub

    Private Sub Grid_Contact_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Grid_Contact.SelectionChanged
        If m_contacts Is Nothing Then Exit Sub
        ' Reading the columns of a Deleted row throws, so such rows are ignored here.
        If SelectedRow Is Nothing OrElse SelectedRow.RowState = DataRowState.Deleted Then Exit Sub
        With CType(Bind_Contact.Current, DataRowView)
            With CType(.Row, DTS_rep_contactcmdclient.TBL_CONTACTRow)
                ' The item is enabled only when the row has an origin contact.
                ctxmnu_ViewContact.Enabled = Not .IsIDCONTACTORIGINENull
            End With
        End With
    End Sub
    Private Sub showReqContacts()
        ' vérif modif
        If m_req.isModified Then
            ' Contact details are fetched again by IDDocument and matched to the grid row's ID, so
            ' a modified document is refused until saved.
            MessageBox.Show(GetLocalStr("Error_MustSave"), GetLocalStr("Title_RepairReq"), MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        ' récup infos contact a partir du contact fourni par la liste
        Dim ctctem() As Third.CContact = rs_RepairReq.getInfosContact(m_req.IDDocument)
        Dim ctctem2 As Third.CContact
        ' The last contact whose IDContact equals the selected row's ID wins. If none matches,
        ' ctctem2 stays Nothing and is passed on as is.
        For i As Integer = 0 To ctctem.Length - 1
            If ctctem(i).IDContact = SelectedRow.ID Then
                ctctem2 = ctctem(i)
            End If
        Next

        Dim fContact As FRM_Contact = New FRM_Contact(ModeOuverture.Normal, ctctem2, -1, Nothing, False)
        fContact.MdiParent = m_MDI
        fContact.FenetreParent = Me.ParentForm
        fContact.Open()
    End Sub
    ''' <summary>
    ''' Same steps as showReqContacts, using m_ro and rs_RepairCmdFour.
    ''' </summary>
    Private Sub showROContacts()
        ' vérif modif
        If m_ro.isModified Then
            MessageBox.Show(GetLocalStr("Error_MustSave"), GetLocalStr("Title_RepairOrder"), MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        ' récup infos contact a partir du contact fourni par la liste
        Dim ctctem() As Third.CContact = rs_RepairCmdFour.getInfosContact(m_ro.IDDocument)
        Dim ctctem2 As Third.CContact
        For i As Integer = 0 To ctctem.Length - 1
            If ctctem(i).IDContact = SelectedRow.ID Then
                ctctem2 = ctctem(i)
            End If
        Next

        Dim fContact As FRM_Contact = New FRM_Contact(ModeOuverture.Normal, ctctem2, -1, Nothing, False)
        fContact.MdiParent = m_MDI
        fContact.FenetreParent = Me.ParentForm
        fContact.Open()
    End Sub
    ''' <summary>
    ''' Same steps as showReqContacts, using m_excClient and rs_ExchangeClient.
    ''' </summary>
    Private Sub showExcClientContacts()
        ' vérif modif
        If m_excClient.isModified Then
            MessageBox.Show(GetLocalStr("Error_MustSave"), GetLocalStr("Title_ExcClientFlat"), MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        ' récup infos contact a partir du contact fourni par la liste
        Dim ctctItems() As Third.CContact = rs_ExchangeClient.getInfosContact(m_excClient.IDDocument)
        Dim selectedContact As Third.CContact
        For i As Integer = 0 To ctctItems.Length - 1
            If ctctItems(i).IDContact = SelectedRow.ID Then
                selectedContact = ctctItems(i)
            End If
        Next

        Dim contactForm As FRM_Contact = New FRM_Contact(ModeOuverture.Normal, selectedContact, -1, Nothing, False)
        contactForm.MdiParent = m_MDI
        contactForm.FenetreParent = Me.ParentForm
        contactForm.Open()
    End Sub
    Private Sub ctxmnu_ViewReqContact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxmnu_ViewReqContact.Click
        If SelectedRow Is Nothing Then Exit Sub
        ' For example, RepairRequest calls showReqContacts, which reads m_req; any type not listed
        ' throws.
        Select Case m_type
            Case FRM_DocListe.ETypeNewList.RepairOrderE
                showROContacts()
            Case FRM_DocListe.ETypeNewList.RepairRequest
                showReqContacts()
            Case FRM_DocListe.ETypeNewList.ExchangeE
                showExcClientContacts()
            Case Else
                Throw New Exception("USR_Contact.ctxmnu_ViewReqContact_Click : type '" & m_type.ToString & "' non géré.")
        End Select
    End Sub
    ''' <summary>
    ''' The Try returns Nothing when Bind_Contact has no current item or it is not a contact row,
    ''' which is why every caller tests for Nothing first.
    ''' </summary>
    Private ReadOnly Property SelectedRow() As DTS_rep_contactcmdclient.TBL_CONTACTRow
        Get
            Dim sr As DTS_rep_contactcmdclient.TBL_CONTACTRow
            Try
                sr = CType(CType(Bind_Contact.Current, DataRowView).Row, DTS_rep_contactcmdclient.TBL_CONTACTRow)
            Catch ex As Exception
            End Try
            Return sr
        End Get
    End Property
    Private Sub ctxmnu_ViewContact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxmnu_ViewContact.Click
        If SelectedRow Is Nothing Then Exit Sub
        Dim ctct As New Third.CContact
        ' Only the origin ID is set, so the form opens the source contact read-only rather than
        ' this document's copy.
        ctct.IDContact = SelectedRow.IDCONTACTORIGINE
        Dim fContact As FRM_Contact = New FRM_Contact(ModeOuverture.ReadOnly, ctct, -1, Nothing, True)
        fContact.MdiParent = m_MDI
        fContact.Open()
    End Sub

    Private Sub ctxmnu_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxmnu_Add.Click
        ' ajouter des contacts tiers ou site pour ce document
        Dim iTiers As Integer = 0
        ' Chooses the third party whose contacts can be added: the repair shop for a repair order,
        ' the client for a request, and the customer for a client exchange. It falls back to
        ' m_idTiers when no document of that type is held; for example, RepairRequest with m_req
        ' Nothing after setByTiers(42) gives 42.
        Select Case m_type
            Case FRM_DocListe.ETypeNewList.RepairOrderE
                If Not m_ro Is Nothing Then
                    iTiers = m_ro.CMD.IDTIERS_REPAIRSHOP
                Else
                    iTiers = m_idTiers
                End If
            Case FRM_DocListe.ETypeNewList.RepairRequest
                If Not m_req Is Nothing Then
                    iTiers = m_req.CMD.IDCLIENT
                Else
                    iTiers = m_idTiers
                End If
            Case FRM_DocListe.ETypeNewList.ExchangeE
                If Not m_excClient Is Nothing Then
                    iTiers = m_excClient.CMD.IDTIERS_CUSTOMER
                Else
                    iTiers = m_idTiers
                End If
            Case Else
                Throw New Exception("USR_Contact.ctxmnu_Add_Click : type '" & m_type.ToString & "' non géré.")
        End Select


        ' 0 means no third party is known, so the user is asked to select a customer instead.
        If Not iTiers = Nothing Then
            Dim lst As New FRM_Liste.ListeContactTiers
            lst.IDTiers = iTiers
            Dim fLS_CTCT_TIERS As FRM_Liste = New FRM_Liste(lst, True, FarPoint.Win.Spread.OperationMode.ExtendedSelect, True, Nothing, True, -1, True, False, False)
            fLS_CTCT_TIERS.MdiParent = m_MDI
            fLS_CTCT_TIERS.FenetreParent = m_MDI
            ' Contacts are added only when the list closes, in the Closing handler below.
            AddHandler fLS_CTCT_TIERS.Closing, AddressOf FRM_LISTE_CONTACT_Closing
            fLS_CTCT_TIERS.Open()
        Else
            MessageBox.Show(ressource.GetString("Error_SelectCustomer"), ressource.GetString("Title_Requisition"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub
    Private Sub FRM_LISTE_CONTACT_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ' ajouter des contacts tiers pour ce document
        Dim listeID As ArrayList = CType(sender, FRM_Liste).GetSelectedID
        ' A Nothing result from GetSelectedID adds nothing and shows no wait cursor.
        If Not listeID Is Nothing Then
            DebutAttente()
            For i As Integer = 0 To listeID.Count - 1
                ' Each ID is fetched separately. A failure shows the error and the loop goes on
                ' with the next ID, so one bad contact does not block the rest.
                Try
                    ' The first element of each selected entry is taken as the contact ID.
                    Dim ctct As Third.CContact = webContact.getInfos(CInt(listeID(i)(0)))
                    AjouterContact(ctct, False)
                Catch ex As Exception
                    With New FRM_Erreur(ressource.GetString("Error_GettingContactInfo"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Requisition"), FRM_Erreur.MessageErreurIcone.Error)
                        .ShowDialog()
                        .Dispose()
                    End With
                End Try
            Next
            FinAttente(False)
        End If
    End Sub
    Private Sub AjouterContact(ByVal Contact As Third.CContact, Optional ByVal Suppression As Boolean = False)
        Dim tblCTCT As DTS_rep_contactcmdclient.TBL_CONTACTRow
        ' The new row is built on the shared dataset, so it appears in the bound grid once added.
        tblCTCT = m_contacts.TBL_CONTACT.NewTBL_CONTACTRow

        tblCTCT.ID = 0
        ' Keeping the source contact's ID lets View Contact open it later, since SelectionChanged
        ' enables that item only when this column is not null.
        tblCTCT.IDCONTACTORIGINE = Contact.IDContact
        tblCTCT.DEFAUT = Contact.Defaut
        tblCTCT.FAX = Contact.Fax
        tblCTCT.FONCTION = Contact.Fonction
        tblCTCT.MAIL = Contact.Mail
        tblCTCT.NOM = Contact.Nom
        tblCTCT.MOBILE = Contact.Portable
        tblCTCT.PRENOM = Contact.Prenom

        tblCTCT.SITA = Contact.SITA
        tblCTCT.TEL = Contact.Tel
        ' Nothing compares as 0, so department 0 is stored as a database null; site and country
        ' below follow the same rule.
        If Contact.IDDepartement = Nothing Then tblCTCT.SetIDDEPARTEMENTNull() Else tblCTCT.IDDEPARTEMENT = Contact.IDDepartement

        tblCTCT.ADRESSE1 = Contact.Adresse1
        tblCTCT.ADRESSE2 = Contact.Adresse2
        tblCTCT.ADRESSE3 = Contact.Adresse3
        If Contact.IDPays = 0 Then tblCTCT.SetIDPAYSNull() Else tblCTCT.IDPAYS = CInt(Contact.IDPays)
        If Contact.IDSite = Nothing Then tblCTCT.SetIDSITENull() Else tblCTCT.IDSITE = Contact.IDSite
        tblCTCT.VILLE = Contact.Ville
        tblCTCT.ZC = Contact.ZC
        tblCTCT.SITA = Contact.NomSite
        tblCTCT.NOTE = Contact.Note
        tblCTCT.USER = CStr(User.IDUser)
        tblCTCT.IDTIERS = Contact.IDTiers
        ' At this point SITA already holds NomSite. If a site is set and NomSite is empty, the
        ' main-site label is used; if no site is set, NomSite is kept.
        If Not tblCTCT.IsIDSITENull And tblCTCT.SITA = "" Then tblCTCT.SITA = ressource.GetString("Various_MainSite") Else tblCTCT.SITA = Contact.NomSite

        m_contacts.TBL_CONTACT.Rows.Add(tblCTCT)
        Contact = Nothing
    End Sub

    Private Sub ctxmnu_Remove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxmnu_Remove.Click
        If SelectedRow Is Nothing Then Exit Sub
        ' Delete removes an Added row outright and marks any other row Deleted, so that row stays
        ' in the dataset and SelectionChanged skips it.
        SelectedRow.Delete()
    End Sub

    Public Function getData() As DTS_rep_contactcmdclient
        ' Creating an empty dataset here also makes any later setByTiers call return at once.
        If m_contacts Is Nothing Then
            m_contacts = New DTS_rep_contactcmdclient
        End If
        Return m_contacts
    End Function
End Class
