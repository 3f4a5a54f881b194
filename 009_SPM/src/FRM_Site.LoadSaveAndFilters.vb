' Drives the site editing window: edits of the main address and general fields become change
' flags, menus follow the user's rights, and the site is saved through the web service while grid
' tabs load on demand or after a filter pause. Saving follows a fixed order: the form values are
' written into CSite, then CSite, the grids' hidden index columns and the per-item state arrays
' are snapshotted, Inchange items are stripped, and the site is created or modified. On failure
' the snapshots are put back. Grid rows reach their site items through the hidden index column.
' The Etats arrays hold one state per item of each site collection.
Imports System.ComponentModel
Imports System.Web.Services.Protocols
Imports SPM_Core
Imports SPM.Constantes
Imports SPM.Web
Imports TalvoVia.Third
Imports numeriqueGED


Partial Public Class FRM_Site
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument

#Region "Membres"
#End Region

#Region "Evènements"

#Region "Événements liés au code du tiers principal"

    ''' <summary>
    ''' Keeps CSite.CoordPrinc in step with the main address fields on every edit. The country
    ''' counts as filled when its index is not 0, so index 0 acts as the empty choice. The change
    ''' flags are raised even when everything is cleared, so emptying the address also counts as an
    ''' edit to save.
    ''' </summary>
    Private Sub CoordPrincipaleChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBX_MAIN_COUNTRY.SelectedIndexChanged, TBX_MAIN_ADDRESS_1.TextChanged, TBX_MAIN_ZC.TextChanged, TBX_MAIN_CITY.TextChanged, TBX_MAIN_STATE.TextChanged, TBX_MAIN_ADDRESS_2.TextChanged, TBX_MAIN_ADDRESS_3.TextChanged, TBX_MAIN_PHONE.TextChanged, TBX_MAIN_FAX.TextChanged, TBX_MAIN_MAIL.TextChanged
        ' Skipped while the form fills itself, so loading values into the boxes does not mark the
        ' site as changed.
        If ChargementEnCours = False Then
            Dim IndexSiteChange As Integer
            If TBX_MAIN_ADDRESS_1.Text <> "" Or TBX_MAIN_ADDRESS_2.Text <> "" Or TBX_MAIN_ADDRESS_3.Text <> "" _
            Or TBX_MAIN_ZC.Text <> "" Or TBX_MAIN_CITY.Text <> "" Or TBX_MAIN_STATE.Text <> "" _
            Or CBX_MAIN_COUNTRY.SelectedIndex <> 0 Or TBX_MAIN_PHONE.Text <> "" Or TBX_MAIN_FAX.Text <> "" _
            Or TBX_MAIN_MAIL.Text <> "" Then
                ' The main address object is created on the first non-empty field, so a site whose
                ' main fields stay empty keeps Nothing here.
                If CSite.CoordPrinc Is Nothing Then
                    CSite.CoordPrinc = New CCoordonnees
                End If
                ' Type "P" tags the record as the main address; the duplicate handlers below use
                ' "F" for invoicing and "L" for delivery.
                CSite.CoordPrinc.Type = "P"
                CSite.CoordPrinc.Adresse1 = TBX_MAIN_ADDRESS_1.Text
                CSite.CoordPrinc.Adresse2 = TBX_MAIN_ADDRESS_2.Text
                CSite.CoordPrinc.Adresse3 = TBX_MAIN_ADDRESS_3.Text
                CSite.CoordPrinc.ZC = TBX_MAIN_ZC.Text
                CSite.CoordPrinc.Ville = TBX_MAIN_CITY.Text
                CSite.CoordPrinc.Etat = TBX_MAIN_STATE.Text
                CSite.CoordPrinc.IDPays = CBX_MAIN_COUNTRY.SelectedValue
                CSite.CoordPrinc.Tel = TBX_MAIN_PHONE.Text
                CSite.CoordPrinc.Fax = TBX_MAIN_FAX.Text
                CSite.CoordPrinc.Mail = TBX_MAIN_MAIL.Text
            ElseIf Not CSite.CoordPrinc Is Nothing Then

                ' S'il y a un numéro d'id coordonnée il faut quand même le conserver
                If CSite.CoordPrinc.IDCoord <> 0 Then
                    ' A stored address keeps its object attached with only its site name and type
                    ' blanked.
                    CSite.CoordPrinc.NomSite = Nothing
                    CSite.CoordPrinc.Type = Nothing
                Else 'on désalloue
                    ' An address that was never stored is dropped, leaving CoordPrinc as Nothing
                    ' as if it had never been typed.
                    CSite.CoordPrinc = Nothing
                End If

                ' Contacts whose site cell reads the localized main-site label get an empty cell,
                ' because no main address is left for them to point to.
                For IndexSiteChange = 0 To FPS_CONTACT_Sheet1.RowCount - 1
                    If FPS_CONTACT_Sheet1.Cells(IndexSiteChange, FPS_COL_SITE_CONTACT_SITE).Value = ressource.GetString("Various_MainSite") Then
                        FPS_CONTACT_Sheet1.Cells(IndexSiteChange, FPS_COL_SITE_CONTACT_SITE).Value = ""
                    End If
                Next

            End If 'Toutes les coordonnées principales sont vides

            ' ChangementCoordPrinc decides at save time whether CoordPrinc is sent;
            ' RetireElementsInchanges sets CoordPrinc to Nothing when this flag is False.
            Changement = True
            ChangementCoordPrinc = True
        End If
    End Sub
#End Region

#End Region

#Region "Méthodes"

#Region "Initialisation des formulaires"

    ''' <summary>
    ''' Shows or hides the contact, store and import licence menu items from the user's rights. It
    ''' first finds the access id of the Category_Site row, then applies the CREER, SUPPRIMER and
    ''' CONSULTER columns of each DROITS row of that category.
    ''' </summary>
    Private Sub InitMenus()
        Dim Index As Integer
        Dim Ligne As Integer
        Dim ControleSite As Integer

        For Index = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
            If DroitsUtilisateur.Tables("CATEGORIES").Rows(Index).Item("LIBELLE") = "Category_Site" Then
                ' If no category row matches, ControleSite stays 0 and the DROITS rows with
                ' IDCATEGORIE 0 are the ones applied.
                ControleSite = DroitsUtilisateur.Tables("CATEGORIES").Rows(Index).Item("IDDROITACCES")
                Exit For
            End If
        Next

        For Ligne = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
            If DroitsUtilisateur.Tables("DROITS").Rows(Ligne).Item("IDCATEGORIE") = ControleSite Then
                Select Case DroitsUtilisateur.Tables("DROITS").Rows(Ligne).Item("LIBELLE")
                    Case "Right_Contact"
                        CTXMNU_CONTACT_NEW.Visible = DroitsUtilisateur.Tables("DROITS").Rows(Ligne).Item("CREER")
                        CTXMNU_CONTACT_DEL.Visible = DroitsUtilisateur.Tables("DROITS").Rows(Ligne).Item("SUPPRIMER")
                        CTXMNU_CONTACT_VIEW.Visible = DroitsUtilisateur.Tables("DROITS").Rows(Ligne).Item("CONSULTER")
                    Case "Right_Store"
                        CTXMNU_STORE_ADD.Visible = DroitsUtilisateur.Tables("DROITS").Rows(Ligne).Item("CREER")
                        ' The link item follows the create right, like the add and new items.
                        mnu_store_link.Visible = DroitsUtilisateur.Tables("DROITS").Rows(Ligne).Item("CREER")
                        CTXMNU_STORE_NEW.Visible = DroitsUtilisateur.Tables("DROITS").Rows(Ligne).Item("CREER")
                        CTXMNU_STORE_REMOVE.Visible = DroitsUtilisateur.Tables("DROITS").Rows(Ligne).Item("SUPPRIMER")
                        CTXMNU_STORE_VIEW.Visible = DroitsUtilisateur.Tables("DROITS").Rows(Ligne).Item("CONSULTER")
                    ' Import licences have no consult item here; adding and removing follow the
                    ' create and delete rights.
                    Case "Right_ImportLicence"
                        CTXMNU_IMPORTLICENCE_ADD.Visible = DroitsUtilisateur.Tables("DROITS").Rows(Ligne).Item("CREER")
                        CTXMNU_IMPORTLICENCE_REMOVE.Visible = DroitsUtilisateur.Tables("DROITS").Rows(Ligne).Item("SUPPRIMER")
                End Select
            End If
        Next
    End Sub

    ''' <summary>
    ''' Attaches icons to the five context menus through the form's menu extender, and to the mail
    ''' and web picture buttons.
    ''' </summary>
    Private Sub AfficheIcones()
        Module1.AjouteIcones(CTXMNU_CONTACT, Me.MenuExtender1)
        Module1.AjouteIcones(CTXMNU_STORE, Me.MenuExtender1)
        Module1.AjouteIcones(CTXMNU_DELIVERY, Me.MenuExtender1)
        Module1.AjouteIcones(CTXMNU_INVOICING, Me.MenuExtender1)
        Module1.AjouteIcones(CTXMNU_IMPORTLICENCE, Me.MenuExtender1)

        Module1.AjouteIcones(Me.PCT_MAIL)
        Module1.AjouteIcones(Me.PCT_WEB)
    End Sub

    ''' <summary>
    ''' Runs when an address picker list is closing. The first selected address is loaded from the
    ''' web service and copied into a new invoicing address for this site, opened in creation mode.
    ''' When GetSelectedID returns Nothing, nothing happens.
    ''' </summary>
    Private Sub DuplicateAddressToInvoicing(ByVal sender As Object, ByVal e As CancelEventArgs)
        Dim ListeID As Collections.ArrayList

        ListeID = DirectCast(sender, FRM_Liste).GetSelectedID
        If Not ListeID Is Nothing Then
            Module1.DebutAttente()

            Dim NewCoordInv As CCoordonnees
            Dim Temp As CCoordonnees
            Temp = New CCoordonnees

            Try
                ' If the lookup fails, the error is shown and Temp stays the blank object created
                ' above, so the address window still opens with empty fields.
                Temp = webCoord.getInfo(ListeID(0))
            Catch ex As Exception
                Dim FormError As FRM_Erreur = New FRM_Erreur(ressource.GetString("Error_GettingAddressInfo"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Site"), FRM_Erreur.MessageErreurIcone.Error)
                FormError.ShowDialog()
                FormError.Dispose()
            End Try
            Module1.FinAttente(False)

            ' The identifier and site name of the picked address are not copied; only the address,
            ' contact, currency, country and VAT fields are.
            NewCoordInv = New CCoordonnees
            NewCoordInv.Adresse1 = Temp.Adresse1
            NewCoordInv.Adresse2 = Temp.Adresse2
            NewCoordInv.Adresse3 = Temp.Adresse3
            NewCoordInv.Fax = Temp.Fax
            NewCoordInv.IDDevise = Temp.IDDevise
            NewCoordInv.IDPays = Temp.IDPays
            NewCoordInv.IDTVA = Temp.IDTVA
            NewCoordInv.Mail = Temp.Mail
            NewCoordInv.Tel = Temp.Tel
            NewCoordInv.Ville = Temp.Ville
            NewCoordInv.Etat = Temp.Etat
            NewCoordInv.ZC = Temp.ZC
            NewCoordInv.Type = "F"
            Dim FENADR As FRM_Address
            ' Opens in creation mode with index -1 and the site code and name as caption; the
            ' result comes back through FRM_ADDRESS_Closing.
            FENADR = New FRM_Address(SPM_Core.Module1.ModeOuverture.Creation, NewCoordInv, -1, CSite.Code & " - " & CSite.Nom, True)

            FENADR.MdiParent = Me.MdiParent
            FENADR.FenetreParent = Me
            AddHandler FENADR.Closing, AddressOf FRM_ADDRESS_Closing

            ' A window is tracked only when it actually opened, so FRM_Site_Closing can close it
            ' together with the site.
            If FENADR.open Then FenetresEnfants.Add(FENADR)
        End If

    End Sub

    ''' <summary>
    ''' Same flow as DuplicateAddressToInvoicing, including the blank copy when the lookup fails.
    ''' </summary>
    Private Sub DuplicateAddressToDelivery(ByVal sender As Object, ByVal e As CancelEventArgs)
        Dim ListeID As Collections.ArrayList

        ListeID = DirectCast(sender, FRM_Liste).GetSelectedID
        If Not ListeID Is Nothing Then
            Module1.DebutAttente()

            Dim NewCoordInv As CCoordonnees
            Dim Temp As CCoordonnees
            Temp = New CCoordonnees

            Try
                Temp = webCoord.getInfo(ListeID(0))
            Catch ex As Exception
                Dim FormError As FRM_Erreur = New FRM_Erreur(ressource.GetString("Error_GettingAddressInfo"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Site"), FRM_Erreur.MessageErreurIcone.Error)
                FormError.ShowDialog()
                FormError.Dispose()
            End Try
            Module1.FinAttente(False)

            NewCoordInv = New CCoordonnees
            NewCoordInv.Adresse1 = Temp.Adresse1
            NewCoordInv.Adresse2 = Temp.Adresse2
            NewCoordInv.Adresse3 = Temp.Adresse3
            NewCoordInv.Fax = Temp.Fax
            NewCoordInv.IDDevise = Temp.IDDevise
            NewCoordInv.IDPays = Temp.IDPays
            NewCoordInv.IDTVA = Temp.IDTVA
            NewCoordInv.Mail = Temp.Mail
            NewCoordInv.Tel = Temp.Tel
            NewCoordInv.Ville = Temp.Ville
            NewCoordInv.Etat = Temp.Etat
            NewCoordInv.ZC = Temp.ZC
            ' Type "L" makes the copy a delivery address; this is the only difference from the
            ' invoicing variant, whose variable names are reused here.
            NewCoordInv.Type = "L"
            Dim FENADR As FRM_Address
            FENADR = New FRM_Address(SPM_Core.Module1.ModeOuverture.Creation, NewCoordInv, -1, CSite.Code & " - " & CSite.Nom, True)

            FENADR.MdiParent = Me.MdiParent
            FENADR.FenetreParent = Me
            AddHandler FENADR.Closing, AddressOf FRM_ADDRESS_Closing

            If FENADR.open Then FenetresEnfants.Add(FENADR)
        End If

    End Sub

    ''' <summary>
    ''' Only the colour is set here; the save checks these fields through VerifChampsObligatoires.
    ''' </summary>
    Private Sub InitChampsObligatoires()
        TBX_CODE.BackColor = K_COLOR_FORM_COMPULSORYFIELD
        TBX_NAME.BackColor = K_COLOR_FORM_COMPULSORYFIELD
    End Sub

#End Region

#Region "Enregistrement"
    ''' <summary>
    ''' Strips from CSite every contact, address, store and licence whose state is Inchange, so the
    ''' save sends only items in another state. It also drops the main address unless it was edited.
    ''' It runs after the snapshots in EnregistreSite, which can put everything back if the save
    ''' fails.
    ''' </summary>
    Private Sub RetireElementsInchanges()
        Dim Index As Integer
        Dim Decalage As Integer

        ' Each removal is expected to shift the later states down by one, hence Index - Decalage.
        ' Example: with states Inchange, Change, Inchange, step 0 removes item 0 (offset becomes
        ' 1), step 1 reads position 0, now the Change item, and keeps it, and step 2 reads
        ' position 1 and removes the last item.
        Decalage = 0
        ' The guard tests the site collection while the loop walks the state array, so both are
        ' taken to have the same bounds; the other four blocks follow the same rule.
        If Not CSite.Contact Is Nothing Then
            For Index = 0 To EtatsContacts.GetUpperBound(0)
                If EtatsContacts(Index - Decalage) = Etat.Inchange Then
                    RetireContactTableau(Index - Decalage)
                    Decalage += 1
                End If
            Next
        End If

        Decalage = 0
        If Not CSite.CoordFact Is Nothing Then
            For Index = 0 To EtatsCoordFact.GetUpperBound(0)
                If EtatsCoordFact(Index - Decalage) = Etat.Inchange Then
                    RetireCoordFactTableau(Index - Decalage)
                    Decalage += 1
                End If

            Next
        End If

        Decalage = 0
        If Not CSite.CoordLiv Is Nothing Then
            For Index = 0 To EtatsCoordLiv.GetUpperBound(0)
                If EtatsCoordLiv(Index - Decalage) = Etat.Inchange Then
                    RetireCoordLivTableau(Index - Decalage)
                    Decalage += 1
                End If
            Next
        End If

        Decalage = 0
        If Not CSite.Depots Is Nothing Then
            For Index = 0 To EtatsDepots.GetUpperBound(0)
                If EtatsDepots(Index - Decalage) = Etat.Inchange Then
                    RetireDepotTableau(Index - Decalage)
                    Decalage += 1
                End If
            Next
        End If

        Decalage = 0
        If Not CSite.Licences Is Nothing Then
            For Index = 0 To EtatsLicences.GetUpperBound(0)
                If EtatsLicences(Index - Decalage) = Etat.Inchange Then
                    RetireLicenceTableau(Index - Decalage)
                    Decalage += 1
                End If
            Next
        End If

        ' The main address is sent only when it was edited since the last save.
        If Not ChangementCoordPrinc Then
            CSite.CoordPrinc = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Validates, snapshots and saves the site. It returns False when the compulsory-field check or
    ''' the save fails. With EnregistrementProvisoire the window stays open and switches to
    ''' modification of the now stored site. The close path passes False, so the form is not reset
    ''' before it goes away.
    ''' </summary>
    Private Function EnregistreSite(ByVal EnregistrementProvisoire As Boolean) As Boolean
        Dim Resultat As Boolean
        Resultat = True
        InitErrorProvider()

        If VerifChampsObligatoires() = True Then
            Module1.DebutAttente()

            ' Order matters here. CSite must hold the form values before it is copied, and the
            ' snapshots must be taken before RetireElementsInchanges removes items; otherwise a
            ' failed save could not restore them.
            MiseAJourClasseSite()
            CSiteSave = CopyObject(CSite)
            SaveIndex()
            SaveEtats()
            RetireElementsInchanges()

            If EnregistreCSite() = True Then
                If EnregistrementProvisoire Then
                    ' After a first save the site has an id, so the form leaves creation mode and
                    ' its menus and controls are set up again for modification.
                    ModeOuverture = SPM_Core.Module1.ModeOuverture.Modification
                    InitMenus()
                    InitModeOuverture()
                    ReinitBooleensChangement()
                    ' Each state array is rebuilt with one Inchange entry per item of the saved
                    ' collections.
                    ReinitEtats()
                    ReinitEtatsOnglets()
                    ' Calling the handler directly reloads the visible tab at once, since
                    ' ReinitEtatsOnglets has just cleared its loaded flag.
                    TAB_SITE_SelectedIndexChanged(Me, New EventArgs)
                End If
            Else
                ' A failed save puts back the CSite snapshot, which still holds the Inchange items
                ' removed just before, along with the states and the grid index columns.
                CSite = CSiteSave
                RestaurationEtats()
                RestaurationIndex()
                Resultat = False
            End If

            Module1.FinAttente(False)
        Else
            Resultat = False
        End If

        Return Resultat
    End Function

    ''' <summary>
    ''' Creates the site when IDTiers is 0 and modifies it otherwise. DialogResult becomes Yes on
    ''' success, or No when the server answers -1 for an existing site. Only SoapException is caught
    ''' here; any other exception leaves the method.
    ''' </summary>
    Private Function EnregistreCSite() As Boolean
        Dim Resultat As Boolean
        Resultat = True

        If CSite.IDTiers = 0 Then
            Try
                ' The returned id becomes IDTiers; the value -1 is handled below as an existing
                ' site.
                CSite.IDTiers = webSite.save(CSite, User.IDUser)
                Me.DialogResult = DialogResult.Yes
            Catch ex As SoapException
                Dim FormError As FRM_Erreur = New FRM_Erreur(ressource.GetString("Error_SavingSite"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Site"), FRM_Erreur.MessageErreurIcone.Error)
                FormError.ShowDialog()
                FormError.Dispose()
                Resultat = False
            End Try

            ' On -1, IDTiers is set back to 0, so the next attempt is again a creation and
            ' TAB_SITE_SelectedIndexChanged still treats the site as unsaved.
            If CSite.IDTiers = -1 Then
                Dim SiteErr As FRM_InfoErreur = New FRM_InfoErreur(ressource.GetString("Title_Site"), ressource.GetString("Error_ExistingSite"), 0, FRM_InfoErreur.MessageErreurIcone.Warning)
                SiteErr.ShowDialog()
                SiteErr.Dispose()
                CSite.IDTiers = 0
                Me.DialogResult = DialogResult.No
                Resultat = False
            End If
        Else
            ' ModeRetour stays 0 when modify throws, so the existing-site warning does not appear
            ' on top of the error dialog.
            Dim ModeRetour As Integer

            Try
                ModeRetour = webSite.modify(CSite, User.IDUser)
                Me.DialogResult = DialogResult.Yes
            Catch ex As SoapException
                Dim FormError As FRM_Erreur = New FRM_Erreur(ressource.GetString("Error_ModifyingSite"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Site"), FRM_Erreur.MessageErreurIcone.Error)
                FormError.ShowDialog()
                FormError.Dispose()
                Resultat = False
            End Try

            If ModeRetour = -1 Then
                Dim SiteErr As FRM_InfoErreur = New FRM_InfoErreur(ressource.GetString("Title_Site"), ressource.GetString("Error_ExistingSite"), 0, FRM_InfoErreur.MessageErreurIcone.Warning)
                SiteErr.ShowDialog()
                SiteErr.Dispose()
                Me.DialogResult = DialogResult.No
                Resultat = False
            End If
        End If
        Return Resultat
    End Function

    ''' <summary>
    ''' Clears every change flag after a successful provisional save, so closing or filtering does
    ''' not ask to save again.
    ''' </summary>
    Private Sub ReinitBooleensChangement()
        Changement = False
        ChangementCoordPrinc = False
        ChangementCoordFact = False
        ChangementCoordLiv = False
        ChangementContact = False
        ChangementDepot = False
        ChangementLicence = False
    End Sub
    ''' <summary>
    ''' Clears the loaded flag of each grid tab, so TAB_SITE_SelectedIndexChanged fills each tab
    ''' again the next time it is shown.
    ''' </summary>
    Private Sub ReinitEtatsOnglets()
        TABCONTACTDejaActive = False
        TABDEPOTDejaActive = False
        TABDELIVERYDejaActive = False
        TABINVOICINGDejaActive = False
        TABLICENCEDejaActive = False
    End Sub


    ''' <summary>
    ''' Resizes each existing state array to the current size of its site collection and marks every
    ''' entry Inchange. An array that is Nothing stays Nothing. An array that exists needs its
    ''' collection to be non-Nothing, because the collection's upper bound is read.
    ''' </summary>
    Private Sub ReinitEtats()
        If Not EtatsCoordFact Is Nothing Then
            ReDim EtatsCoordFact(CSite.CoordFact.GetUpperBound(0))
            Dim IndexEtats As Integer

            For IndexEtats = 0 To EtatsCoordFact.GetUpperBound(0)
                EtatsCoordFact(IndexEtats) = Etat.Inchange
            Next

        End If

        If Not EtatsCoordLiv Is Nothing Then
            ReDim EtatsCoordLiv(CSite.CoordLiv.GetUpperBound(0))
            Dim IndexEtats As Integer

            For IndexEtats = 0 To EtatsCoordLiv.GetUpperBound(0)
                EtatsCoordLiv(IndexEtats) = Etat.Inchange
            Next

        End If

        If Not EtatsContacts Is Nothing Then
            ReDim EtatsContacts(CSite.Contact.GetUpperBound(0))
            Dim IndexEtats As Integer

            For IndexEtats = 0 To EtatsContacts.GetUpperBound(0)
                EtatsContacts(IndexEtats) = Etat.Inchange
            Next

        End If

        If Not EtatsDepots Is Nothing Then
            ReDim EtatsDepots(CSite.Depots.GetUpperBound(0))
            Dim IndexEtats As Integer

            For IndexEtats = 0 To EtatsDepots.GetUpperBound(0)
                EtatsDepots(IndexEtats) = Etat.Inchange
            Next

        End If

        If Not EtatsLicences Is Nothing Then
            ReDim EtatsLicences(CSite.Licences.GetUpperBound(0))
            Dim IndexEtats As Integer

            For IndexEtats = 0 To EtatsLicences.GetUpperBound(0)
                EtatsLicences(IndexEtats) = Etat.Inchange
            Next

        End If
    End Sub

#End Region

#Region "Sauvegarde et restauration"

    ''' <summary>
    ''' Copies each grid's hidden index column, which links a row to its item in the site
    ''' collections, into arrays so that RestaurationIndex can write it back. For an empty grid,
    ''' ReDim to -1 gives an empty array.
    ''' </summary>
    Private Sub SaveIndex()
        Dim IndexCount As Integer
        ReDim IndexCoordLiv(FPS_DELIVERY_ADDRESS_Sheet1.RowCount - 1)
        For IndexCount = 0 To FPS_DELIVERY_ADDRESS_Sheet1.RowCount - 1
            IndexCoordLiv(IndexCount) = FPS_DELIVERY_ADDRESS_Sheet1.Cells(IndexCount, FPS_COL_SITE_DELIVERY_INDEX).Value
        Next

        ReDim IndexCoordFact(FPS_INVOICING_ADDRESS_Sheet1.RowCount - 1)
        For IndexCount = 0 To FPS_INVOICING_ADDRESS_Sheet1.RowCount - 1
            IndexCoordFact(IndexCount) = FPS_INVOICING_ADDRESS_Sheet1.Cells(IndexCount, FPS_COL_SITE_INVOICING_INDEX).Value
        Next

        ReDim IndexContact(FPS_CONTACT_Sheet1.RowCount - 1)
        For IndexCount = 0 To FPS_CONTACT_Sheet1.RowCount - 1
            IndexContact(IndexCount) = FPS_CONTACT_Sheet1.Cells(IndexCount, FPS_COL_SITE_CONTACT_INDEX).Value
        Next

        ReDim IndexDepot(FPS_STORES_Sheet1.RowCount - 1)
        For IndexCount = 0 To FPS_STORES_Sheet1.RowCount - 1
            IndexDepot(IndexCount) = FPS_STORES_Sheet1.Cells(IndexCount, FPS_COL_SITE_STORE_INDEX).Value
        Next

        ReDim IndexLicence(FPS_IMPORTLICENCE_Sheet1.RowCount - 1)
        For IndexCount = 0 To FPS_IMPORTLICENCE_Sheet1.RowCount - 1
            IndexLicence(IndexCount) = FPS_IMPORTLICENCE_Sheet1.Cells(IndexCount, FPS_COL_SITE_IMPORTLICENCE_INDEX).Value
        Next

    End Sub

    ''' <summary>
    ''' Clone gives each snapshot its own array, so later changes to the live states do not reach
    ''' the saved copy. A state array that is Nothing leaves its previous snapshot as it was.
    ''' </summary>
    Private Sub SaveEtats()
        ' Mise en sauvegarde des états
        If Not EtatsContacts Is Nothing Then
            EtatsContactsSave = CType(EtatsContacts.Clone, Etat())
        End If
        If Not EtatsCoordLiv Is Nothing Then
            EtatsCoordLivSave = CType(EtatsCoordLiv.Clone, Etat())
        End If
        If Not EtatsCoordFact Is Nothing Then
            EtatsCoordFactSave = CType(EtatsCoordFact.Clone, Etat())
        End If
        If Not EtatsDepots Is Nothing Then
            EtatsDepotsSave = CType(EtatsDepots.Clone, Etat())
        End If
        If Not EtatsLicences Is Nothing Then
            EtatsLicencesSave = CType(EtatsLicences.Clone, Etat())
        End If
    End Sub

    ''' <summary>
    ''' Each snapshot is copied back as a fresh clone, so it stays intact for a later failure; a
    ''' Nothing snapshot leaves the live array untouched.
    ''' </summary>
    Private Sub RestaurationEtats()
        ' Restauration des états
        If Not EtatsContactsSave Is Nothing Then
            EtatsContacts = CType(EtatsContactsSave.Clone, Etat())
        End If
        If Not EtatsCoordLivSave Is Nothing Then
            EtatsCoordLiv = CType(EtatsCoordLivSave.Clone, Etat())
        End If
        If Not EtatsCoordFactSave Is Nothing Then
            EtatsCoordFact = CType(EtatsCoordFactSave.Clone, Etat())
        End If
        If Not EtatsDepotsSave Is Nothing Then
            EtatsDepots = CType(EtatsDepotsSave.Clone, Etat())
        End If
        If Not EtatsLicencesSave Is Nothing Then
            EtatsLicences = CType(EtatsLicencesSave.Clone, Etat())
        End If
    End Sub

    ''' <summary>
    ''' Writes the saved index values back row by row. This relies on each grid having the same row
    ''' count as when SaveIndex ran, because the current rows are matched against the saved arrays.
    ''' </summary>
    Private Sub RestaurationIndex()
        Dim IndexCount As Integer

        For IndexCount = 0 To FPS_DELIVERY_ADDRESS_Sheet1.RowCount - 1
            FPS_DELIVERY_ADDRESS_Sheet1.Cells(IndexCount, FPS_COL_SITE_DELIVERY_INDEX).Value = IndexCoordLiv(IndexCount)
        Next

        For IndexCount = 0 To FPS_INVOICING_ADDRESS_Sheet1.RowCount - 1
            FPS_INVOICING_ADDRESS_Sheet1.Cells(IndexCount, FPS_COL_SITE_INVOICING_INDEX).Value = IndexCoordFact(IndexCount)
        Next

        For IndexCount = 0 To FPS_CONTACT_Sheet1.RowCount - 1
            FPS_CONTACT_Sheet1.Cells(IndexCount, FPS_COL_SITE_CONTACT_INDEX).Value = IndexContact(IndexCount)
        Next

        For IndexCount = 0 To FPS_STORES_Sheet1.RowCount - 1
            FPS_STORES_Sheet1.Cells(IndexCount, FPS_COL_SITE_STORE_INDEX).Value = IndexDepot(IndexCount)
        Next

        For IndexCount = 0 To FPS_IMPORTLICENCE_Sheet1.RowCount - 1
            FPS_IMPORTLICENCE_Sheet1.Cells(IndexCount, FPS_COL_SITE_IMPORTLICENCE_INDEX).Value = IndexLicence(IndexCount)
        Next

    End Sub

#End Region

#End Region


#Region "Fenêtre"
    ''' <summary>
    ''' As for the customer: an existing site opens in modification or consultation after the
    ''' Category_Site right, then the required fields, menus and grids are set up.
    ''' ChargementEnCours stays True until the end.
    ''' </summary>
    Private Sub FRM_Site_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ChargementEnCours = True
        DebutAttente()

        InitStyle(Me)
        If ModeOuverture <> SPM_Core.Module1.ModeOuverture.Creation Then
            ' The loop does not stop at a match, so if several Category_Site rows exist, the last
            ' one decides the mode.
            For CATEGORIE_ROW As Integer = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(CATEGORIE_ROW)("LIBELLE") = "Category_Site" Then
                    If DroitsUtilisateur.Tables("CATEGORIES").Rows(CATEGORIE_ROW)("MODIFIER") Then
                        ModeOuverture = SPM_Core.Module1.ModeOuverture.Modification
                    Else
                        ModeOuverture = SPM_Core.Module1.ModeOuverture.Consultation
                    End If
                End If
            Next
        End If

        InitChampsObligatoires()
        InitMenuExtender(MenuExtender1)
        AfficheIcones()
        MiseEnFormeSpread()
        InitMenus()
        InitModeOuverture()
        InitCombos()
        ' General information is displayed only for an existing site; a new site starts with empty
        ' fields.
        If ModeOuverture <> SPM_Core.Module1.ModeOuverture.Creation Then AfficheGeneralInfos()
        ' The print binding reads CSite.InfosPrint, so CSite has to be set before the form loads.
        bind_print.DataSource = CSite.InfosPrint

        FinAttente(False)
        ChargementEnCours = False
    End Sub

    Private Sub FRM_Site_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
    End Sub

    ''' <summary>
    ''' Child windows close first and any of them can veto with Abort; then unsaved changes are
    ''' offered for saving.
    ''' </summary>
    Private Sub FRM_Site_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Each child is brought to the front before it closes. The first child that ends with
        ' Abort stops the loop and passes Abort on to this form's DialogResult.
        For Each frm As Form In FenetresEnfants
            frm.Activate()
            frm.Close()
            If frm.DialogResult = Windows.Forms.DialogResult.Abort Then
                e.Cancel = True
                DialogResult = Windows.Forms.DialogResult.Abort
                Return
            End If
        Next
        Me.Activate()

        If Changement Then
            ' No is set first, so answering No closes with No. Yes saves without the provisional
            ' reset, and either a failed save or Cancel keeps the window open with Abort.
            Me.DialogResult = Windows.Forms.DialogResult.No
            Dim iretour As DialogResult = MessageBox.Show(ressource.GetString("Question_SaveBeforeClosing"), ressource.GetString("Title_Site"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If iretour = Windows.Forms.DialogResult.Yes Then
                If EnregistreSite(False) = False Then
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
    End Sub

    ''' <summary>
    ''' Each tab is filled once per window, and only for a saved site.
    ''' </summary>
    Private Sub TAB_SITE_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TAB_SITE.SelectedIndexChanged
        If TAB_SITE.SelectedTab Is Nothing Then Exit Sub
        ' An IDTiers of 0 means the site is not stored yet, so there is nothing on the server to
        ' load.
        Dim saved As Boolean = (CSite.IDTiers <> 0)
        Select Case TAB_SITE.SelectedTab.Name
            Case "TAB_INVOICING_ADDRESS"
                If Not TABINVOICINGDejaActive And saved Then
                    AfficheInfosCoord("F"c, False)
                    TABINVOICINGDejaActive = True
                End If
            Case "TAB_DELIVERY_ADDRESS"
                If Not TABDELIVERYDejaActive And saved Then
                    AfficheInfosCoord("L"c, False)
                    TABDELIVERYDejaActive = True
                End If
            Case "TAB_CONTACT"
                If Not TABCONTACTDejaActive And saved Then
                    AfficheInfosContact(False)
                    TABCONTACTDejaActive = True
                End If
            Case "TAB_STORES"
                If Not TABDEPOTDejaActive And saved Then
                    AfficheInfosDepot(False)
                    TABDEPOTDejaActive = True
                End If
            Case "TAB_IMPORTLICENCE"
                If Not TABLICENCEDejaActive And saved Then
                    AfficheInfosLicence(False)
                    TABLICENCEDejaActive = True
                End If
        End Select
        ' CurrentTabPage records the shown tab even when nothing was loaded.
        CurrentTabPage = TAB_SITE.SelectedIndex
    End Sub
#End Region

#Region "Changement"
    ''' <summary>
    ''' These general fields have no sub-flag of their own; they raise only Changement once loading
    ''' is over.
    ''' </summary>
    Private Sub TexteChange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBX_NAME.TextChanged, TBX_CODE.TextChanged, TBX_MAIN_WEBSITE.TextChanged, CBX_CURRENCY.SelectedIndexChanged, CBX_DELAY_PAYMENT.SelectedIndexChanged, CBX_VAT.SelectedIndexChanged
        If Not ChargementEnCours Then Changement = True
    End Sub

    ''' <summary>
    ''' A typed double quote is swallowed by marking the key as handled.
    ''' </summary>
    Private Sub TBX_CODE_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBX_CODE.KeyPress, TBX_NAME.KeyPress, TBX_MAIN_ADDRESS_1.KeyPress, TBX_MAIN_ADDRESS_2.KeyPress, TBX_MAIN_ADDRESS_3.KeyPress, TBX_MAIN_ZC.KeyPress, TBX_MAIN_CITY.KeyPress, TBX_MAIN_PHONE.KeyPress, TBX_MAIN_FAX.KeyPress, TBX_MAIN_MAIL.KeyPress, TBX_MAIN_WEBSITE.KeyPress
        If e.KeyChar = """"c Then e.Handled = True
    End Sub

    Private Sub PCT_WEB_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PCT_WEB.Click
        Try
            ' Only web addresses are opened.
            Dim url As String = TBX_MAIN_WEBSITE.Text.Trim()
            If Not url.Contains("://") Then url = "http://" & url
            Dim webAddress As New Uri(url)
            ' Throwing here sends a non-web scheme to the same warning as malformed text.
            If webAddress.Scheme <> Uri.UriSchemeHttp AndAlso webAddress.Scheme <> Uri.UriSchemeHttps Then Throw New UriFormatException()
            Process.Start(webAddress.AbsoluteUri)
        Catch ex As Exception
            Dim FrmErr As New FRM_InfoErreur(ressource.GetString("Title_Site"), ressource.GetString("Error_BadURL"), 0, FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.jamais, False)
            FrmErr.ShowDialog()
            FrmErr.Dispose()
        End Try
    End Sub

    Private Sub PCT_MAIL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PCT_MAIL.Click
        OuvreMail(TBX_MAIN_MAIL.Text)
    End Sub
#End Region

#Region "Filtres"
    ''' <summary>
    ''' A filter change restarts the timer of its grid, so the grid reloads once the user stops
    ''' typing or choosing.
    ''' </summary>
    Private Sub RelanceTimer(ByVal timer As System.Windows.Forms.Timer)
        timer.Stop()
        timer.Interval = Constantes.K_TIMER_FILTER
        timer.Start()
    End Sub

    ''' <summary>
    ''' Both contact filter combos share one timer, so several quick changes lead to a single
    ''' reload.
    ''' </summary>
    Private Sub ComboSpreadContactFiltre_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboSpreadContactDefaultFiltre.SelectedIndexChanged, ComboSpreadContactDepartmentFiltre.SelectedIndexChanged
        RelanceTimer(Timer_Contact)
    End Sub

    ''' <summary>
    ''' The delivery, invoicing and store filters follow the same pattern, each with its own timer.
    ''' </summary>
    Private Sub ComboSpreadDeliveryFiltre_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboSpreadDeliveryDefaultFiltre.SelectedIndexChanged, ComboSpreadDeliveryCurrencyFiltre.SelectedIndexChanged, ComboSpreadDeliveryVATFiltre.SelectedIndexChanged
        RelanceTimer(Timer_Delivery)
    End Sub

    Private Sub ComboSpreadInvoicingFiltre_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboSpreadInvoicingDefaultFiltre.SelectedIndexChanged, ComboSpreadInvoicingCurrencyFiltre.SelectedIndexChanged, ComboSpreadInvoicingVATFiltre.SelectedIndexChanged
        RelanceTimer(Timer_Invoicing)
    End Sub

    Private Sub ComboSpreadDepotDefaultFiltre_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboSpreadDepotDefaultFiltre.SelectedIndexChanged
        RelanceTimer(Timer_Store)
    End Sub

    ''' <summary>
    ''' Reloads the contacts with the filter, after saving pending contact changes if the user
    ''' wants to.
    ''' </summary>
    Private Sub Timer_Contact_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer_Contact.Tick
        ' The timer is stopped first, so the reload runs once per pause instead of repeating at
        ' every interval.
        Timer_Contact.Stop()
        ' Pending contact changes are offered for saving first. Declining, or a failed save, skips
        ' the reload and the grid keeps its current rows.
        If ChangementContact Then
            If MessageBox.Show(ressource.GetString("Question_SaveChanges"), ressource.GetString("Title_Site"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then Exit Sub
            ' A successful provisional save keeps the window open and clears ChangementContact, so
            ' the next tick does not ask again.
            If Not EnregistreSite(True) Then Exit Sub
        End If
        AfficheInfosContact(False)
    End Sub

    ''' <summary>
    ''' Same sequence as Timer_Contact_Tick, for the store grid and keyed on ChangementDepot.
    ''' </summary>
    Private Sub Timer_Store_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer_Store.Tick
        Timer_Store.Stop()
        If ChangementDepot Then
            If MessageBox.Show(ressource.GetString("Question_SaveChanges"), ressource.GetString("Title_Site"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then Exit Sub
            If Not EnregistreSite(True) Then Exit Sub
        End If
        AfficheInfosDepot(False)
    End Sub
#End Region

#Region "Adresses de facturation"
    ''' <summary>
    ''' Currency and VAT chosen in the invoicing grid go into the address of the active row (-1,
    ''' no choice, is kept as 0).
    ''' </summary>
    Private Sub ComboSpreadInvoicingCurrency_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboSpreadInvoicingCurrency.SelectedIndexChanged
        With FPS_INVOICING_ADDRESS_Sheet1
            Dim Ligne As Integer = .ActiveRowIndex
            Dim Value As Integer = .Cells(Ligne, FPS_COL_SITE_INVOICING_CURRENCY).Value
            If Value = -1 Then Value = 0
            ' The row's hidden index column gives the address's position in CSite.CoordFact, which
            ' need not equal the grid row.
            CSite.CoordFact(.Cells(Ligne, FPS_COL_SITE_INVOICING_INDEX).Value).IDDevise = Value
            ' Marking the state Change keeps this address from being stripped by
            ' RetireElementsInchanges at the next save.
            EtatsCoordFact(.Cells(Ligne, FPS_COL_SITE_INVOICING_INDEX).Value) = Module1.Etat.Change
            ChangementCoordFact = True
            Changement = True
        End With
    End Sub

    ''' <summary>
    ''' Same steps as the currency handler, for the VAT id.
    ''' </summary>
    Private Sub ComboSpreadInvoicingVAT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboSpreadInvoicingVAT.SelectedIndexChanged
        With FPS_INVOICING_ADDRESS_Sheet1
            Dim Ligne As Integer = .ActiveRowIndex
            Dim Value As Integer = .Cells(Ligne, FPS_COL_SITE_INVOICING_VAT).Value
            If Value = -1 Then Value = 0
            CSite.CoordFact(.Cells(Ligne, FPS_COL_SITE_INVOICING_INDEX).Value).IDTVA = Value
            EtatsCoordFact(.Cells(Ligne, FPS_COL_SITE_INVOICING_INDEX).Value) = Module1.Etat.Change
            ChangementCoordFact = True
            Changement = True
        End With
    End Sub

    ''' <summary>
    ''' Opens the invoicing address of the active row; outside consultation it can be changed
    ''' and comes back through FRM_ADDRESS_INVOICING_Closing.
    ''' </summary>
    Private Sub CTXMNU_INVOICING_VIEW_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_INVOICING_VIEW.Click
        ' An active row index below 0 means no row is selected, so there is nothing to open.
        If FPS_INVOICING_ADDRESS_Sheet1.ActiveRowIndex < 0 Then Exit Sub
        Dim index As Integer = CInt(FPS_INVOICING_ADDRESS_Sheet1.Cells(FPS_INVOICING_ADDRESS_Sheet1.ActiveRowIndex, FPS_COL_SITE_INVOICING_INDEX).Value)
        ' The window receives the address object and its index in CSite.CoordFact, so the closing
        ' handler can put the result back in the same place.
        Dim frm As New FRM_Address(ModeOuverture, CSite.CoordFact(index), index, TBX_CODE.Text & " - " & TBX_NAME.Text, False)
        frm.MdiParent = MdiParent
        frm.FenetreParent = Me
        ' In consultation no closing handler is attached, so the window cannot change the site.
        If ModeOuverture <> SPM_Core.Module1.ModeOuverture.Consultation Then
            AddHandler frm.Closing, AddressOf FRM_ADDRESS_INVOICING_Closing
        End If
        If frm.open() Then FenetresEnfants.Add(frm)
    End Sub

    ''' <summary>
    ''' Only a window closed with Yes passes its address and index to ModifierCoordFact; any other
    ''' result discards the edits.
    ''' </summary>
    Private Sub FRM_ADDRESS_INVOICING_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim frm As FRM_Address = CType(sender, FRM_Address)
        If frm.DialogResult = Windows.Forms.DialogResult.Yes Then
            ModifierCoordFact(frm.indexCoordonnee, CType(frm.Coordonnees, CCoordonnees))
        End If
    End Sub
#End Region
End Class
