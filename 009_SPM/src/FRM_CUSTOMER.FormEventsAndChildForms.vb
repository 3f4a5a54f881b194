' Runs the customer window inside the MDI host: it opens or reuses a window, loads rights,
' controls and data, and coordinates the child forms it spawns. Load sets the open mode from the
' user's rights, then fills controls, and most tabs load their data only on first display, guarded
' by per-tab flags. Closing handlers attached to child windows for addresses, contacts, forwarding
' agents, lists, accounts and the sales person fold each child's result back into the Customer
' object and its grids. On close, every window in FenetresEnfants is closed first and any Abort
' stops the whole close; then a save prompt runs, and the exchange and repair-request grid binders
' have their descriptors updated.
Imports TalvoVia.Third

Imports DRADEREX.FileTools
Imports TalvoVia
Imports SPM.Niveau2Mail
Imports SPM_Core.Module1
Imports SPM.Packing
Imports SPM.Status
Imports DRADEREX_DBTools


Partial Public Class FRM_CUSTOMER
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument


    ''' <summary>
    ''' Shared, so a caller can warn that a customer is locked without creating a window; the box is
    ''' modal with a single OK button.
    ''' </summary>
    Public Shared Sub ShowLockedMessage()
        MessageBox.Show(GetLocalStr("CustomerLocked"), GetLocalStr("Header_Customer"), MessageBoxButtons.OK, MessageBoxIcon.Hand, Windows.Forms.MessageBoxDefaultButton.Button1)
    End Sub

    ' méthode de création statique de la FRM_CUSTOMER
    Public Shared Function CreateNew() As FRM_CUSTOMER
        ' Creation mode with IDTiers 0 stands for a customer with no database row yet. In this
        ' file, a zero Customer.IDTiers is what skips server lookups for tabs and addresses.
        ' MdiParent is set before Show so the window opens inside the main MDI window.
        Dim frmCustomer As New SPM.FRM_CUSTOMER()
        frmCustomer.Mode = SPM_Core.Module1.ModeOuverture.Creation
        frmCustomer.IDTiers = 0
        frmCustomer.MdiParent = m_MDI
        frmCustomer.Show()
        Return frmCustomer
    End Function

    Private Sub FRM_CUSTOMER_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated

    End Sub

    ''' <summary>
    ''' Returns False when an equivalent window already exists: this instance is disposed and the
    ''' existing one is activated and restored. A match is either a window for the same IDTiers with
    ''' the same FenParent, or, when the IDs differ, two windows both in creation mode. In that
    ''' second case the existing window takes this one's FenParent. After False the caller must not
    ''' touch this form again; after True it has been shown.
    ''' </summary>
    Public Function open() As Boolean
        'Vérifie si la page du customer existe déjà
        Dim child As Form
        Dim win As FRM_CUSTOMER

        For Each child In Me.MdiParent.MdiChildren
            ' And evaluates both sides; the test only rules out this instance itself among the MDI
            ' children.
            If TypeOf child Is FRM_CUSTOMER And child IsNot Me Then
                win = child
                If win.Customer.IDTiers = Me.Customer.IDTiers Then
                    'La page existe déjà, donc on l'active
                    If win.FenParent Is Me.FenParent Then
                        child = Nothing
                        ' Disposed before returning, and the loop is left at once, so nothing more
                        ' runs on this instance.
                        Me.Dispose()
                        win.Activate()
                        'Si la fenêtre est minimisée, on la restaure
                        If win.WindowState = FormWindowState.Minimized Then
                            win.WindowState = FormWindowState.Normal
                        End If
                        Return False
                    End If
                Else
                    ' The IDs differ here. Two unsaved creation windows count as the same one, so
                    ' only one blank customer window stays open.
                    If win.ModeOuverture = SPM_Core.Module1.ModeOuverture.Creation AndAlso Me.ModeOuverture = SPM_Core.Module1.ModeOuverture.Creation Then
                        win.FenParent = Me.FenParent
                        child = Nothing
                        Me.Dispose()
                        win.Activate()
                        'Si la fenêtre est minimisée, on la restaure
                        If win.WindowState = FormWindowState.Minimized Then
                            win.WindowState = FormWindowState.Normal
                        End If
                        Return False
                    End If
                End If
            End If
        Next

        child = Nothing
        Me.Show()
        Return True
    End Function

    Private Sub FRM_CUSTOMER_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' ChargementEnCours stays raised for the whole load and is lowered only after FinAttente.
        ' It is paired with DebutAttente at the start.
        ChargementEnCours = True
        DebutAttente()

        'Appel de la procedure InitStyle pour gerer
        'le style des composants de la FRM_CUSTOMER
        InitStyle(Me)

        ' Rights are read only for existing customers; a creation window keeps Creation mode. The
        ' CATEGORIES table is scanned for the row labelled Category_Customer, and its MODIFIER
        ' flag picks Modification or Consultation. If no such row exists, the mode set before Load
        ' is left as it was.
        If ModeOuverture <> SPM_Core.Module1.ModeOuverture.Creation Then
            'On teste les droits pour savoir si les contacts sont modifiables ou pas
            'ici les droits des contacts sont les memes que ceux du customer
            'donc si on a le droit de modifier le customer on modifie les contacts
            For CATEGORIE_ROW As Integer = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                Select Case DroitsUtilisateur.Tables("CATEGORIES").Rows(CATEGORIE_ROW)("LIBELLE")
                    Case "Category_Customer"
                        ' The MODIFIER cell is used directly as the condition, so it is converted
                        ' to Boolean at run time.
                        If DroitsUtilisateur.Tables("CATEGORIES").Rows(CATEGORIE_ROW)("MODIFIER") Then
                            ModeOuverture = SPM_Core.Module1.ModeOuverture.Modification
                        Else
                            ModeOuverture = SPM_Core.Module1.ModeOuverture.Consultation
                        End If
                End Select
            Next
        End If


        'Initialisation des champs obligatoires
        InitChampsObligatoires()

        'Initialisation du MenuExtender
        InitMenuExtender(MenuExtender1)

        'Affiche les Icons dans le MenuExtender
        AfficheIcones()

        'Remet en forme le spread
        MiseEnFormeSpread()

        'Initialisation des Menus
        InitMenus()

        'Initialise le mode de fonctionnement de la page
        InitModeOuverture()

        'Remplie les Combos
        InitCombos()

        ' Tested again after the rights pass, which never sets Creation, so only existing
        ' customers get their general information displayed.
        If ModeOuverture <> SPM_Core.Module1.ModeOuverture.Creation Then

            'Affiche les informations générales sur le customer
            AfficheGeneralInfos()

        End If

        FinAttente(False)
        ChargementEnCours = False
    End Sub


    ''' <summary>
    ''' Mono's close validates every box, and the packing tab's bindings write theirs back into the loaded packing
    ''' row, which then counts as changed: under Mono, as the document windows do, only the focused box once typed in.
    ''' </summary>
    Public Overrides Function ValidateChildren() As Boolean
        ' Under .NET the Mono.Runtime type is not found, GetType returns Nothing, and the standard
        ' validation of every child control runs.
        If Type.GetType("Mono.Runtime") Is Nothing Then Return MyBase.ValidateChildren()
        Return CDocMDI.ValideFocaliseModifie(Me)
    End Function

    Private Sub FRM_CUSTOMER_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Each registered child window is activated and closed before this form. A child that ends
        ' with DialogResult Abort cancels this close too. This form is then marked Abort so
        ' whatever is closing it can detect the refusal, just as this loop does for its children.
        For Each frm As Form In FenetresEnfants
            frm.Activate()
            frm.Close()
            If frm.DialogResult = Windows.Forms.DialogResult.Abort Then
                e.Cancel = True
                DialogResult = Windows.Forms.DialogResult.Abort
                Return
            End If
        Next

        ' Reactivated so the save prompt appears over this window after the children have taken
        ' focus.
        Me.Activate()

        If getChangement() Then

            ' The result starts as No and stays No if the user declines to save. A successful save
            ' turns it to Yes. A failed save or Cancel keeps the window open and marks it Abort.
            Me.DialogResult = Windows.Forms.DialogResult.No

            Dim iretour As DialogResult
            iretour = MessageBox.Show(ressource.GetString("Question_SaveBeforeClosing"), ressource.GetString("Title_Customer"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

            If iretour = Windows.Forms.DialogResult.Yes Then
                If EnregistreCustomer(False) = False Then
                    e.Cancel = True
                    Me.DialogResult = Windows.Forms.DialogResult.Abort
                Else
                    Me.DialogResult = Windows.Forms.DialogResult.Yes
                End If
            ElseIf iretour = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
                Me.DialogResult = Windows.Forms.DialogResult.Abort
            End If
        End If
        ' Reached on every path except a child's Abort, which returns earlier; it runs even when
        ' the close has been cancelled by the save prompt.
        updateDescriptors()
    End Sub

    Private Sub updateDescriptors()
        If m_gbEXC IsNot Nothing Then
            Me.m_gbEXC.updateDescriptor()
        End If
        If m_gbRRQ IsNot Nothing Then
            Me.m_gbRRQ.updateDescriptor()
        End If
    End Sub

    ''' <summary>
    ''' Attached to an address child's Closing and acts only on a Yes result. A site name already
    ''' used by another row of the same type is rejected: type F is checked against the invoicing
    ''' grid and type L against the delivery grid. For a saved customer the server is then asked as
    ''' well. A duplicate cancels the child's close so it stays open for correction; otherwise the
    ''' coordinate is added or updated according to the child's mode.
    ''' </summary>
    Private Sub FRM_ADDRESS_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

        Dim frmAddress As FRM_Address = sender
        Dim Coord As CCoordonnees = frmAddress.Coordonnees

        If frmAddress.DialogResult = Windows.Forms.DialogResult.Yes Then

            'verifie si l'adresse existe déjà en table dans l'objet customer
            Dim AdressExists As Boolean

            Select Case Coord.Type
                Case "F"c
                    For AdressRow As Integer = 0 To FPS_INVOICING_ADDRESS_Sheet1.RowCount - 1
                        ' A row counts as a duplicate only if its name matches and its index is
                        ' not the one being edited. For example, editing index 2 named X is
                        ' accepted when row 2 is X, but rejected when row 5 is also X.
                        If FPS_INVOICING_ADDRESS_Sheet1.Cells(AdressRow, FPS_COL_CUSTOMER_INVOICING_NAME).Value = Coord.NomSite And _
                                FPS_INVOICING_ADDRESS_Sheet1.Cells(AdressRow, FPS_COL_CUSTOMER_INVOICING_INDEX).Value <> frmAddress.indexCoordonnee Then
                            AdressExists = True
                            Exit For
                        End If
                    Next
                Case "L"c
                    For AdressRow As Integer = 0 To FPS_DELIVERY_ADDRESS_Sheet1.RowCount - 1
                        If FPS_DELIVERY_ADDRESS_Sheet1.Cells(AdressRow, FPS_COL_CUSTOMER_DELIVERY_NAME).Value = Coord.NomSite And _
                                FPS_DELIVERY_ADDRESS_Sheet1.Cells(AdressRow, FPS_COL_CUSTOMER_DELIVERY_INDEX).Value <> frmAddress.indexCoordonnee Then
                            AdressExists = True
                            Exit For
                        End If
                    Next
            End Select

            ' A customer with IDTiers 0 has no database rows, so only the local grids are checked.
            If Not AdressExists And Customer.IDTiers <> 0 Then

                'L'adresse n'est pas déjà en table, et le customer existe en bdd, on verifie si l'adresse était déjà en bdd

                Select Case Coord.Type
                    Case "F"c
                        If Customer.CoordFact IsNot Nothing Then
                            ' An entry whose Type is Nothing must be saved before the server
                            ' check. Declining, or a failed save, leaves the sub without
                            ' cancelling, so the child closes and the address is not added.
                            For index As Integer = 0 To Customer.CoordFact.GetUpperBound(0)
                                If Customer.CoordFact(index).Type = Nothing Then
                                    If MessageBox.Show(ressource.GetString("Question_SaveChanges"), ressource.GetString("Title_Customer"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, Windows.Forms.MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                                        Exit Sub
                                    Else
                                        If EnregistreCustomer(True) = False Then
                                            Exit Sub
                                        End If
                                        Exit For
                                    End If
                                End If
                            Next
                        End If

                    Case "L"c
                        If Customer.CoordLiv IsNot Nothing Then
                            For index As Integer = 0 To Customer.CoordLiv.GetUpperBound(0)
                                If Customer.CoordLiv(index).Type = Nothing Then
                                    If MessageBox.Show(ressource.GetString("Question_SaveChanges"), ressource.GetString("Title_Customer"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, Windows.Forms.MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                                        Exit Sub
                                    Else
                                        If EnregistreCustomer(True) = False Then
                                            Exit Sub
                                        End If
                                        Exit For
                                    End If
                                End If
                            Next
                        End If

                End Select

                DebutAttente()
                Try
                    ' The server receives the coordinate's ID, site name and type, plus the
                    ' customer ID. If the call throws, an error is shown and AdressExists keeps
                    ' its False value, so the address is still accepted.
                    AdressExists = webCoord.DejaPresent(Coord.IDCoord, Coord.NomSite, Coord.Type, Customer.IDTiers)
                Catch ex As Exception
                    Dim frmerr As New FRM_Erreur(ressource.GetString("Error_CheckingAddress"), ex.Message + vbCr + ex.StackTrace, ressource.GetString("Title_Address"), FRM_Erreur.MessageErreurIcone.Error)
                    frmerr.ShowDialog()
                    frmerr.Dispose()
                End Try
                FinAttente(False)

            End If


            'si l'adresse n'existe pas déjà (en table ou en bdd), on peut l'ajouter en table et a l'objet
            If Not AdressExists Then
                ' A child mode other than Creation or Modification, or a type other than F or L,
                ' changes nothing.
                Select Case frmAddress.ModeOuverture
                    Case SPM_Core.Module1.ModeOuverture.Creation
                        Select Case Coord.Type
                            Case "F"c
                                AjouterCoordFact(Coord)
                            Case "L"c
                                AjouterCoordLiv(Coord)
                        End Select
                    Case SPM_Core.Module1.ModeOuverture.Modification
                        Select Case Coord.Type
                            Case "F"c
                                ModifierCoordFact(frmAddress.indexCoordonnee, Coord)
                            Case "L"c
                                ModifierCoordLiv(frmAddress.indexCoordonnee, Coord)
                        End Select
                End Select
            Else
                Dim frmErr As New FRM_InfoErreur(ressource.GetString("Title_Address"), ressource.GetString("Error_ExistingAddress"), 0, FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.jamais, False)
                frmErr.ShowDialog()
                frmErr.Dispose()
                ' Cancelling the child's Closing keeps the address window open; Abort records the
                ' refusal in its result.
                e.Cancel = True
                frmAddress.DialogResult = Windows.Forms.DialogResult.Abort
            End If

        End If

        Coord = Nothing
    End Sub

    ''' <summary>
    ''' Only a Yes result is applied; the contact and its index are read from the child while it is
    ''' closing.
    ''' </summary>
    Public Sub FRM_CONTACT_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

        Dim frmContact As FRM_Contact = sender

        If frmContact.DialogResult = Windows.Forms.DialogResult.Yes Then

            'si l'index du contact n'existe pas encore, cela veut dire qu'il n'a pas déjà été modifié et qu'il est nouveau
            If frmContact.GetindexContact = -1 Then
                AjouterContact(frmContact.GetContact)
            Else
                'l'index du contact existait donc on modifie
                ModifierContact(frmContact.GetindexContact, frmContact.GetContact)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Trans starts with only IDTiers. Only SoapException is caught; if one occurs, the error is
    ''' shown and nothing is added or modified.
    ''' </summary>
    Private Sub FRM_FORWARDAGENT_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

        Dim frmTrans As FRM_ForwardAgent = sender
        Dim Trans As New CForwardAgent
        Trans.IDTiers = frmTrans.IDTiers

        If frmTrans.DialogResult = Windows.Forms.DialogResult.Yes Then
            'Récupère les infos dans la base
            DebutAttente()
            Try
                ' The child's own fields are not used: the agent is re-read from the server by
                ' IDTiers, with the key CUSTOMER_FORWARDAGENT and the current user's ID, and that
                ' record replaces Trans.
                Trans = webForwardAgent.getPrivilegedInfos(Trans.IDTiers, "CUSTOMER_FORWARDAGENT", User.IDUser)
            Catch ex As System.Web.Services.Protocols.SoapException
                Dim frmerr As New FRM_Erreur(ressource.GetString("Error_GettingForwardAgentInfo"), ex.Message + vbCr + ex.StackTrace, ressource.GetString("Title_ForwardAgent"), FRM_Erreur.MessageErreurIcone.Error)
                frmerr.ShowDialog()
                frmerr.Dispose()
                ' Needed here because Exit Sub skips the FinAttente call at the end.
                FinAttente(False)
                Exit Sub
            End Try
            Select Case frmTrans.GetModeOuverture
                Case SPM_Core.Module1.ModeOuverture.Creation
                    AjouterTransitaire(Trans)
                Case SPM_Core.Module1.ModeOuverture.Modification
                    ModifierTransitaire(frmTrans.IndexTransitaire, Trans)
            End Select
            FinAttente(False)
        End If
    End Sub

    ''' <summary>
    ''' Adds one forwarding agent per ID returned by the list; nothing happens when GetSelectedID
    ''' returns Nothing.
    ''' </summary>
    Private Sub FRM_LISTE_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

        Dim arrSelectedID As ArrayList = CType(sender, FRM_Liste).GetSelectedID

        If Not (arrSelectedID Is Nothing) Then
            DebutAttente()
            ' Each ID is fetched on its own, so a SOAP failure skips only that agent. With three
            ' IDs where the second fails, agents one and three are added and one error box is
            ' shown.
            For I As Integer = 0 To arrSelectedID.Count - 1
                Try
                    Dim Trans As New CForwardAgent
                    Trans = webForwardAgent.getPrivilegedInfos(arrSelectedID(I), "CUSTOMER_FORWARDAGENT", User.IDUser)
                    AjouterTransitaire(Trans)
                Catch ex As System.Web.Services.Protocols.SoapException
                    Dim frmerr As New FRM_Erreur(ressource.GetString("Error_GettingForwardAgentInfo"), ex.Message + vbCr + ex.StackTrace, ressource.GetString("Title_ForwardAgent"), FRM_Erreur.MessageErreurIcone.Error)
                    frmerr.ShowDialog()
                    frmerr.Dispose()
                End Try
            Next
            FinAttente(False)
        End If
    End Sub

    ''' <summary>
    ''' Non-numeric text or a value above 100 clears the box. Values up to and including 100 are
    ''' kept, negatives included: 100 stays, 100.5 is cleared, -5 stays.
    ''' </summary>
    Private Sub TBX_DISCOUNT_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBX_DISCOUNT.Leave
        'Valeur numérique et pas plus de 100
        If Not IsNumeric(TBX_DISCOUNT.Text) Then
            TBX_DISCOUNT.Text = ""
        ElseIf CDbl(TBX_DISCOUNT.Text) > 100 Then
            TBX_DISCOUNT.Text = ""
        End If
    End Sub

#Region "TabAddress"

    Private Sub PCT_WEB_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PCT_WEB.Click
        Try
            'Seules les adresses web sont ouvertes
            Dim url As String = TBX_MAIN_WEBSITE.Text.Trim()
            If Not url.Contains("://") Then url = "http://" & url
            Dim webAddress As New Uri(url)
            If webAddress.Scheme <> Uri.UriSchemeHttp AndAlso webAddress.Scheme <> Uri.UriSchemeHttps Then Throw New UriFormatException()
            Process.Start(webAddress.AbsoluteUri)
        Catch ex As Exception
            Dim FrmErr As New FRM_InfoErreur(ressource.GetString("Title_Customer"), ressource.GetString("Error_BadURL"), 0, FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.jamais, False)
            FrmErr.ShowDialog()
            FrmErr.Dispose()
        End Try

    End Sub

    Private Sub PCT_MAIL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PCT_MAIL.Click
        ' OuvreMail receives the box text exactly as typed.
        OuvreMail(TBX_MAIN_MAIL.Text)
    End Sub

    ''' <summary>
    ''' Each tab loads its data the first time it is shown, and the DejaActive flags stop reloads on
    ''' later visits. For an unsaved customer the flags stay False, so the tab loads once the
    ''' customer has an ID. The category tab loads regardless of ID, and the packing tab is
    ''' reinitialised on every visit.
    ''' </summary>
    Private Sub TAB_ADDRESS_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TAB_ADDRESS.SelectedIndexChanged
        Select Case TAB_ADDRESS.SelectedTab.Name
            Case "TAB_INVOICING_ADDRESS"
                If Not TABINVOICINGDejaActive And Customer.IDTiers <> 0 Then
                    AfficheInfosCoord("F"c, False)
                    TABINVOICINGDejaActive = True
                End If
            Case "TAB_DELIVERY_ADDRESS"
                If Not TABDELIVERYDejaActive And Customer.IDTiers <> 0 Then
                    AfficheInfosCoord("L"c, False)
                    TABDELIVERYDejaActive = True
                End If
            Case "TAB_CONTACT"
                ' Moving to contacts with pending address changes requires saving first. Answering
                ' No selects the previous tab again; setting SelectedIndex re-enters this handler
                ' for that tab. This is why CurrentTabPage is updated only at the end.
                If ChangementCoordFact Or _
                    ChangementCoordLiv Or _
                    ChangementCoordPrinc Then
                    If MessageBox.Show(ressource.GetString("Question_SaveChanges"), ressource.GetString("Title_Customer"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, Windows.Forms.MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                        TAB_ADDRESS.SelectedIndex = CurrentTabPage
                        Exit Sub
                    Else
                        If EnregistreCustomer(True) = False Then
                            Exit Sub
                        End If
                    End If
                End If

                If Not TABCONTACTDejaActive And Customer.IDTiers <> 0 Then
                    AfficheInfosContact(False)
                    TABCONTACTDejaActive = True
                End If

            Case "TAB_FORWARDAGENT"
                If Not TABFORWARDAGENTDejaActive And Customer.IDTiers <> 0 Then
                    AfficheInfosTrans(False)
                    TABFORWARDAGENTDejaActive = True
                End If

            Case "TAB_CATEGORY"
                If Not TABCATEGORYDejaActive Then
                    AfficheInfosCategory()
                    TABCATEGORYDejaActive = True
                End If
            Case "Tab_Packing"
                initPKG(False)
        End Select
        CurrentTabPage = TAB_ADDRESS.SelectedIndex
    End Sub


    'Enregistre les comptes du transitaire et les affiche
    Private Sub FRM_Account_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ' Replaces the account list of the agent at the index the child was opened for and
        ' redisplays it. It then marks that agent as changed and raises both the forwarding-agent
        ' and the general change flags.
        Dim frmSetAccounts As FRM_Account = sender
        If frmSetAccounts.DialogResult = Windows.Forms.DialogResult.Yes Then
            'Ajoute les comptes dans l'objet customer
            Dim Index As Integer = frmSetAccounts.GetSetIndexTransitaire
            Customer.Transitaires(Index).Comptes = frmSetAccounts.GetSetComptes
            AfficheComptes(Index)
            EtatsTransitaires(Index) = Etat.Change
            ChangementTrans = True
            Changement = True
        End If
    End Sub

#End Region

#Region "TabQuotationsOrders"

    ''' <summary>
    ''' Same lazy pattern as the address tabs: each list loads once, and only for a customer that
    ''' has an ID.
    ''' </summary>
    Private Sub TAB_QUOTATIONS_ORDERS_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TAB_QUOTATIONS_ORDERS.SelectedIndexChanged

        Select Case TAB_QUOTATIONS_ORDERS.SelectedTab.Name
            Case "TAB_QUOTATIONS"
                If Not TABQUOTATIONSDejaActive And Customer.IDTiers <> 0 Then
                    AfficheInfosQuotations(False)
                    TABQUOTATIONSDejaActive = True
                End If
            Case "TAB_REQUISITIONS"
                If Not TABREQUISITIONSDejaActive And Customer.IDTiers <> 0 Then
                    AfficheInfosRequisitions(False)
                    TABREQUISITIONSDejaActive = True
                End If
            Case "TAB_REPAIRQUOT"
                If Not TABREPAIRQUOTDejaActive And Customer.IDTiers <> 0 Then
                    TABREPAIRQUOTDejaActive = True
                End If
            Case "TAB_REPAIRREQ"
                If Not TABREPAIRREQDejaActive And Customer.IDTiers <> 0 Then
                    afficheInfosRRQ()
                    TABREPAIRREQDejaActive = True
                End If
            Case "TAB_EXCHANGE"
                If Not TABEXCHANGEDejaActive And Customer.IDTiers <> 0 Then
                    afficheInfosEXC()
                    TABEXCHANGEDejaActive = True
                End If
            Case "TAB_INVOICE"
                If Not TABINVOICEDejaActive And Customer.IDTiers <> 0 Then
                    AfficheInfosFactures(False)
                    TABINVOICEDejaActive = True
                End If
        End Select

    End Sub
    ' affichage des informations concernant les exchanges clients
    Private Sub afficheInfosEXC()

        ' Created only on the first display, through the tab flag, and kept in fields that
        ' updateDescriptors reads on close. The list is deserialized into a typed dataset, its
        ' statut values are localized, and then it is bound.
        m_gbEXC = New CGridBinderSPM(SPM_Grids.Exc_listeCommandeClient, grid_exchange)
        m_cdEXC = New CDatagridviewSelectionManager(grid_exchange)

        ' création d'un menu contextuel
        Dim l_contextMenuEXC As New ContextMenuStrip
        ' The single Open item calls openExc, which works on the binder's current row, not on the
        ' row that was right-clicked.
        l_contextMenuEXC.Items.Add(GetLocalStr("ctx_Open"), My.Resources.open, AddressOf openExc)

        grid_exchange.ContextMenuStrip = l_contextMenuEXC


        Dim getList As CDatasetBinarySerializer
        getList = rs_ExchangeClient.getListeFromIDCustomer(Customer.IDTiers)
        Dim ds As New DTS_Exc_ListeCmdClient
        getList.ReadDataIntoDataSet(ds)
        traductStatus(ds)
        m_gbEXC.setDataSource(ds)

    End Sub
    Private Sub openExc(ByVal sender As Object, ByVal e As System.EventArgs)

        If m_gbEXC.Bind.Current Is Nothing Then
        Else
            ' Current is a DataRowView. Its Row is cast to the typed row to read IDCMDCLIENT,
            ' which CDocMDI.open receives to show the exchange window. With no current row the
            ' menu item does nothing.
            CDocMDI.open(Of FRM_ExcClient)(CType(CType(m_gbEXC.Bind.Current, DataRowView).Row, DTS_Exc_ListeCmdClient.TBL_VEXC_LISTECMDCLIENTRow).IDCMDCLIENT)
        End If
    End Sub

    ' Presenter les repair request
    ' création du gridbinder
    Private Sub afficheInfosRRQ()
        ' Same steps as for exchanges, with the repair-request grid and list; m_gbRRQ also has its
        ' descriptor updated when the window closes.
        m_gbRRQ = New CGridBinderSPM(SPM_Grids.rep_ListeRepairReq, grid_rrq)
        m_cdRRQ = New CDatagridviewSelectionManager(grid_rrq)

        ' création d'un menu contextuel
        Dim l_contextMenuRRQ As New ContextMenuStrip
        l_contextMenuRRQ.Items.Add(GetLocalStr("ctx_Open"), My.Resources.open, AddressOf openRRQ)

        grid_rrq.ContextMenuStrip = l_contextMenuRRQ

        ' passage de la requette 
        Dim getList As CDatasetBinarySerializer
        getList = rs_RepairReq.getListeFromIDCustomer(Customer.IDTiers)
        Dim ds As New DTS_rep_ListeRepairReq
        getList.ReadDataIntoDataSet(ds)
        traductStatus(ds)
        m_gbRRQ.setDataSource(ds)
    End Sub
    Private Sub openRRQ(ByVal sender As Object, ByVal e As System.EventArgs)

        If m_gbRRQ.Bind.Current Is Nothing Then
        Else
            CDocMDI.open(Of FRM_RepairReq)(CType(CType(m_gbRRQ.Bind.Current, DataRowView).Row, DTS_rep_ListeRepairReq.TBL_REP_CMDCLIENTRow).IDCMDCLIENT)
        End If
    End Sub

    ''' <summary>
    ''' Localizes the statut column in place, in the first table only. A dataset without that column
    ''' is left unchanged, and DBNull cells are skipped. Each stored value is used as the key for
    ''' CTranslator and overwritten with the localized string.
    ''' </summary>
    Private Sub traductStatus(ByVal dts As DataSet)
        If Not dts.Tables(0).Columns.Contains("statut") Then
            Return
        End If
        Dim l_trad As CTranslator = CTranslator.getInstance
        Dim traduction As String = ""
        For i As Integer = 0 To dts.Tables(0).Rows.Count - 1
            If TypeOf dts.Tables(0).Rows(i).Item("statut") Is System.DBNull Then
                Continue For
            End If
            traduction = l_trad.getLocalStr(CStr(dts.Tables(0).Rows(i).Item("statut")))
            dts.Tables(0).Rows(i).Item("statut") = traduction
        Next

    End Sub
#End Region

#Region "ToolStrip SalesPerson"

    'Affiche une liste pour afficher les différents Sales Persons
    Private Sub BTN_SALESPERSON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_SALESPERSON.Click
        'Créé la liste
        Dim frmListeSalesPerson As FRM_Liste
        ' Used without New, so Liste must be a value type; setting TypeListe selects the
        ' sales-person list.
        Dim ListeSalesPerson As FRM_Liste.Liste

        ListeSalesPerson.TypeListe = FRM_Liste.TypeListe.ListeCommerciaux
        frmListeSalesPerson = New FRM_Liste(ListeSalesPerson, True, FarPoint.Win.Spread.OperationMode.SingleSelect, False, Nothing, True, -1, True, False, False)
        frmListeSalesPerson.MdiParent = Me.MdiParent
        frmListeSalesPerson.FenetreParent = Me
        AddHandler frmListeSalesPerson.Closing, AddressOf FRM_SELECT_SALESPERSON_Closing
        ' Added to FenetresEnfants only when Open returns True, so the Closing loop above closes
        ' it together with this form.
        If frmListeSalesPerson.Open Then FenetresEnfants.Add(frmListeSalesPerson)

    End Sub

    Private Sub FRM_SELECT_SALESPERSON_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim arrSelectedID As ArrayList = CType(sender, FRM_Liste).GetSelectedID

        ' Only the first selected entry is used: its element (0) is the sales person's ID and
        ' element (1) the name shown and stored.
        If Not (arrSelectedID Is Nothing) Then
            TBX_SALESPERSON.Text = arrSelectedID(0)(1)
            Customer.Commercial = arrSelectedID(0)(1)
            Customer.IDCommercial = arrSelectedID(0)(0)
        End If
    End Sub

#End Region

#Region "Prefixe & code"

    Private Sub TBX_CODE_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBX_CODE.KeyPress, TBX_NAME.KeyPress, TBX_MAIN_ADDRESS_1.KeyPress, TBX_MAIN_ZC.KeyPress, TBX_MAIN_CITY.KeyPress, TBX_MAIN_ADDRESS_2.KeyPress, TBX_MAIN_ADDRESS_3.KeyPress, TBX_MAIN_PHONE.KeyPress, TBX_MAIN_FAX.KeyPress, TBX_MAIN_MAIL.KeyPress, TBX_MAIN_WEBSITE.KeyPress, TBX_MAIN_STATE.KeyPress

        ' Chr(34) is the double quote, and swallowing it keeps quotes out of every text box listed
        ' in Handles.
        If e.KeyChar = Chr(34) Then
            e.Handled = True
        End If
    End Sub


#End Region

End Class
