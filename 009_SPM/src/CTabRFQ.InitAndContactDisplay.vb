Option Strict Off

Imports SPM_Core

'*************************************************************************************************
'Name: CTabRFQ
'
'Description: Création d'une classe de gestion de la liste des devis
'*************************************************************************************************

Partial Public Class CTabRFQ
    Inherits System.Windows.Forms.UserControl


#Region "Variables"

    'Variables pour les combo spread

    'Variable pour sauvegarder les index des combos spread
    'afin de ne pas avoir à les retrouver lors de chaque manip dans le grid

#End Region


#Region "Initialisations"

    'Fonction d'initialisation des combos
    Private Sub InitCombos()
        Dim DS As New DataSet

        'SELECTION DES DONNEES POUR LE SPREAD DES STATUTS
        Try
            ' Each list is loaded in its own Try, so one failing list does not stop the others.
            ' Only SoapException is caught here; any other error, including an empty DataSet
            ' reaching Tables(0), leaves this method.
            DS = webGeneralData.getListeStatus("RFQ")
            'initialisation du spreadCombo
            ComboSpreadStatus = New CSpreadCombo(DS, -1)
        Catch SE As Web.Services.Protocols.SoapException
            Dim FRM_Err As New FRM_Erreur(ressource.GetString("Error_GettingStatusList"), _
                                          SE.Message & vbCr & SE.StackTrace, _
                                          ressource.GetString("Title_StatusList"), _
                                          FRM_Erreur.MessageErreurIcone.Error)
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
            FRM_Err.ShowDialog()
            FRM_Err.Dispose()
        End Try


        Try
            'Récupération de la liste des criticités
            DS = webGeneralData.getListe(TalvoVia.RSGeneralData.TypeParametre.Criticite)

            ' DisplayMember and ValueMember are set before DataSource so the combo binds once,
            ' with the right columns.
            CBX_PRIORITYLEVEL.DisplayMember = "LIBELLE"
            CBX_PRIORITYLEVEL.ValueMember = "IDCRITICITE"
            CBX_PRIORITYLEVEL.DataSource = DS.Tables(0)

        Catch SE As Web.Services.Protocols.SoapException
            Dim FRM_Err As New FRM_Erreur(ressource.GetString("Error_GettingPriorityLevelsList"), _
                                          SE.Message & vbCr & SE.StackTrace, _
                                          ressource.GetString("Title_PriorityLevelsList"), _
                                          FRM_Erreur.MessageErreurIcone.Error)
            FRM_Err.ShowDialog()
            FRM_Err.Dispose()
        End Try

        Try
            'Récupération de la liste des pays
            DS = webPays.getListeVisible()

            ' These are the member names of the items built by FillStructureCombo, not the column
            ' names IDPAYS and LIBELLE.
            CBX_ADDRESS_COUNTRY.DisplayMember = "Libelle"
            CBX_ADDRESS_COUNTRY.ValueMember = "ID"
            CBX_ADDRESS_COUNTRY.DataSource = FillStructureCombo("IDPAYS", "LIBELLE", DS.Tables(0))
            ' This throws if the country list comes back empty.
            CBX_ADDRESS_COUNTRY.SelectedIndex = 0
        Catch SE As Web.Services.Protocols.SoapException
            Dim FRM_Err As New FRM_Erreur(ressource.GetString("Error_GettingCountriesList"), _
                                          SE.Message & vbCr & SE.StackTrace, _
                                          ressource.GetString("Title_CountriesList"), _
                                          FRM_Erreur.MessageErreurIcone.Error)
            FRM_Err.ShowDialog()
            FRM_Err.Dispose()
        End Try

        Try
            'SELECTION DES DONNEES POUR LE SPREAD DES DEVISES
            DS = webGeneralData.getListe(TalvoVia.RSGeneralData.TypeParametre.CodeDevise)
            'initialisation du spreadCombo
            ComboSpreadRFQCurrency = New CSpreadCombo(DS.Copy, -1)
            'Affectation de la combo spread de l'onglet des listes de prix
            FPS_RFQ_Sheet1.Columns(SAVE_FPS_COL_RFQ_CURRENCY).CellType = ComboSpreadRFQCurrency

        Catch SE As Web.Services.Protocols.SoapException
            Dim FRM_Err As New FRM_Erreur(ressource.GetString("Error_GettingCurrenciesList"), _
                                          SE.Message & vbCr & SE.StackTrace, _
                                          ressource.GetString("Title_CurrenciesList"), _
                                          FRM_Erreur.MessageErreurIcone.Error)
            FRM_Err.ShowDialog()
            FRM_Err.Dispose()
        End Try

        Try
            'SELECTION DES DONNEES POUR LE SPREAD DES CONDITIONS
            DS = webGeneralData.getListe(TalvoVia.RSGeneralData.TypeParametre.TypePaiement)
            'initialisation du spreadCombo
            ComboSpreadRFQCond = New CSpreadCombo(DS, -1)
            'Affectation de la combo spread de l'onglet des listes de prix
            FPS_RFQ_Sheet1.Columns(SAVE_FPS_COL_RFQ_COND).CellType = ComboSpreadRFQCond

        Catch SE As Web.Services.Protocols.SoapException
            Dim FRM_Err As New FRM_Erreur(ressource.GetString("Error_GettingCondList"), _
                                          SE.Message & vbCr & SE.StackTrace, _
                                          ressource.GetString("Title_CondList"), _
                                          FRM_Erreur.MessageErreurIcone.Error)
            FRM_Err.ShowDialog()
            FRM_Err.Dispose()

        End Try

        'SELECTION DES DONNEES POUR LE SPREAD DES DELAISES
        Dim AL As New ArrayList
        ' Each unit's value is its length in days: a week is 7, a month is taken as 30 and a year
        ' as 365, so 2 months stands for 60 days.
        AL.AddRange(New ListItem() {New ListItem(ressource.GetString("Various_Days"), 1), _
                                        New ListItem(ressource.GetString("Various_Weeks"), 7), _
                                        New ListItem(ressource.GetString("Various_Months"), 30), _
                                        New ListItem(ressource.GetString("Various_Years"), 365)})
        'initialisation du spreadCombo
        ComboSpreadRFQLeadTimeUnit = New CSpreadCombo(AL, 1)
        'Affectation de la combo spread de l'onglet des listes de prix
        FPS_RFQ_Sheet1.Columns(SAVE_FPS_COL_RFQ_LEADTIMEUNIT).CellType = ComboSpreadRFQLeadTimeUnit

    End Sub

    'Fonction d'initialisation du format d'affichage pour le controle datetimepicker
    Private Sub InitFormatDateHeure_DTP_Date()
        DTP_DATE.CustomFormat = DateTimeCell.UserDefinedFormat
        DTP_DEADLINE.CustomFormat = DateTimeCell.UserDefinedFormat
    End Sub

    'Fonction d'initialisation des menus
    Public Sub InitMenus()
        Dim i As Integer
        Dim j As Integer

        Dim IDAccesCategory As Integer

        ' Only the first row labelled Category_RFQ is used. If none exists, the menus keep their
        ' designer visibility and IDAccesCategory stays 0.
        For i = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
            If DroitsUtilisateur.Tables("CATEGORIES").Rows(i)("LIBELLE") = "Category_RFQ" Then
                'Mise à jour du menu
                CTXMNU_COMMENT_ADD.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(i)("MODIFIER")
                ' Removing comments and kits is driven by the category's MODIFIER right, not
                ' SUPPRIMER.
                CTXMNU_COMMENT_REMOVE.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(i)("MODIFIER")
                CTXMNU_KIT_REMOVE.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(i)("MODIFIER")

                IDAccesCategory = DroitsUtilisateur.Tables("CATEGORIES").Rows(i)("IDDROITACCES")
                Exit For
            End If
        Next
        For j = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
            ' The category's IDDROITACCES is matched against each right's IDCATEGORIE. When no RFQ
            ' category was found, rights with IDCATEGORIE 0 are matched instead.
            If DroitsUtilisateur.Tables("DROITS").Rows(j)("IDCATEGORIE") = IDAccesCategory Then
                ' With Option Strict Off these column values are compared and assigned late-bound;
                ' a DBNull in a flag column would fail the conversion to Boolean.
                Select Case DroitsUtilisateur.Tables("DROITS").Rows(j)("LIBELLE")
                    Case "Right_Contact"
                        'Mise à jour du menu
                        CTXMNU_CONTACT_ADD.Visible = DroitsUtilisateur.Tables("DROITS").Rows(j)("MODIFIER")
                        CTXMNU_CONTACT_REMOVE.Visible = DroitsUtilisateur.Tables("DROITS").Rows(j)("SUPPRIMER")
                        CTXMNU_CONTACT_VIEW.Visible = DroitsUtilisateur.Tables("DROITS").Rows(j)("CONSULTER")
                End Select
            End If
        Next
        'Récupération des ID des droits d'accès aux catégories PN
        For i = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
            If DroitsUtilisateur.Tables("CATEGORIES").Rows(i)("LIBELLE") = "Category_PN" Then
                'Mise à jour du menu
                CTXMNU_RFQ_VIEW_PN.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(i)("CONSULTER")
                CTXMNU_KIT_VIEW_PN.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(i)("CONSULTER")
                Exit For
            End If
        Next
        'Récupération des ID des droits d'accès aux catégories PO
        For i = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
            If DroitsUtilisateur.Tables("CATEGORIES").Rows(i)("LIBELLE") = "Category_PO" Then
                'Mise à jour du menu
                CTXMNU_RFQ_VIEW_PO.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(i)("CONSULTER")
                Exit For
            End If
        Next
    End Sub

    'Fonction de mise à jour de la classe RFQ grace aux champs de saisie
    Private Sub MiseAJourClasseRFQ()
        'Sauvegarde des infos du RFQ
        RFQ.Numero = TBX_NUMBER.Text
        RFQ.Commentaire = RTB_COMMENT.Text
        RFQ.DateDevis = DTP_DATE.Value
        RFQ.DeadLine = DTP_DEADLINE.Value
        RFQ.Operateur = TBX_USER.Text
        RFQ.RefFournisseur = TBX_VENDOR_REF.Text

        ' When no priority is selected, 0 is stored to mean no priority level.
        If CBX_PRIORITYLEVEL.SelectedIndex <> -1 Then
            RFQ.IDCriticite = CBX_PRIORITYLEVEL.SelectedValue
        Else
            RFQ.IDCriticite = 0
        End If

        ' Statut des cases de validation ; une demande envoyée ou au-delà garde le sien.
        If RFQ.InfosStatut.IDStatut < Global.TalvoVia.Statut.RFQ.Envoyée Then
            RFQ.InfosStatut.IDStatut = If(CHB_VALIDATED.Checked, Global.TalvoVia.Statut.RFQ.Validée, If(CHB_WAITINGVALIDATION.Checked, Global.TalvoVia.Statut.RFQ.EnAttenteDeValidation, Global.TalvoVia.Statut.RFQ.EnCours))
        End If

    End Sub
#End Region

    ' "Affiche les icônes dans les menus"
    Private Sub AfficheIcones()
        AjouteIcones(CTXMNU_RFQ, MenuExtender1)
        AjouteIcones(CTXMNU_CONTACT, MenuExtender1)
        AjouteIcones(CTXMNU_COMMENT, MenuExtender1)
        AjouteIcones(CTXMNU_KIT, MenuExtender1)
    End Sub

#Region "Affichage"
    'Affichage des infos du contact du RFQ
    Private Sub AfficheInfosContact()

        DebutAttente()

        '--------------------------------------------
        '--- Récupération des infos sur le RFQ
        If RFQ.IDRFQ <> 0 Then
            Try
                RFQ.Contact = webRFQ.getInfosContact(RFQ.IDRFQ, "RFQ_CONTACT", User.IDUser)
            Catch ex As Exception
                ' Affichage de l'erreur
                Dim FRM_Err As New FRM_Erreur(ressource.GetString("Error_GettingContactsList"), _
                                              ex.Message & vbCr & ex.StackTrace, _
                                              ressource.GetString("Title_RFQ"), _
                                              FRM_Erreur.MessageErreurIcone.Error)
                FRM_Err.ShowDialog()
                FRM_Err.Dispose()
            End Try
        End If

        '----------------------------------------
        '-- Affichage des infos dans les contrôles
        If IsNothing(RFQ.Contact) = False Then
            ' Setting RowCount to 0 first clears the cells of the previous list before the new
            ' rows are created.
            FPS_CONTACT_Sheet1.RowCount = 0
            FPS_CONTACT_Sheet1.RowCount = RFQ.Contact.GetUpperBound(0) + 1
            ' Preserve keeps the states of contacts already held, so a contact marked Change stays
            ' marked after a redisplay. New entries start at the default value and become
            ' Inchange. If the list shrinks, the trailing states are dropped.
            ReDim Preserve EtatsContacts(RFQ.Contact.GetUpperBound(0))
            For i As Integer = 0 To RFQ.Contact.GetUpperBound(0)
                If EtatsContacts(i) <> Etat.Change Then
                    EtatsContacts(i) = Etat.Inchange
                End If
                ' The hidden index ties each grid row back to its position in RFQ.Contact and
                ' EtatsContacts.
                FPS_CONTACT_Sheet1.Cells(i, FPS_COL_RFQ_CONTACT_INDEX).Value = i
                FPS_CONTACT_Sheet1.Cells(i, FPS_COL_RFQ_CONTACT_LASTNAME).Value = RFQ.Contact(i).Nom
                FPS_CONTACT_Sheet1.Cells(i, FPS_COL_RFQ_CONTACT_FIRSTNAME).Value = RFQ.Contact(i).Prenom
                FPS_CONTACT_Sheet1.Cells(i, FPS_COL_RFQ_CONTACT_PHONE).Value = RFQ.Contact(i).Tel
                FPS_CONTACT_Sheet1.Cells(i, FPS_COL_RFQ_CONTACT_MOBILE).Value = RFQ.Contact(i).Portable
                FPS_CONTACT_Sheet1.Cells(i, FPS_COL_RFQ_CONTACT_FAX).Value = RFQ.Contact(i).Fax
                FPS_CONTACT_Sheet1.Cells(i, FPS_COL_RFQ_CONTACT_MAIL).Value = RFQ.Contact(i).Mail
                FPS_CONTACT_Sheet1.Cells(i, FPS_COL_RFQ_CONTACT_FUNCTION).Value = RFQ.Contact(i).Fonction
                FPS_CONTACT_Sheet1.Cells(i, FPS_COL_RFQ_CONTACT_DEPARTMENT).Value = RFQ.Contact(i).Departement
                FPS_CONTACT_Sheet1.Cells(i, FPS_COL_RFQ_CONTACT_DEFAULT).Value = RFQ.Contact(i).Defaut
                ' The site cell stays empty when the contact has no site. A site with an empty
                ' name is shown as the main site.
                If RFQ.Contact(i).IDSite <> 0 Then
                    If RFQ.Contact(i).NomSite = "" Then
                        FPS_CONTACT_Sheet1.Cells(i, FPS_COL_RFQ_CONTACT_SITE).Value = _
                            ressource.GetString("Various_MainSite")
                    Else
                        FPS_CONTACT_Sheet1.Cells(i, FPS_COL_RFQ_CONTACT_SITE).Value = RFQ.Contact(i).NomSite
                    End If
                End If
            Next
        Else
            FPS_CONTACT_Sheet1.RowCount = 0
        End If

        FinAttente(False)
    End Sub

    'Affichage des fonctions/coordonnées du RFQ
    Private Sub AfficheInfosCoord(Optional ByVal Coord As TalvoVia.Third.CCoordonnees = Nothing)
        Dim ObjetLu As Object

        DebutAttente()

        ' SI le RFQ vient d'être sélectionné, on récupère les coord. dans la base
        If IsNothing(Coord) = True Then
            If RFQ.IDRFQ <> 0 Then
                Try
                    RFQ.Coord = webRFQ.getInfosCoord(RFQ.IDRFQ)
                Catch ex As Exception
                    ' Affichage de l'erreur
                    Dim FRM_Err As New FRM_Erreur(ressource.GetString("Error_GettingAddressInfo"), _
                                                  ex.Message & vbCr & ex.StackTrace, _
                                                  ressource.GetString("Title_RFQ"), _
                                                  FRM_Erreur.MessageErreurIcone.Error)
                    FRM_Err.ShowDialog()
                    FRM_Err.Dispose()
                End Try
            End If
        Else
            ' Sinon, on réaffiche les coord. qui ont été choisies dans la boite de sélection de coord.
            RFQ.Coord = New TalvoVia.Third.CCoordonnees
            RFQ.Coord.IDCoord = Coord.IDCoord
            RFQ.Coord.NomSite = Coord.NomSite
            RFQ.Coord.Adresse1 = Coord.Adresse1
            RFQ.Coord.Adresse2 = Coord.Adresse2
            RFQ.Coord.Adresse3 = Coord.Adresse3
            RFQ.Coord.ZC = Coord.ZC
            RFQ.Coord.Ville = Coord.Ville
            RFQ.Coord.Etat = Coord.Etat
            RFQ.Coord.IDPays = Coord.IDPays
            RFQ.Coord.Tel = Coord.Tel
            RFQ.Coord.Fax = Coord.Fax
            RFQ.Coord.Mail = Coord.Mail
            ' Coord is passed ByVal, so this clears only the local reference, not the caller's
            ' variable.
            Coord = Nothing
            ' Both flags are raised so the new address is saved with the request.
            ChangementCoord = True
            Changement = True
        End If

        If Not IsNothing(RFQ.Coord) Then
            'Dans le cas où des coordonnées sont déjà attachées au RFQ
            TBX_ADDRESS_SITE.Text = RFQ.Coord.NomSite
            TBX_ADDRESS_1.Text = RFQ.Coord.Adresse1
            TBX_ADDRESS_2.Text = RFQ.Coord.Adresse2
            TBX_ADDRESS_3.Text = RFQ.Coord.Adresse3
            TBX_ZC.Text = RFQ.Coord.ZC
            TBX_CITY.Text = RFQ.Coord.Ville
            TBX_STATE.Text = RFQ.Coord.Etat
            TBX_PHONE.Text = RFQ.Coord.Tel
            TBX_FAX.Text = RFQ.Coord.Fax
            TBX_MAIL.Text = RFQ.Coord.Mail

            ' An IDPays of 0 leaves the country selection as it was.
            If RFQ.Coord.IDPays <> 0 Then
                ' Items are selected one by one until the value matches RFQ.Coord.IDPays. If no
                ' item matches, the last one stays selected.
                For Each ObjetLu In CBX_ADDRESS_COUNTRY.Items
                    CBX_ADDRESS_COUNTRY.SelectedItem = ObjetLu
                    If CBX_ADDRESS_COUNTRY.SelectedValue = RFQ.Coord.IDPays Then
                        Exit For
                    End If
                Next
            End If
        Else
            'Dans le cas où aucune coordonnée n'est attachée au RFQ
            TBX_ADDRESS_SITE.Text = ""
            TBX_ADDRESS_1.Text = ""
            TBX_ADDRESS_2.Text = ""
            TBX_ADDRESS_3.Text = ""
            TBX_ZC.Text = ""
            TBX_CITY.Text = ""
            TBX_STATE.Text = ""
            TBX_PHONE.Text = ""
            TBX_FAX.Text = ""
            TBX_MAIL.Text = ""

            CBX_ADDRESS_COUNTRY.SelectedIndex = 0
        End If

        FinAttente(False)
    End Sub
#End Region


End Class
