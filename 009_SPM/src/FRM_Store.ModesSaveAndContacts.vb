' Part of the store form that applies user rights, tracks edits to the store, its main address and
' its contacts, and saves the store through a web service. Rights come from the CATEGORIES and
' DROITS tables of DroitsUtilisateur, which set which contact menu items show and whether the
' contact grid is editable. Contacts live in Store.Contact with a parallel EtatsContacts array of
' edit states, and each grid row points to its array slot through the index column. Saving checks
' the compulsory fields, snapshots the store, states and grid indexes, strips unchanged items,
' then calls SaveNew or SaveModify and rolls back to the snapshot on failure.
#Region "Imports"

Imports System.Web.Services.Protocols
Imports CrystalDecisions.CrystalReports.Engine
Imports FarPoint.Win.Spread
Imports SPM_Core
Imports TalvoVia
Imports TalvoVia.Third
Imports VelveVik
Imports FarPoint.Win.Spread.Model

#End Region

Partial Public Class FRM_Store
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument

#Region "MODE OUVERTURE"

#Region "Mode consultation"

    ''' <summary>
    ''' Sets field access, background colour and contact-grid selection behaviour from ModeOuverture
    ''' and the user's contact rights.
    ''' </summary>
    Private Sub InitModeOuverture()
        'initialisation des droits
        Dim indiceDroits As Integer
        ' Finds the access id of the "Category_Store" category; if no row matches, indiceDroits
        ' stays 0 and the rights loop below looks for category 0.
        For indice As Int32 = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1

            If DroitsUtilisateur.Tables("CATEGORIES").Rows(indice).Item("LIBELLE") = "Category_Store" Then
                indiceDroits = DroitsUtilisateur.Tables("CATEGORIES").Rows(indice).Item("IDDROITACCES")
                Exit For
            End If
        Next

        'Mode Consultation
        If Me.ModeOuverture = SPM_Core.Module1.ModeOuverture.ModeConsultation Then
            'Inhibe les champs
            InhibeRecursifChamps(Me, False)
            InitBackgroundColor(Me, Constantes.K_COLOR_FORM_VIEWMODE)
            ' The new-contact menu is only touched when visible, and InitMenus sets visibility
            ' from the CREER right, so InitMenus must run before this method, as EnregistreStore
            ' does.
            If CTXMNU_CONTACT_NEW.Visible Then CTXMNU_CONTACT_NEW.Enabled = False
            ' In view mode the grid only allows selection, so contact rows can be picked but not
            ' edited.
            FPS_CONTACT_Sheet1.OperationMode = OperationMode.ExtendedSelect

            'Mode de MODIFICATION ou CREATION
        Else
            'Autorise les champs
            InhibeRecursifChamps(Me, True)
            If ModeOuverture = SPM_Core.Module1.ModeOuverture.ModeCreation Then
                InitBackgroundColor(Me, Constantes.K_COLOR_FORM_CREATIONMODE)
            Else
                InitBackgroundColor(Me, Constantes.K_COLOR_FORM_MODIFICATIONMODE)
            End If

            If CTXMNU_CONTACT_NEW.Visible Then CTXMNU_CONTACT_NEW.Enabled = True
            ' Only the row labelled "Right_Contact" in the store category matters; without its
            ' MODIFIER flag, the grid keeps whatever operation mode it already had.
            For indiceUser As Int32 = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                If DroitsUtilisateur.Tables("DROITS").Rows(indiceUser).Item("IDCATEGORIE") = indiceDroits Then
                    Select Case DroitsUtilisateur.Tables("DROITS").Rows(indiceUser).Item("LIBELLE")
                        Case "Right_Contact"
                            If DroitsUtilisateur.Tables("DROITS").Rows(indiceUser).Item("MODIFIER") Then
                                ' Normal mode with row-unit, multi-range selection lets the user
                                ' edit cells and select several whole rows.
                                Me.FPS_CONTACT_Sheet1.OperationMode = OperationMode.Normal
                                Me.FPS_CONTACT_Sheet1.SelectionUnit = SelectionUnit.Row
                                Me.FPS_CONTACT_Sheet1.SelectionPolicy = SelectionPolicy.MultiRange
                            End If

                    End Select
                End If
            Next
        End If
    End Sub

#End Region

#End Region

#Region "MISE A JOUR CLASSE ET TBX"

    ''' <summary>
    ''' Copies the form's text boxes, check boxes and combo boxes into the Store object before it is
    ''' sent to the web service.
    ''' </summary>
    Private Sub MiseAJourClasseStore()
        Me.Store.Code = TBX_CODE.Text
        Me.Store.Nom = TBX_NAME.Text
        Me.Store.SiteWeb = TBX_MAIN_WEBSITE.Text
        Me.Store.Commentaire = TBX_NOTE.Text

        '' saving the new field from tab "advanced"
        Me.Store.m_VirtualStore = Me.CHB_VIRTUALSTORE.Checked
        Me.Store.m_IncludeILSPartsbaseExtract = Me.CHB_EXTRACTION.Checked
        Me.Store.m_IncludeAccountInventory = Me.CHB_INVENTORY.Checked

        ' Index 0 of each combo is the empty entry and is saved as id 0; for example a currency
        ' combo on index 0 gives IDDevise = 0 whatever value that entry holds.
        If CBX_CURRENCY.SelectedIndex <> 0 Then
            Me.Store.IDDevise = CBX_CURRENCY.SelectedValue
        Else
            Me.Store.IDDevise = 0
        End If

        If CBX_DELAY_PAYMENT.SelectedIndex <> 0 Then
            Me.Store.IDDelaisPaiement = CBX_DELAY_PAYMENT.SelectedValue
        Else
            Me.Store.IDDelaisPaiement = 0
        End If

        If CBX_VAT.SelectedIndex <> 0 Then
            Me.Store.IDTVA = CBX_VAT.SelectedValue
        Else
            Me.Store.IDTVA = 0
        End If
    End Sub

#End Region

#Region " ERROR PROVIDER"

    ''' <summary>
    ''' Passing an empty string to SetError removes the error icon, so each save attempt starts with
    ''' no stale warnings.
    ''' </summary>
    Private Sub InitErrorProvider()
        ErrorProvider.SetError(TBX_CODE, "")
        ErrorProvider.SetError(TBX_NAME, "")
    End Sub

    ''' <summary>
    ''' Returns False when the code or name is empty and marks each empty field with the "field
    ''' compulsory" message.
    ''' </summary>
    Private Function VerifChampsObligatoires() As Boolean
        Dim RetourOK As Boolean = True
        If TBX_CODE.Text = "" Then
            ErrorProvider.SetError(TBX_CODE, ressource.GetString("Various_FieldCompulsory"))
            RetourOK = False

        End If

        ' A separate If rather than ElseIf, so when both fields are empty both get flagged in one
        ' attempt.
        If TBX_NAME.Text = "" Then
            ErrorProvider.SetError(TBX_NAME, ressource.GetString("Various_FieldCompulsory"))
            RetourOK = False
        End If

        Return RetourOK

    End Function

#End Region

#Region " MODIFICATIONS UTILS"

    Private Sub TexteChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBX_NAME.TextChanged, TBX_CODE.TextChanged, TBX_MAIN_WEBSITE.TextChanged, CBX_CURRENCY.SelectedIndexChanged, CBX_DELAY_PAYMENT.SelectedIndexChanged, CBX_VAT.SelectedIndexChanged

        ' ChargementEnCours is set while the form fills its own fields, so programmatic text
        ' changes do not mark the store as modified.
        If Not ChargementEnCours Then
            Changement = True
        End If
    End Sub

    ''' <summary>
    ''' Keeps Store.CoordPrinc in step with the main-address fields after each edit that happens
    ''' outside loading.
    ''' </summary>
    Private Sub CoordPrincipaleChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBX_MAIN_COUNTRY.SelectedIndexChanged, TBX_MAIN_ADDRESS_1.TextChanged, TBX_MAIN_ZC.TextChanged, TBX_MAIN_CITY.TextChanged, TBX_MAIN_STATE.TextChanged, TBX_MAIN_ADDRESS_2.TextChanged, TBX_MAIN_ADDRESS_3.TextChanged, TBX_MAIN_PHONE.TextChanged, TBX_MAIN_FAX.TextChanged, TBX_MAIN_MAIL.TextChanged

        If Not ChargementEnCours Then
            ' Any one non-empty field, or a country other than the empty entry 0, counts as having
            ' a main address.
            If TBX_MAIN_ADDRESS_1.Text <> "" Or TBX_MAIN_ADDRESS_2.Text <> "" Or TBX_MAIN_ADDRESS_3.Text <> "" Or _
                                TBX_MAIN_ZC.Text <> "" Or TBX_MAIN_CITY.Text <> "" Or TBX_MAIN_STATE.Text <> "" Or _
                                CBX_MAIN_COUNTRY.SelectedIndex <> 0 Or TBX_MAIN_PHONE.Text <> "" Or TBX_MAIN_FAX.Text <> "" Or _
                                TBX_MAIN_MAIL.Text <> "" Then

                ' The address object is created on the first typed character, and type "P" is set
                ' on every pass.
                If Store.CoordPrinc Is Nothing Then Store.CoordPrinc = New CCoordonnees
                Store.CoordPrinc.Type = "P"c
                Store.CoordPrinc.Adresse1 = TBX_MAIN_ADDRESS_1.Text
                Store.CoordPrinc.Adresse2 = TBX_MAIN_ADDRESS_2.Text
                Store.CoordPrinc.Adresse3 = TBX_MAIN_ADDRESS_3.Text
                Store.CoordPrinc.ZC = TBX_MAIN_ZC.Text
                Store.CoordPrinc.Ville = TBX_MAIN_CITY.Text
                Store.CoordPrinc.Etat = TBX_MAIN_STATE.Text
                Store.CoordPrinc.IDPays = CType(CBX_MAIN_COUNTRY.SelectedValue, Integer)
                Store.CoordPrinc.Tel = TBX_MAIN_PHONE.Text
                Store.CoordPrinc.Fax = TBX_MAIN_FAX.Text
                Store.CoordPrinc.Mail = TBX_MAIN_MAIL.Text
            Else
                ' When every field is cleared, an address already saved (IDCoord not 0) is kept
                ' with its site name and type blanked; one never saved is simply dropped.
                If Not Store.CoordPrinc Is Nothing Then
                    'Si les coordonnées existent déjà, on ne les efface pas donc on les met à jour
                    If Store.CoordPrinc.IDCoord <> 0 Then

                        'Initialisation des coordonnées en commençant par supprimer la liaison des sites avec les coordonnées principales
                        Store.CoordPrinc.NomSite = Nothing
                        Store.CoordPrinc.Type = Nothing
                    Else
                        Store.CoordPrinc = Nothing
                    End If

                    ' Contacts that showed the main-site label in the site column lose it, since
                    ' the main address no longer exists.
                    For indice As Integer = 0 To FPS_CONTACT_Sheet1.RowCount - 1
                        If FPS_CONTACT_Sheet1.Cells(indice, Constantes.FPS_COL_STORE_CONTACT_SITE).Value = ressource.GetString("Various_MainSite") Then
                            FPS_CONTACT_Sheet1.Cells(indice, Constantes.FPS_COL_STORE_CONTACT_SITE).Value = ""
                        End If
                    Next
                End If
            End If

            ' ChangementCoordPrinc must be True here, or RetireElementsInchanges would drop
            ' CoordPrinc and the address edit would not be sent.
            Changement = True
            ChangementCoordPrinc = True
        End If
    End Sub

#End Region

#Region "MENUS"

    ''' <summary>
    ''' Shows or hides the new, delete and view contact menu items from the CREER, SUPPRIMER and
    ''' CONSULTER flags of the user's "Right_Contact" right.
    ''' </summary>
    Private Sub InitMenus()
        'initialisation des droits
        Dim indiceDroits As Integer
        For indice As Int32 = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1

            If DroitsUtilisateur.Tables("CATEGORIES").Rows(indice).Item("LIBELLE") = "Category_Store" Then
                indiceDroits = DroitsUtilisateur.Tables("CATEGORIES").Rows(indice).Item("IDDROITACCES")
                Exit For
            End If
        Next

        'init contact
        Dim value As Object

        For i As Int32 = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
            If DroitsUtilisateur.Tables("DROITS").Rows(i).Item("IDCATEGORIE") = indiceDroits Then
                value = DroitsUtilisateur.Tables("DROITS").Rows(i).Item("LIBELLE")
                If value = "Right_Contact" Then
                    ' Items stay in their designer visibility when no "Right_Contact" row exists
                    ' for the store category.
                    Me.CTXMNU_CONTACT_NEW.Visible = DroitsUtilisateur.Tables("DROITS").Rows(i).Item("CREER")
                    Me.CTXMNU_CONTACT_DEL.Visible = DroitsUtilisateur.Tables("DROITS").Rows(i).Item("SUPPRIMER")
                    Me.CTXMNU_CONTACT_VIEW.Visible = DroitsUtilisateur.Tables("DROITS").Rows(i).Item("CONSULTER")
                End If
            End If
        Next
    End Sub

#End Region

#Region "GESTION ICONES"

    ''' <summary>
    ''' Attaches icons to the contact context menu and to the mail and web picture boxes.
    ''' </summary>
    Private Sub AfficheIcones()
        AjouteIcones(Me.CTXMNU_CONTACT, Me.MenuExtender1)
        AjouteIcones(Me.PCT_MAIL)
        AjouteIcones(Me.PCT_WEB)
    End Sub

#End Region

#Region "CHAMPS OBLIGATOIRES"

    ''' <summary>
    ''' Colours the same two fields that VerifChampsObligatoires checks.
    ''' </summary>
    Private Sub InitChampsObligatoires()
        TBX_CODE.BackColor = Constantes.K_COLOR_FORM_COMPULSORYFIELD
        TBX_NAME.BackColor = Constantes.K_COLOR_FORM_COMPULSORYFIELD
    End Sub

#End Region

#Region "REINIT"

#Region "ETATS"

    ''' <summary>
    ''' Suprime toutes les élements dont l'état est inchangé
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RetireElementsInchanges()
        ' increm counts contacts already removed, so i - increm is the current position of the
        ' original element i as the arrays shrink.
        Dim increm As Int32 = 0

        If Not Store.Contact Is Nothing Then
            ' The upper bound is read once, before any removal. For states [Inchange, Change,
            ' Inchange]: i=0 removes slot 0; i=1 checks slot 0 (Change) and keeps it; i=2 removes
            ' slot 1, leaving [Change].
            For i As Integer = 0 To EtatsContacts.GetUpperBound(0)
                If EtatsContacts(i - increm) = Etat.Inchange Then
                    RetireContactTableau(i - increm)
                    increm += 1
                End If
            Next
        End If

        ' An unedited main address is not sent with the save.
        If ChangementCoordPrinc = False Then Store.CoordPrinc = Nothing
    End Sub

#End Region

#End Region

#Region "SAUVEGARDE DEPOT"

    ''' <summary>
    ''' Validates, snapshots, strips unchanged items and saves; on a provisional save it switches to
    ''' modification mode and reloads the form. Returns False on a missing field or a failed save.
    ''' </summary>
    Private Function EnregistreStore(ByVal EnregistrementProvisoire As Boolean) As Boolean
        Dim retour As Boolean = True
        'Reinitialisation des ErreurProvider
        InitErrorProvider()
        Dim chpOblig As Boolean = VerifChampsObligatoires()

        'tout est OK -> sauvegarde
        If chpOblig Then
            DebutAttente()

            'Mise a jour des classes et des TBX
            MiseAJourClasseStore()

            ' The snapshot, grid indexes and states must be saved before RetireElementsInchanges,
            ' which shrinks the arrays and rewrites the grid index column.
            StoreSave = CopyObject(Store)
            SaveIndex()
            SaveEtats()
            RetireElementsInchanges()

            ' On success with EnregistrementProvisoire False, nothing is reset or reloaded here.
            If EnregistreDepot() Then
                If EnregistrementProvisoire Then

                    'Changement du mode d'ouverture
                    ModeOuverture = SPM_Core.Module1.ModeOuverture.ModeModification

                    'Gestion du menu et de mode d'ouverture
                    InitMenus()
                    ' InitMenus runs first because InitModeOuverture reads the menu visibility it
                    ' sets.
                    InitModeOuverture()
                    ReinitBooleensChangement()
                    ReinitEtats()
                    ReinitEtatsOnglets()

                    'on recharge les donnees
                    AfficheInfosStore()
                    ' TABCONTACTDejaActive was just cleared, so calling the tab handler reloads
                    ' the contacts if their tab is selected.
                    TAB_SITE_SelectedIndexChanged(Me, New EventArgs)
                End If
            Else
                'en cas d'echec
                Store = StoreSave
                ' Restores the pre-save store, states and grid indexes, undoing the stripping of
                ' unchanged items so the user can retry.
                RestaurationEtats()
                RestaurationIndex()
                retour = False
            End If

            FinAttente(False)
        Else
            'en cas d'echec
            retour = False
        End If

        Return retour

    End Function
#End Region

#Region " DEPOT"

    ''' <summary>
    ''' Sends the store to the web service: SaveNew when IDTiers is 0, otherwise SaveModify. Returns
    ''' False on an exception or when the service answers -1.
    ''' </summary>
    Private Function EnregistreDepot() As Boolean
        Dim retour As Boolean = True

        If Me.Store.IDTiers = 0 Then
            Try
                ' SaveNew returns the new id, which becomes IDTiers; if it throws, IDTiers stays
                ' 0, so the -1 check below does not also fire.
                Me.Store.IDTiers = webStore.SaveNew(Me.Store, User.IDUser)
                DialogResult = Windows.Forms.DialogResult.Yes
            Catch ex As Exception
                Dim err As New FRM_Erreur(ressource.GetString("Error_SavingStore"), ex.Message + vbCr + ex.StackTrace, ressource.GetString("Title_Store"), FRM_Erreur.MessageErreurIcone.Error)
                err.ShowDialog()
                err.Dispose()
                retour = False
            End Try

            ' A returned id of -1 means the service refused the store as already existing.
            If Me.Store.IDTiers = -1 Then
                'message d'information existant
                Dim Info As New FRM_InfoErreur(ressource.GetString("Title_Store"), ressource.GetString("Error_ExistingStore"), CType(0, Int64), FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.ModeOuverture, False)
                Info.ShowDialog()
                Info.Dispose()
                ' IDTiers goes back to 0, so the next attempt calls SaveNew again.
                Me.Store.IDTiers = 0
                DialogResult = Windows.Forms.DialogResult.No
                retour = False
            End If

        Else
            Dim reponse As Integer
            Try
                ' If SaveModify throws, reponse keeps its default 0 and only the error window is
                ' shown.
                reponse = webStore.SaveModify(Me.Store, User.IDUser)
                DialogResult = Windows.Forms.DialogResult.Yes
            Catch ex As Exception
                Dim err As New FRM_Erreur(ressource.GetString("Error_ModifyingStore"), ex.Message + vbCr + ex.StackTrace, ressource.GetString("Title_Store"), FRM_Erreur.MessageErreurIcone.Error)
                err.ShowDialog()
                err.Dispose()
                retour = False
            End Try

            If reponse = -1 Then
                'message d'information existant
                Dim Info As New FRM_InfoErreur(ressource.GetString("Title_Store"), ressource.GetString("Error_ExistingStore"), CType(0, Int64), FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.ModeOuverture, False)
                Info.ShowDialog()
                Info.Dispose()
                DialogResult = Windows.Forms.DialogResult.No
                retour = False
            End If
        End If

        Return retour

    End Function

#End Region

#Region "PARAMETRAGE"

#End Region

#Region "ONGLETS"

#Region " CHARGEMENT DONNEES"

#End Region

#End Region

#Region "BOOLEEN"

    ''' <summary>
    ''' Clears every dirty flag after a successful save, so the form no longer counts as modified.
    ''' </summary>
    Private Sub ReinitBooleensChangement()
        Changement = False
        ChangementCoordPrinc = False
        ChangementContact = False
    End Sub

    ''' <summary>
    ''' Lets the contacts tab load again the next time it is selected.
    ''' </summary>
    Private Sub ReinitEtatsOnglets()
        TABCONTACTDejaActive = False
    End Sub

    ''' <summary>
    ''' The contacts tab is filled once per window, and only for a saved store.
    ''' </summary>
    Private Sub TAB_SITE_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TAB_SITE.SelectedIndexChanged
        If TAB_SITE.SelectedTab Is TAB_CONTACT AndAlso Not TABCONTACTDejaActive AndAlso Store.IDTiers <> 0 Then
            AfficheInfosContact(False)
            TABCONTACTDejaActive = True
        End If
    End Sub

#End Region

#Region "ETATS"

    ''' <summary>
    ''' Rebuilds the states with one Inchange entry per contact in Store.Contact, but only when a
    ''' state array already exists.
    ''' </summary>
    Private Sub ReinitEtats()
        If Not EtatsContacts Is Nothing Then
            EtatsContacts = New Etat(Store.Contact.GetUpperBound(0)) {}
            For indice As Int32 = 0 To EtatsContacts.GetUpperBound(0)
                EtatsContacts(indice) = Etat.Inchange
            Next
        End If
    End Sub

#End Region

#Region "SAUVEGARDE INDEX"

    ''' <summary>
    ''' Copies the index column of every grid row. With no rows this gives an empty array, and
    ''' RestaurationIndex then does nothing.
    ''' </summary>
    Private Sub SaveIndex()
        ReDim IndexContact(FPS_CONTACT_Sheet1.RowCount - 1)

        For indice As Int32 = 0 To FPS_CONTACT_Sheet1.RowCount - 1
            IndexContact(indice) = FPS_CONTACT_Sheet1.Cells(indice, Constantes.FPS_COL_STORE_CONTACT_INDEX).Value
        Next
    End Sub

    Private Sub SaveEtats()
        ' Clone copies the enum values, so later edits to EtatsContacts leave the saved states
        ' unchanged.
        If Not EtatsContacts Is Nothing Then EtatsContactsSave = CType(EtatsContacts.Clone, Module1.Etat())
    End Sub

    Private Sub RestaurationEtats()
        ' Clones again so the saved copy stays intact if a later save fails too.
        If Not EtatsContactsSave Is Nothing Then EtatsContacts = CType(EtatsContactsSave.Clone, Module1.Etat())
    End Sub

    ''' <summary>
    ''' Relies on the grid row count being the same as when SaveIndex ran; RetireContactTableau
    ''' changes the index values but not the number of rows.
    ''' </summary>
    Private Sub RestaurationIndex()
        'Lors d'un echec, les index des lignes sont ceux sauvegardes
        For indice As Integer = 0 To FPS_CONTACT_Sheet1.RowCount - 1
            FPS_CONTACT_Sheet1.Cells(indice, Constantes.FPS_COL_STORE_CONTACT_INDEX).Value = IndexContact(indice)
        Next

    End Sub

#End Region

#Region "SUPPRESSION - AJOUT -MODIFICATION ELEMENTS"

#Region "CONTACT DEPOT"

    ''' <summary>
    ''' Removes contact slot index from Store.Contact and EtatsContacts and renumbers grid rows that
    ''' point after it.
    ''' </summary>
    Private Sub RetireContactTableau(ByVal index As Integer)

        'Mise à jour des index des références du contact dans le tableau puis
        For indice As Integer = 0 To FPS_CONTACT_Sheet1.RowCount - 1
            ' For contacts 0..3 with index 1 removed, grid rows pointing to 2 and 3 become 1 and
            ' 2, matching the shifted array.
            If FPS_CONTACT_Sheet1.Cells(indice, Constantes.FPS_COL_STORE_CONTACT_INDEX).Value > index Then
                With FPS_CONTACT_Sheet1.Cells(indice, Constantes.FPS_COL_STORE_CONTACT_INDEX)
                    .Value -= 1
                End With
            End If
        Next

        ' Shifts later contacts and states down one slot, overwriting the removed one.
        For indice As Integer = index + 1 To Store.Contact.GetUpperBound(0)
            Store.Contact(indice - 1) = Store.Contact(indice)
            EtatsContacts(indice - 1) = EtatsContacts(indice)
        Next indice

        ' An upper bound of 0 means a single element, so the array becomes Nothing rather than
        ' empty.
        If Store.Contact.GetUpperBound(0) > 0 Then
            ReDim Preserve Store.Contact(Store.Contact.GetUpperBound(0) - 1)
        Else
            Store.Contact = Nothing
        End If

        If EtatsContacts.GetUpperBound(0) > 0 Then
            ReDim Preserve EtatsContacts(EtatsContacts.GetUpperBound(0) - 1)
        Else
            EtatsContacts = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Appends the contact to Store.Contact, gives it the Change state and adds a grid row that
    ''' points to its new slot.
    ''' </summary>
    Private Sub AjouterContact(ByVal Contact As CContact)

        If Store.Contact Is Nothing Then
            ReDim Store.Contact(0)
        Else
            ReDim Preserve Store.Contact(Store.Contact.GetUpperBound(0) + 1)
        End If

        Store.Contact(Store.Contact.GetUpperBound(0)) = Contact

        ' ReDim Preserve also works when EtatsContacts is Nothing, creating a new array sized to
        ' match the contacts.
        ReDim Preserve EtatsContacts(Store.Contact.GetUpperBound(0))
        EtatsContacts(Store.Contact.GetUpperBound(0)) = Etat.Change

        Dim indice As Integer = Store.Contact.GetUpperBound(0)
        Dim ligne As Integer = Me.FPS_CONTACT_Sheet1.RowCount
        Me.FPS_CONTACT_Sheet1.RowCount += 1
        ' The index column ties the row to its array slot; the new row goes at the end, so its row
        ' number and slot can differ.
        FPS_CONTACT_Sheet1.Cells(ligne, Constantes.FPS_COL_STORE_CONTACT_INDEX).Value = indice
        FPS_CONTACT_Sheet1.Cells(ligne, Constantes.FPS_COL_STORE_CONTACT_LASTNAME).Value = Store.Contact(indice).Nom
        FPS_CONTACT_Sheet1.Cells(ligne, Constantes.FPS_COL_STORE_CONTACT_FIRSTNAME).Value = Store.Contact(indice).Prenom
        FPS_CONTACT_Sheet1.Cells(ligne, Constantes.FPS_COL_STORE_CONTACT_PHONE).Value = Store.Contact(indice).Tel
        FPS_CONTACT_Sheet1.Cells(ligne, Constantes.FPS_COL_STORE_CONTACT_MOBILE).Value = Store.Contact(indice).Portable
        FPS_CONTACT_Sheet1.Cells(ligne, Constantes.FPS_COL_STORE_CONTACT_FAX).Value = Store.Contact(indice).Fax
        FPS_CONTACT_Sheet1.Cells(ligne, Constantes.FPS_COL_STORE_CONTACT_MAIL).Value = Store.Contact(indice).Mail
        FPS_CONTACT_Sheet1.Cells(ligne, Constantes.FPS_COL_STORE_CONTACT_DEFAULT).Value = Store.Contact(indice).Defaut
        FPS_CONTACT_Sheet1.Cells(ligne, Constantes.FPS_COL_STORE_CONTACT_SITE).Value = Store.Contact(indice).NomSite
        FPS_CONTACT_Sheet1.Cells(ligne, Constantes.FPS_COL_STORE_CONTACT_FUNCTION).Value = Store.Contact(indice).Fonction
        FPS_CONTACT_Sheet1.Cells(ligne, Constantes.FPS_COL_STORE_CONTACT_DEPARTMENT).Value = Store.Contact(indice).Departement

        ' Adds one to the counter on the filter sheet.
        AjouteXElementsCompteur(Me.FPS_CONTACT_FILTRE_Sheet1, 1)

        ChangementContact = True
        Changement = True

    End Sub

    ''' <summary>
    ''' Marks contact Index as changed, refreshes its grid row from Store.Contact(Index), then saves
    ''' the store at once.
    ''' </summary>
    Private Sub ModifierContact(ByVal Index As Integer, ByVal Contact As CContact)
        Dim index2 As Integer
        EtatsContacts(Index) = Etat.Change
        For indice As Integer = 0 To FPS_CONTACT_Sheet1.RowCount - 1
            ' Finds the grid row whose index column equals Index; with no match, index2 stays 0
            ' and row 0 is overwritten.
            If FPS_CONTACT_Sheet1.Cells(indice, Constantes.FPS_COL_STORE_CONTACT_INDEX).Value = Index Then
                index2 = indice
            End If
        Next

        FPS_CONTACT_Sheet1.Cells(index2, Constantes.FPS_COL_STORE_CONTACT_LASTNAME).Value = Store.Contact(Index).Nom
        FPS_CONTACT_Sheet1.Cells(index2, Constantes.FPS_COL_STORE_CONTACT_FIRSTNAME).Value = Store.Contact(Index).Prenom
        FPS_CONTACT_Sheet1.Cells(index2, Constantes.FPS_COL_STORE_CONTACT_PHONE).Value = Store.Contact(Index).Tel
        FPS_CONTACT_Sheet1.Cells(index2, Constantes.FPS_COL_STORE_CONTACT_MOBILE).Value = Store.Contact(Index).Portable
        FPS_CONTACT_Sheet1.Cells(index2, Constantes.FPS_COL_STORE_CONTACT_FAX).Value = Store.Contact(Index).Fax
        FPS_CONTACT_Sheet1.Cells(index2, Constantes.FPS_COL_STORE_CONTACT_MAIL).Value = Store.Contact(Index).Mail
        FPS_CONTACT_Sheet1.Cells(index2, Constantes.FPS_COL_STORE_CONTACT_DEFAULT).Value = Store.Contact(Index).Defaut
        FPS_CONTACT_Sheet1.Cells(index2, Constantes.FPS_COL_STORE_CONTACT_SITE).Value = Store.Contact(Index).NomSite
        FPS_CONTACT_Sheet1.Cells(index2, Constantes.FPS_COL_STORE_CONTACT_FUNCTION).Value = Store.Contact(Index).Fonction
        FPS_CONTACT_Sheet1.Cells(index2, Constantes.FPS_COL_STORE_CONTACT_DEPARTMENT).Value = Store.Contact(Index).Departement

        ' A contact edit is saved straight away and the store display is reloaded.
        EnregistreStore(True)
    End Sub

    ''' <summary>
    ''' A contact not yet saved (IDContact 0) leaves the arrays at once; a saved one stays with a
    ''' blank name and the Change state, so it is still sent with the next save.
    ''' </summary>
    Private Sub SupprimerContact(ByVal index As Int32)
        If Store.Contact(index).IDContact = 0 Then
            RetireContactTableau(index)
        Else
            Store.Contact(index).Nom = Nothing
            EtatsContacts(index) = Etat.Change
            ChangementContact = True
            Changement = True
        End If

        ' The filter counter drops by one in both branches.
        AjouteXElementsCompteur(Me.FPS_CONTACT_FILTRE_Sheet1, -1)

    End Sub

#End Region

#End Region

#Region " EDITION"

#End Region

    ''' <summary>
    ''' Delete resets the combo to the empty entry 0, which the save code records as no value.
    ''' </summary>
    Private Sub CBX_MAIN_COUNTRY_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Delete Then
            CBX_MAIN_COUNTRY.SelectedIndex = 0
        End If
    End Sub

    Private Sub CBX_CURRENCY_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Delete Then
            CBX_CURRENCY.SelectedIndex = 0
        End If
    End Sub

    Private Sub CBX_DELAY_PAYMENT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Delete Then
            CBX_DELAY_PAYMENT.SelectedIndex = 0
        End If
    End Sub

    Private Sub CBX_VAT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Delete Then
            CBX_VAT.SelectedIndex = 0
        End If
    End Sub

#Region "Interface I_MdiDocument"
    ''' <summary>
    ''' Exposes ModeOuverture as an integer for the I_MdiDocument interface; setting it does not
    ''' reapply InitModeOuverture.
    ''' </summary>
    Public Property Mode() As Integer
        Get
            Return Me.ModeOuverture
        End Get
        Set(ByVal Value As Integer)
            Me.ModeOuverture = Value
        End Set
    End Property

#End Region


    ''' <summary>
    ''' Called when a contact window opened from here closes (also directly by FRM_Contact). A
    ''' confirmed window adds its contact (index -1) or updates the contact it was opened with.
    ''' </summary>
    Public Sub FRM_CONTACT_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim frmContact As FRM_Contact = CType(sender, FRM_Contact)
        ' Closing with any result other than Yes leaves the store untouched.
        If frmContact.DialogResult <> Windows.Forms.DialogResult.Yes Then Exit Sub
        If frmContact.GetindexContact = -1 Then
            AjouterContact(frmContact.GetContact)
        Else
            ' An edited contact is saved at once through ModifierContact, whereas a new one is
            ' only added and flagged until the next save.
            ModifierContact(frmContact.GetindexContact, frmContact.GetContact)
        End If
    End Sub
End Class
