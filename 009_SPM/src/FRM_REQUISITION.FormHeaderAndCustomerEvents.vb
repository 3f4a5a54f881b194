' Handles the header side of the requisition MDI form: it stops a second window opening on the
' same requisition, reserves and releases the document number through CNumdocTool, asks whether to
' save on close, fills detail tabs only on first view, and brings back results from the child list
' windows. The ChargementEnCours flag is set while the code fills controls, so event handlers skip
' SetChangement and loading does not mark the form as dirty. Child windows are kept in
' FenetresEnfants and report back through their Closing handlers. InitDocNumber must run before
' getNumdoc, which uses m_numTools without checking it.
Imports System.ComponentModel
Imports System.Data.SqlClient

Imports VB = Microsoft.VisualBasic

Imports AMS.Tools
Imports AMS.DataBase
Imports TalvoVia
Imports tooltip
Imports SPM_DBUpdater
Imports AMS.Util
Imports Microsoft.Win32
Imports System.Windows.Markup
Imports SPM_Core



Partial Public Class FRM_REQUISITION
    Inherits Form
    Implements I_MdiDocument, I_Document_InfosAble

#Region "MDI"
    ''' <summary>
    ''' Only in debug builds, hides the splash screen once this form gets focus; in release builds
    ''' the handler does nothing.
    ''' </summary>
    Private Sub FRM_REQUISITION_Activated(sender As Object, e As EventArgs)
#If DEBUG Then
        If SplashScreen_SPM.Instance IsNot Nothing Then SplashScreen_SPM.Instance.Hide()
#End If
    End Sub

    ''' <summary>
    ''' Looks through the other MDI children for a requisition window with the same idcmdclient. If
    ''' one is found, this instance is disposed and the existing window is brought forward and
    ''' returned to normal size, and the function returns False. Otherwise this form is shown and it
    ''' returns True. MdiParent must be set before calling, or reading MdiChildren throws a
    ''' NullReferenceException.
    ''' </summary>
    Public Function open() As Boolean
        Dim MDIchild As Form
        Dim fen As FRM_REQUISITION
        Dim fenetreDejaOuverte As Boolean = False

        ' On verif si une fenetre est deja ouverte
        For Each MDIchild In Me.MdiParent.MdiChildren
            ' On regarde si c'est une fenetre FRM_REQUISITION
            If TypeOf MDIchild Is FRM_REQUISITION And MDIchild IsNot Me Then
                ' On la transforme dans la variable fenetre pour l'utiliser par la suite
                fen = CType(MDIchild, FRM_REQUISITION)
                ' On regarde si elle correspond a la fiche que l'on veut ouvrir
                If fen.Requisition.idcmdclient = Me.Requisition.idcmdclient Then
                    fenetreDejaOuverte = True
                    MDIchild = Nothing
                    ' This instance is disposed here, so a caller that gets False must not use it
                    ' again.
                    Me.Dispose()
                    fen.Activate()
                    ' On regarde si la fenetre avait été minimisé si c'est le ca on la remet a sa taille normale
                    If fen.WindowState = FormWindowState.Minimized Then
                        fen.WindowState = FormWindowState.Normal
                    End If
                    ' The scan stops at the first match because this form has already been
                    ' disposed.
                    Exit For
                End If
            End If

        Next
        ' On verifie si l'on a pas trouvé de fenetre deja ouverte
        If Not fenetreDejaOuverte Then
            MDIchild = Nothing
            Me.Show()
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Creates the number tool for the "BD_Requisition" table and reserves a number for the current
    ''' site. Passing False lets the tool cancel any earlier reservation held in TBX_NUMBER.
    ''' </summary>
    Private Sub InitDocNumber()
        'Initialisation de l'attribution des numero de commandes
        m_numTools = New CNumdocTool("BD_Requisition")
        getNumdoc(False)
    End Sub

    ''' <summary>
    ''' Abort is set by the Closing handler below when closing was cancelled or the save failed. In
    ''' that case the number is kept, because the form stays open. Otherwise the tool is told that
    ''' the document closed, with its site, number and opening mode.
    ''' </summary>
    Private Sub FRM_REQUISITION_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs)
        If Me.DialogResult = Windows.Forms.DialogResult.Abort Then
            Exit Sub
        End If
        If (m_numTools IsNot Nothing) Then
            m_numTools.onDocClose(CBX_SITE.SelectedValue, Me.Requisition.numero, ModeOuverture)
        End If
    End Sub

    ''' <summary>
    ''' Locks the currency combo once a customer is shown. In VB, comparing a String with Nothing is
    ''' also true for "", so an empty box counts as no customer. Nothing here turns the combo back
    ''' on when the customer is cleared.
    ''' </summary>
    Private Sub updateCbxCurrency()
        If TBX_CUSTOMER.Text <> Nothing Then
            CBX_CURRENCY.Enabled = False
            Return
        End If
    End Sub
    ''' <summary>
    ''' SelectedValue is converted implicitly, so no selection (Nothing) gives 0.
    ''' </summary>
    Private Function getIDSite() As Integer
        Return CBX_SITE.SelectedValue
    End Function

#End Region

#Region "FERMETURE"
    ''' <summary>
    ''' Closes each child window first, calling Activate so that any prompt of its own appears in
    ''' front. If a child ends with Abort, this close is cancelled as well. Then, when there are
    ''' unsaved changes, it asks Yes/No/Cancel. Yes saves and cancels the close if the save fails.
    ''' No closes without saving. Cancel keeps the form open. DialogResult ends as No, Yes or Abort,
    ''' and FormClosing reads it.
    ''' </summary>
    Private Sub FRM_REQUISITION_Closing(ByVal sender As Object, ByVal e As CancelEventArgs)
        For Each myForm As Form In FenetresEnfants
            myForm.Activate()
            myForm.Close()
            If myForm.DialogResult = Windows.Forms.DialogResult.Abort Then
                e.Cancel = True
                Me.DialogResult = Windows.Forms.DialogResult.Abort
                Exit Sub
            End If
        Next

        ' Takes the grid out of edit mode before the change check below.
        Me.FPS_REQUISITION.EditMode = False
        ' S'il y a des modifications a enregistrer
        If Changement OrElse isChangementConsigneExp() Then
            Dim result As DialogResult
            ' No is the default result, so choosing No in the dialog closes the form without
            ' saving.
            Me.DialogResult = Windows.Forms.DialogResult.No
            result = MessageBox.Show(Module1.ressource.GetString("Question_SaveBeforeClosing"), Module1.ressource.GetString("Title_Requisition"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If result = Windows.Forms.DialogResult.Yes Then
                ' On Sauvegarde 
                If Not EnregistreRequisition(False) Then
                    e.Cancel = True
                    Me.DialogResult = Windows.Forms.DialogResult.Abort
                Else
                    Me.DialogResult = Windows.Forms.DialogResult.Yes
                End If
            ElseIf result = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
                Me.DialogResult = Windows.Forms.DialogResult.Abort
            End If
        End If
    End Sub
#End Region

#Region "AFFICHAGE"
    ''' <summary>
    ''' Each tab is filled only the first time it is selected, and its DejaActive flag prevents a
    ''' reload. The contact, address and forwarding-agent tabs load only when IDCmdClient is not 0,
    ''' that is, for a requisition that has been saved. For a new one, FRM_LISTE_CUSTOMER_Closing
    ''' fills those tabs and sets the same flags. The shipping-instruction tab loads in every case.
    ''' </summary>
    Private Sub TAB_GENERALINFOS_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles TAB_GENERALINFOS.SelectedIndexChanged
        Dim tabName = TAB_GENERALINFOS.SelectedTab.Name
        If tabName = "TAB_CONTACT" Then
            If Not TABCONTACTDejaActive And Requisition.IDCmdClient <> 0 Then
                Me.AfficheInfosContact()
                TABCONTACTDejaActive = True
            End If

        ElseIf tabName = "TAB_INVOICING_ADDRESS" Then
            If Not TABINVOICINGDejaActive And Requisition.IDCmdClient <> 0 Then
                Me.AfficheInfosCoord("F")
                TABINVOICINGDejaActive = True
            End If

        ElseIf tabName = "TAB_DELIVERY_ADDRESS" Then
            If Not TABDELIVERYDejaActive And Requisition.IDCmdClient <> 0 Then
                Me.AfficheInfosCoord("L")
                TABDELIVERYDejaActive = True
            End If

        ElseIf tabName = "TAB_FORWARDINGAGENT" Then
            If Not TABFORWARDINGAGENTDejaActive And Requisition.IDCmdClient <> 0 Then
                ' Filling the agent fields fires change events, and the flag stops them from
                ' marking the form as modified.
                Me.ChargementEnCours = True
                Me.AfficheInfosTransitaire()
                Me.ChargementEnCours = False
                TABFORWARDINGAGENTDejaActive = True
            End If
        ElseIf tabName = "TAB_ConsigneExp" Then
            If Not TABConsigneDejaActive Then
                afficheInfosConsigne()
                TABConsigneDejaActive = True
            End If
        End If

    End Sub
    ''' <summary>
    ''' Loads the list of days and the list of shipping instructions, and makes sure the requisition
    ''' has one instruction row. It translates the labels, binds both combos, then binds the
    ''' instruction data with ChargementEnCours set, so binding events do not mark the form dirty.
    ''' Parent orders are shown for reading only (SelectionMode None).
    ''' </summary>
    Private Sub afficheInfosConsigne()
        DebutAttente()
        Dim ds As DataSet = DonneesStandard.Jours
        Dim dsConsigneExp As DataSet = rs_Requisition.getDatasetConsigne()

        ' The row has to exist before binding, or bind_consigne would have no current record for
        ' the combos to show.
        initConsigne()
        ' The LIBELLE column is translated before it becomes the DataSource, so the combo shows
        ' the translated text.
        CDatasetTranslator.getInstance.translate(dsConsigneExp.Tables(0), "LIBELLE")

        Me.cbx_consigneexp.DisplayMember = "LIBELLE"
        Me.cbx_consigneexp.ValueMember = "ID"
        Me.cbx_consigneexp.DataSource = dsConsigneExp.Tables(0)


        Me.cbx_jours.DisplayMember = "LIBELLE"
        Me.cbx_jours.ValueMember = "ID"
        Me.cbx_jours.DataSource = ds.Tables(0)

        Me.ChargementEnCours = True
        Me.bind_consigne.DataSource = Requisition.ConsigneExp
        Me.bind_consigne.ResumeBinding()
        Me.ChargementEnCours = False

        lst_parentOrders.DisplayMember = "numdoc"
        lst_parentOrders.SelectionMode = SelectionMode.None
        lst_parentOrders.DataSource = Requisition.ConsigneExp.TBL_PARENTORDERS

        updateConsigneEnable()

        FinAttente(False)
    End Sub

    ''' <summary>
    ''' Creates the instruction dataset if it is missing and seeds one row when it is empty. If the
    ''' customer's default day count is 0 or less, IDCONSIGNEEXP becomes 1 and IDJOURS is left
    ''' unset. If it is positive, IDCONSIGNEEXP becomes 6 and IDJOURS takes the count; for example,
    ''' 30 days gives 6 and 30.
    ''' </summary>
    Private Sub initConsigne()
        If Requisition.ConsigneExp Is Nothing Then
            Requisition.ConsigneExp = New DTS_cmdclient_consigneexp
        End If

        If Requisition.ConsigneExp.TBL_CMDCLIENT_CONSIGNEEXP.Rows.Count = 0 Then
            Dim row As DTS_cmdclient_consigneexp.TBL_CMDCLIENT_CONSIGNEEXPRow
            Dim jours As Integer = rs_Customer.getJoursDefaut(Requisition.IDClient)
            row = Requisition.ConsigneExp.TBL_CMDCLIENT_CONSIGNEEXP.NewTBL_CMDCLIENT_CONSIGNEEXPRow
            If jours <= 0 Then
                row.IDCONSIGNEEXP = 1
            Else
                row.IDCONSIGNEEXP = 6
                row.IDJOURS = jours
            End If
            Requisition.ConsigneExp.TBL_CMDCLIENT_CONSIGNEEXP.AddTBL_CMDCLIENT_CONSIGNEEXPRow(row)
            ' AcceptChanges leaves the seeded row in the Unchanged state, so the default does not
            ' appear as a pending edit.
            Requisition.ConsigneExp.AcceptChanges()
        End If
    End Sub

    ''' <summary>
    ''' Shared handler that marks the form modified when any of these header controls changes,
    ''' except during loading. TBX_CUSTOMER_REF is also handled by the next method, so an edit there
    ''' calls SetChangement twice.
    ''' </summary>
    Private Sub TBX_NUMBER_TextChanged(sender As Object, e As EventArgs) Handles TBX_CUSTOMER_REF.TextChanged, CHB_PARTIAL.CheckedChanged, DTP_DATE.ValueChanged, DTP_RECEIPT.ValueChanged, CBX_PRIORITYLEVEL.SelectedIndexChanged, TBX_TRAY.TextChanged, RTB_PARTIAL.TextChanged
        If Me.ChargementEnCours = False Then
            Me.SetChangement(True)
        End If
    End Sub

    Private Sub TBX_CUSTOMER_REF_TextChanged(sender As Object, e As EventArgs) Handles TBX_CUSTOMER_REF.TextChanged
        If Me.ChargementEnCours = False Then
            Me.SetChangement(True)
        End If
    End Sub

    ''' <summary>
    ''' The tooltip is refreshed on every change, even during loading, so it always matches the
    ''' comment text.
    ''' </summary>
    Private Sub RTB_COMMENT_TextChanged(sender As Object, e As EventArgs) Handles RTB_COMMENT.TextChanged
        If Me.ChargementEnCours = False Then
            Me.SetChangement(True)
        End If
        Me.MiseAJourInfosBulle()
    End Sub

    ''' <summary>
    ''' When the user picks a currency, both total labels show its text, the pre-tax total is
    ''' recalculated, and idDevise takes the new id. During loading the whole block is skipped, so
    ''' none of these are updated here.
    ''' </summary>
    Private Sub CBX_CURRENCY_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBX_CURRENCY.SelectedIndexChanged
        If Me.ChargementEnCours = False Then
            ' Récupère le symbole de la devise sélectionnée
            Me.LBL_CURRENCY_IAT.Text = Me.CBX_CURRENCY.Text
            Me.LBL_CURRENCY_WT.Text = Me.CBX_CURRENCY.Text

            Me.CalculMontantTotalHT()
            Me.SetChangement(True)
            Me.Requisition.idDevise = Me.CBX_CURRENCY.SelectedValue
        End If
    End Sub

    ''' <summary>
    ''' Only the tax-inclusive total is recalculated, since the VAT rate does not change the pre-tax
    ''' amount.
    ''' </summary>
    Private Sub CBX_VAT_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBX_VAT.SelectedIndexChanged
        If ChargementEnCours = False Then
            Me.CalculMontantTotalTTC()
            ' Evènement lancé au chargement de la source de données si l'on ne teste pas le chargement comme c'est le cas ici
            Me.SetChangement(True)
        End If
    End Sub
#End Region

#Region "NUMDOC"


    ''' <summary>
    ''' Asks the number tool for a number for the selected site. It passes the current text as the
    ''' previous number, and dontAnnule decides whether that reservation may be cancelled. The
    ''' result is written to the text box, to Requisition.Numero and to IDFormat. m_numTools must
    ''' already exist.
    ''' </summary>
    Private Sub getNumdoc(Optional ByVal dontAnnule As Boolean = False)
        Dim res As CNumdocTool.NumResult = m_numTools.getNumdoc(CBX_SITE.SelectedValue, TBX_NUMBER.Text, dontAnnule)
        TBX_NUMBER.Text = res.Numdoc
        Me.Requisition.IDFormat = res.IDFormat
        Me.Requisition.Numero = res.Numdoc
    End Sub

    Private Sub CBX_SITE_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBX_SITE.SelectedIndexChanged
        ' The AUTODS flag is updated on every site change, including during loading.
        Requisition.m_flgAUTODS = webRequisition.siteWithAUTODS(CBX_SITE.SelectedValue)

        ' A site change made by the user reserves a new number for that site and clears the
        ' customer, so a customer must be chosen again.
        If ChargementEnCours = False Then
            getNumdoc()
            SetChangement(True)
            Me.TBX_CUSTOMER.Text = ""
            Me.Requisition.IDClient = 0
        End If

    End Sub

    ''' <summary>
    ''' Opens the format and number picker for requisition orders of the current site as an MDI
    ''' sibling. The child is added to FenetresEnfants only if Open succeeds, so closing this form
    ''' also closes it.
    ''' </summary>
    Private Sub BTN_NUMBER_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTN_NUMBER.Click
        Dim MDIchild As FRM_SelectFormat
        ' Document / Requisitions
        MDIchild = New FRM_SelectFormat(FRM_SelectFormat.TypeDeDoc.Order, FRM_SelectFormat.SousTypeDeDoc.Requisision, CBX_SITE.SelectedValue)
        ' Definie la fenetre parent
        MDIchild.MdiParent = Me.MdiParent
        ' Definit la fenetre qui a ouvert cette fenetre fille
        MDIchild.FenetreParent = Me
        AddHandler MDIchild.Closing, AddressOf FRM_SELECTFORMAT_Closing
        If MDIchild.Open Then
            ' Ajoute la fenetre enfant a la liste des fenetres enfant
            Me.FenetresEnfants.Add(MDIchild)
        End If

    End Sub

    ''' <summary>
    ''' Acts only on Yes. RDB_NEXT reserves the next number and keeps the current reservation
    ''' (dontAnnule True). RDB_UNUSED cancels the current reservation, then takes the number id,
    ''' number and format from getNumber indexes 0, 1 and 2. IDNumDoc is set only in that branch.
    ''' </summary>
    Private Sub FRM_SELECTFORMAT_Closing(ByVal sender As Object, ByVal e As CancelEventArgs)
        Dim fenetreEnfant As FRM_SelectFormat = sender
        ' On regarde la reponse
        If fenetreEnfant.DialogResult = Windows.Forms.DialogResult.Yes Then
            ' Le numero est donné a la volée des le chargement de l'écran (on reserve une valeur qui ne seras utilisés que plus tard lors de la sauvegarde
            ' attribué par REceiptTools)
            If fenetreEnfant.RDB_NEXT.Checked Then
                getNumdoc(True)
            ElseIf fenetreEnfant.RDB_UNUSED.Checked Then
                ' The tool is created here if needed, so the cancellation can run even if
                ' InitDocNumber was never called.
                If m_numTools Is Nothing Then
                    Me.m_numTools = New CNumdocTool("BD_Requisition")
                End If
                m_numTools.tryToAnnuleResa(CBX_SITE.SelectedValue, TBX_NUMBER.Text)
                Me.Requisition.IDNumDoc = CType(sender, FRM_SelectFormat).getNumber(0)
                Me.Requisition.Numero = CType(sender, FRM_SelectFormat).getNumber(1)
                Me.Requisition.IDFormat = CType(sender, FRM_SelectFormat).getNumber(2)
                Me.TBX_NUMBER.Text = Me.Requisition.Numero
            End If
        End If

    End Sub

#End Region

#Region "COORDONNEES"


    ''' <summary>
    ''' Needs a customer first. It opens a single-select list of the customer's invoicing addresses
    ''' (type "F"), and FRM_LISTE_INVOICING_SITE_Closing handles the choice.
    ''' </summary>
    Private Sub BTN_INVOICING_SITE_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTN_INVOICING_SITE.Click
        If Me.TBX_CUSTOMER.Text <> Nothing Then
            Dim fenetreEnfant As FRM_Liste
            Dim parametres As FRM_Liste.ListeCoordTiers

            parametres.IDTiers = Me.Requisition.IDClient
            parametres.TypeCoord = "F"

            fenetreEnfant = New FRM_Liste(parametres, True, FarPoint.Win.Spread.OperationMode.SingleSelect, True, Nothing, True, -1, True, False, False)
            fenetreEnfant.MdiParent = Me.MdiParent
            fenetreEnfant.FenetreParent = Me
            AddHandler fenetreEnfant.Closing, AddressOf FRM_LISTE_INVOICING_SITE_Closing

            ' Charge l'écran enfant, si le chargement est OK
            If fenetreEnfant.Open Then
                ' Ajoute la fenetre enfant a a liste des fenetres enfant
                FenetresEnfants.Add(fenetreEnfant)
            End If
        Else
            MessageBox.Show(Module1.ressource.GetString("Error_SelectCustomer"), Module1.ressource.GetString("Title_Requisition"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub


    ''' <summary>
    ''' Same flow as the invoicing button, but lists delivery addresses (type "L") and returns
    ''' through FRM_LISTE_DELIVERY_SITE_Closing.
    ''' </summary>
    Private Sub BTN_DELIVERY_SITE_Click(sender As Object, e As EventArgs) Handles BTN_DELIVERY_SITE.Click
        If Me.TBX_CUSTOMER.Text <> Nothing Then
            Dim fenetreEnfant As FRM_Liste
            Dim parametres As FRM_Liste.ListeCoordTiers

            parametres.IDTiers = Me.Requisition.IDClient
            parametres.TypeCoord = "L"

            fenetreEnfant = New FRM_Liste(parametres, True, FarPoint.Win.Spread.OperationMode.SingleSelect, True, Nothing, True, -1, True, False, False)
            fenetreEnfant.MdiParent = Me.MdiParent
            fenetreEnfant.FenetreParent = Me
            AddHandler fenetreEnfant.Closing, AddressOf FRM_LISTE_DELIVERY_SITE_Closing

            ' Charge l'écran enfant, si le chargement est OK
            If fenetreEnfant.Open Then
                ' Ajoute la fenetre enfant a a liste des fenetres enfant
                FenetresEnfants.Add(fenetreEnfant)
            End If
        Else
            MessageBox.Show(Module1.ressource.GetString("Error_SelectCustomer"), Module1.ressource.GetString("Title_Requisition"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub BTN_FORWARDING_AGENT_SITE_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTN_FORWARDING_AGENT_SITE.Click
        ' Index 0 is treated as no agent selected, so only index 1 and above open the list.
        If CBX_FORWARDING_AGENT_NAME.SelectedIndex > 0 Then
            Dim fenetreEnfant As FRM_Liste
            Dim parametres As FRM_Liste.ListeCoordTiers

            ' TypeCoord is left at its default here, unlike the two customer address buttons.
            parametres.IDTiers = CBX_FORWARDING_AGENT_NAME.SelectedValue

            fenetreEnfant = New FRM_Liste(parametres, True, FarPoint.Win.Spread.OperationMode.SingleSelect, True, Nothing, True, -1, True, False, False)
            fenetreEnfant.MdiParent = Me.MdiParent
            fenetreEnfant.FenetreParent = Me
            AddHandler fenetreEnfant.Closing, AddressOf FRM_LISTE_FORWARDINGAGENT_SITE_Closing

            ' Charge l'écran enfant, si le chargement est OK
            If fenetreEnfant.Open Then
                ' Ajoute la fenetre enfant a a liste des fenetres enfant
                FenetresEnfants.Add(fenetreEnfant)
            End If
        Else
            MessageBox.Show(Module1.ressource.GetString("Error_SelectForwardingAgent"), Module1.ressource.GetString("Title_Requisition"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If
    End Sub
#End Region

#Region "FENETRES FILLES"

    ''' <summary>
    ''' Applies the customer chosen in the list. A locked customer gets a message, and the form
    ''' closes with Changement cleared so that the save prompt is skipped. Otherwise the customer is
    ''' stored and the contact, invoicing, delivery and forwarding tabs are filled at once with that
    ''' customer's defaults, and their flags are set so a later tab switch does not reload saved
    ''' data.
    ''' </summary>
    Private Sub FRM_LISTE_CUSTOMER_Closing(ByVal idTiers As Integer)

        '' La liste des siens se ferme
        If rs_Customer.isCustomerLocked(idTiers) Then
            FRM_CUSTOMER.ShowLockedMessage()
            Me.Changement = False
            Me.Close()
            Exit Sub
        End If

        Me.Requisition.IDClient = idTiers
        Me.SetChangement(True)
        Me.InitSafetyCaf()
        Me.GetCustomerInfos(True)
        ' Récupère l'ID du tiers sélectionné dans la fenêtre enfant
        ' Efface le contenu de l'onglet contact
        DebutAttente()
        ' Initialise l'onglet "Contact"
        Try
            ' Each section below has its own Try, so a failure in one is reported in FRM_Erreur
            ' and the others still load.
            Dim contact = webContact.getDefautInfos(Requisition.idClient)
            If contact IsNot Nothing Then
                Me.AjouterContact(contact, True)
            End If
            Me.TABCONTACTDejaActive = True
        Catch ex As Exception
            Dim FRM_ERREUR As New FRM_Erreur(Module1.ressource.GetString("Error_GettingContactInfo"), ex.Message & vbCr & ex.StackTrace, Module1.ressource.GetString("Title_Requisition"), FRM_Erreur.MessageErreurIcone.Error)
            FRM_ERREUR.ShowDialog()
            FRM_ERREUR.Dispose()
        End Try
        ' Initialise l'onglets "Adresses"
        Try
            Dim coordinate = webCoord.getDefautInfos(Requisition.IDClient, "F")
            ' An address with an empty site name gets the localized label for the main site.
            If coordinate IsNot Nothing AndAlso coordinate.NomSite = "" Then
                coordinate.NomSite = Module1.ressource.GetString("Various_MainSite")
            End If
            ' Invoicing site
            If coordinate Is Nothing Then
                Me.TBX_INVOICING_SITE.Text = ""
                Me.TBX_INVOICING_ADDRESS_1.Text = ""
                Me.TBX_INVOICING_ADDRESS_2.Text = ""
                Me.TBX_INVOICING_ADDRESS_3.Text = ""
                Me.TBX_INVOICING_ZC.Text = ""
                Me.TBX_INVOICING_CITY.Text = ""
                Me.TBX_INVOICING_PHONE.Text = ""
                Me.TBX_INVOICING_FAX.Text = ""
                Me.TBX_INVOICING_MAIL.Text = ""
                ' With no default address, the fields are blanked and the country is reset to the
                ' first entry.
                Me.CBX_INVOICING_COUNTRY.SelectedIndex = 0
            Else
                Me.AfficheInfosCoord("F", coordinate)
            End If
            Me.TABINVOICINGDejaActive = True
        Catch ex As Exception
            Dim FRM_ERREUR As New FRM_Erreur(Module1.ressource.GetString("Error_GettingAddressInfo"), ex.Message & vbCr & ex.StackTrace, Module1.ressource.GetString("Title_Requisition"), FRM_Erreur.MessageErreurIcone.Error)
            FRM_ERREUR.ShowDialog()
            FRM_ERREUR.Dispose()
        End Try

        ' Delivery site
        Try
            Dim coordinate = webCoord.getDefautInfos(Requisition.IDClient, "L")
            If coordinate IsNot Nothing AndAlso coordinate.NomSite = "" Then
                coordinate.NomSite = Module1.ressource.GetString("Various_MainSite")
            End If
            If coordinate Is Nothing Then
                Me.TBX_DELIVERY_SITE.Text = ""
                Me.TBX_DELIVERY_ADDRESS_1.Text = ""
                Me.TBX_DELIVERY_ADDRESS_2.Text = ""
                Me.TBX_DELIVERY_ADDRESS_3.Text = ""
                Me.TBX_DELIVERY_ZC.Text = ""
                Me.TBX_DELIVERY_CITY.Text = ""
                Me.TBX_DELIVERY_PHONE.Text = ""
                Me.TBX_DELIVERY_FAX.Text = ""
                Me.TBX_DELIVERY_MAIL.Text = ""
                Me.CBX_DELIVERY_COUNTRY.SelectedIndex = 0
            Else
                Me.AfficheInfosCoord("L", coordinate)
            End If
            Me.TABDELIVERYDejaActive = True
        Catch ex As Exception
            Dim FRM_ERREUR As New FRM_Erreur(Module1.ressource.GetString("Error_GettingAddressInfo"), ex.Message & vbCr & ex.StackTrace, Module1.ressource.GetString("Title_Requisition"), FRM_Erreur.MessageErreurIcone.Error)
            FRM_ERREUR.ShowDialog()
            FRM_ERREUR.Dispose()
        End Try

        ' Initialise l'onglet "Transitaire"
        Try
            Dim ForwardingAgent = webForwardAgent.getDefautInfos(Requisition.IDClient)
            If ForwardingAgent Is Nothing Then
                Me.TBX_FORWARDING_AGENT_SITE.Text = ""
                Me.TBX_FORWARDING_AGENT_ADDRESS_1.Text = ""
                Me.TBX_FORWARDING_AGENT_ADDRESS_2.Text = ""
                Me.TBX_FORWARDING_AGENT_ADDRESS_3.Text = ""
                Me.TBX_FORWARDING_AGENT_ZC.Text = ""
                Me.TBX_FORWARDING_AGENT_CITY.Text = ""
                Me.TBX_FORWARDING_AGENT_PHONE.Text = ""
                Me.TBX_FORWARDING_AGENT_FAX.Text = ""
                Me.TBX_FORWARDING_AGENT_MAIL.Text = ""
                Me.CBX_FORWARDING_AGENT_COUNTRY.SelectedIndex = 0
            Else
                ' The loading flag stops the agent fields from marking the form dirty a second
                ' time.
                Me.ChargementEnCours = True
                Me.AfficheInfosTransitaire(ForwardingAgent)
                Me.ChargementEnCours = False
            End If
            Me.TABFORWARDINGAGENTDejaActive = True
        Catch ex As Exception
            Dim FRM_ERREUR As New FRM_Erreur(Module1.ressource.GetString("Error_GettingForwardAgentInfo"), ex.Message & vbCr & ex.StackTrace, Module1.ressource.GetString("Title_ForwardAgent"), FRM_Erreur.MessageErreurIcone.Error)
            FRM_ERREUR.ShowDialog()
            FRM_ERREUR.Dispose()
        End Try

        'Mise a jour des jours par rapport au fournisseur
        Dim jours As Integer = rs_Customer.getJoursDefaut(idTiers)
        ' initConsigne guarantees a row exists, so the First calls below cannot fail on an empty
        ' table.
        initConsigne()
        ' The instruction is reset from the new customer's default days. For example, 15 gives
        ' IDCONSIGNEEXP 6 with IDJOURS 15, and 0 gives 1 with IDJOURS set to null.
        If jours > 0 Then
            Dim consigne = (From ligne As DTS_cmdclient_consigneexp.TBL_CMDCLIENT_CONSIGNEEXPRow In Requisition.ConsigneExp.TBL_CMDCLIENT_CONSIGNEEXP
                            Select ligne).First
            consigne.IDCONSIGNEEXP = 6
            consigne.IDJOURS = jours
        Else
            Dim consigne = (From ligne As DTS_cmdclient_consigneexp.TBL_CMDCLIENT_CONSIGNEEXPRow In Requisition.ConsigneExp.TBL_CMDCLIENT_CONSIGNEEXP
                            Select ligne).First
            consigne.SetIDJOURSNull()
            consigne.IDCONSIGNEEXP = 1
        End If

        Module1.FinAttente(False)
    End Sub

    ''' <summary>
    ''' Adds each contact selected in the list. The contact id is read from the first column of each
    ''' selected entry. A failed lookup is reported and the loop moves on to the next one. If
    ''' nothing was selected, nothing happens.
    ''' </summary>
    Private Sub FRM_LISTE_CONTACT_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim selected As ArrayList = CType(sender, FRM_Liste).GetSelectedID

        If selected IsNot Nothing Then
            Dim FRM_ERREUR As FRM_Erreur
            Dim i As Integer
            Dim contact As Third.CContact
            DebutAttente()
            For i = 0 To selected.Count - 1
                Try
                    contact = webContact.getInfos(selected.Item(i)(0))
                    AjouterContact(contact, False)
                Catch ex As Exception
                    FRM_ERREUR = New FRM_Erreur(Module1.ressource.GetString("Error_GettingContactInfo"), ex.Message & vbCr & ex.StackTrace, Module1.ressource.GetString("Title_Requisition"), FRM_Erreur.MessageErreurIcone.Error)
                    FRM_ERREUR.ShowDialog()
                    FRM_ERREUR.Dispose()
                End Try
            Next
            FinAttente(False)
        End If
    End Sub

    ''' <summary>
    ''' Only a Yes result replaces the contact at the index that the editor reports with the edited
    ''' contact.
    ''' </summary>
    Public Sub FRM_CONTACT_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs)
        If CType(sender, FRM_Contact).DialogResult = Windows.Forms.DialogResult.Yes Then
            Me.ModifierContact(CType(sender, FRM_Contact).GetindexContact, CType(CType(sender, FRM_Contact).GetContact, Third.CContact))
        End If
    End Sub

    ''' <summary>
    ''' Shows the first selected invoicing address in the "F" tab, with an empty site name replaced
    ''' by the main-site label. Lookup errors are shown in FRM_Erreur, and the wait state is ended
    ''' in either case.
    ''' </summary>
    Private Sub FRM_LISTE_INVOICING_SITE_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim selected As ArrayList = CType(sender, FRM_Liste).GetSelectedID
        ' Récupère l'ID du tiers sélectionné dans la fenêtre enfant
        If selected IsNot Nothing Then
            ' Efface le contenu de l'onglet adresse de facturation
            ' Récupère les coordonnées par défaut du tiers sélectionné

            DebutAttente()
            Try
                Dim coordinate = webCoord.getInfo(selected.Item(0))
                If coordinate.NomSite = "" Then
                    coordinate.NomSite = Module1.ressource.GetString("Various_MainSite")
                End If
                Me.AfficheInfosCoord("F", coordinate)

            Catch ex As Exception
                Dim FRM_ERREUR As New FRM_Erreur(Module1.ressource.GetString("Error_GettingAddressInfo"), ex.Message & vbCr & ex.StackTrace, Module1.ressource.GetString("Title_Requisition"), FRM_Erreur.MessageErreurIcone.Error)
                FRM_ERREUR.ShowDialog()
                FRM_ERREUR.Dispose()
            End Try
            Module1.FinAttente(False)
        End If
    End Sub

    ''' <summary>
    ''' Same as the invoicing handler, but fills the delivery ("L") tab.
    ''' </summary>
    Private Sub FRM_LISTE_DELIVERY_SITE_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim selected As ArrayList = CType(sender, FRM_Liste).GetSelectedID
        ' Récupère l'ID du tiers sélectionné dans la fenêtre enfant
        If selected IsNot Nothing Then
            ' Efface le contenu de l'onglet adresse de livraison
            ' Récupère les coordonnées par défaut du tiers sélectionné
            DebutAttente()
            Try
                Dim coordinate = webCoord.getInfo(selected.Item(0))
                If coordinate.NomSite = "" Then
                    coordinate.NomSite = Module1.ressource.GetString("Various_MainSite")
                End If
                Me.AfficheInfosCoord("L", coordinate)

            Catch ex As Exception
                Dim FRM_ERREUR As New FRM_Erreur(Module1.ressource.GetString("Error_GettingAddressInfo"), ex.Message & vbCr & ex.StackTrace, Module1.ressource.GetString("Title_Requisition"), FRM_Erreur.MessageErreurIcone.Error)
                FRM_ERREUR.ShowDialog()
                FRM_ERREUR.Dispose()
            End Try
            Module1.FinAttente(False)
        End If
    End Sub

#End Region

End Class
