' Loads a requisition's contacts, forwarding agent and invoicing and delivery addresses into
' `Requisition`, then shows them in the contact spread sheet, text boxes and combos of this form.
' Each loader calls DebutAttente first and FinAttente(False) at the end. It fetches from
' webRequisition, keyed by Requisition.IDCmdClient, unless a value is passed in. A passed value is
' copied field by field into a new object, and the matching Changement flag plus
' SetChangement(True) mark the requisition as modified. A fetch failure is shown in an FRM_Erreur
' dialog, and display then goes on with whatever `Requisition` already held, because the failed
' assignment leaves the previous value in place.
#Region " Imports "

Imports SPM.Objects_Parameters
Imports SPM.Objects_Products
Imports SPM.Objects_Status

Imports System.Diagnostics.Debugger
Imports SPM.Objects_DetailsTva
Imports SPM.Objects_DetailsStock
Imports SPM.Objects_Languages
Imports SPM_WPF.StructuresARF
Imports DRADEREX.FileTools.Archives
Imports SPM.DocumentViews
Imports SPM_WPF.Structures
Imports SPM.Objects_UsersProperties
Imports System.ComponentModel.ComponentResourceManager
Imports SPM.Utils.Downloading
Imports SPM.Objects_OrderCombination
Imports SPM.Utils.Mails
Imports DRADEREX.AlgoSyntheseDim
Imports SPM.Templates
Imports DRADEREX.ExcelTools
Imports System.Data.OleDb


Imports System.Drawing.Text
Imports System.Drawing.Drawing2D

Imports System.Web.UI.WebControls
Imports System.Web.UI
Imports System.Web.UI.HtmlTextWriter
Imports SPM_WPF
Imports SPM.Utils.Strings
Imports TalvoVia
Imports TalvoVia.Third
#End Region

Partial Public Class FRM_REQUISITION
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument, I_Document_InfosAble

#Region "Variables locales"


    '----variables locales contenant des données de la commande

    '----gestion des contacts

#End Region

#Region "Contrôles"

#End Region

#Region "Affichage des contacts, transitaire, adresse"

    ''' <summary>
    ''' Shows image 0 on the comment tab when the comment box has text and prefixes eight spaces to
    ''' its caption, otherwise removes both. Trimming first keeps repeated calls from piling up
    ''' spaces: "Notes" becomes eight spaces plus "Notes" on every call, never sixteen. Trimming in
    ''' the else branch restores the bare caption.
    ''' </summary>
    Private Sub MiseAJourInfosBulle()
        Dim txt As String
        If RTB_COMMENT.Text <> "" Then
            TAB_COMMENT.ImageIndex = 0
            'ajoute des espaces devant le texte de l'onglet...
            txt = TAB_COMMENT.Text
            'Suppression des espaces supplémentaires
            txt = txt.Trim()
            'ajout des 8 espaces supplémentaires
            txt = "        " + txt
            TAB_COMMENT.Text = txt
        Else
            txt = TAB_COMMENT.Text
            TAB_COMMENT.Text = txt.Trim
            ' An ImageIndex of -1 means the tab shows no image.
            TAB_COMMENT.ImageIndex = -1
        End If
    End Sub

    ''' <summary>Affiche les contacts existant pour un client/prospect
    '''dans le cadre d'une requisition sur le sheet du spread prévu à cet effet</summary>
    Private Sub AfficheInfosContact()
        '--- debut attente
        DebutAttente()
        ' --- Recup des contacts du client
        Try
            ' The list is requested for this requisition's client id, the "REQUISITION_CONTACT"
            ' key and the current user id. If the call throws, Requisition.Contact keeps its
            ' earlier value and is displayed below.
            Requisition.Contact = webRequisition.getInfosContact(Requisition.IDCmdClient, "REQUISITION_CONTACT", User.IDUser)
        Catch ex As Exception
            Dim msgbox As New FRM_Erreur(ressource.GetString("Error_GettingContactsList"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Requisition"), FRM_Erreur.MessageErreurIcone.Error)
            msgbox.ShowDialog()
            msgbox.Dispose()
        End Try
        If Not Requisition.Contact Is Nothing Then
            ' Dropping every row before setting the real count rebuilds the rows from scratch.
            ' This matters because the site cell below is only written for contacts with a site,
            ' so a reused row could otherwise show another contact's site.
            FPS_CONTACT_Sheet1.RowCount = 0
            ' GetUpperBound(0) + 1 is the element count. For example, three contacts give an upper
            ' bound of 2, so the sheet gets 3 rows, numbered 0 to 2.
            FPS_CONTACT_Sheet1.RowCount = Requisition.Contact.GetUpperBound(0) + 1
            ' EtatsContacts runs parallel to Requisition.Contact, with one state per sheet row at
            ' the same index. Every state starts as Inchange because the rows were just loaded.
            ReDim EtatsContacts(Requisition.Contact.GetUpperBound(0))   'redimensionne le tableau des états des lignes de contacts
            For x As Integer = 0 To Requisition.Contact.GetUpperBound(0)
                EtatsContacts(x) = Etat.Inchange
                ' The index column records the row's position in Requisition.Contact and
                ' EtatsContacts, linking a sheet row back to both arrays.
                FPS_CONTACT_Sheet1.Cells(x, FPS_COL_REQUISITION_CONTACT_INDEX).Value = x ' n° du contact
                FPS_CONTACT_Sheet1.Cells(x, FPS_COL_REQUISITION_CONTACT_LASTNAME).Value = Requisition.Contact(x).Nom ' nom du contact
                FPS_CONTACT_Sheet1.Cells(x, FPS_COL_REQUISITION_CONTACT_FIRSTNAME).Value = Requisition.Contact(x).Prenom ' prénom du contact
                FPS_CONTACT_Sheet1.Cells(x, FPS_COL_REQUISITION_CONTACT_PHONE).Value = Requisition.Contact(x).Tel ' phone du contact
                FPS_CONTACT_Sheet1.Cells(x, FPS_COL_REQUISITION_CONTACT_MOBILE).Value = Requisition.Contact(x).Portable ' mobile du contact
                FPS_CONTACT_Sheet1.Cells(x, FPS_COL_REQUISITION_CONTACT_FAX).Value = Requisition.Contact(x).Fax ' fax du contact
                FPS_CONTACT_Sheet1.Cells(x, FPS_COL_REQUISITION_CONTACT_MAIL).Value = Requisition.Contact(x).Mail ' mail du contact
                FPS_CONTACT_Sheet1.Cells(x, FPS_COL_REQUISITION_CONTACT_FUNCTION).Value = Requisition.Contact(x).Fonction ' fonction du contact
                FPS_CONTACT_Sheet1.Cells(x, FPS_COL_REQUISITION_CONTACT_DEPARTMENT).Value = Requisition.Contact(x).Departement ' département du contact
                FPS_CONTACT_Sheet1.Cells(x, FPS_COL_REQUISITION_CONTACT_DEFAULT).Value = Requisition.Contact(x).Defaut ' contact par défaut
                ' IDSite is tested as a Boolean, so any nonzero id counts as having a site and
                ' zero leaves the site cell empty. A site with an empty name is shown with the
                ' localized Various_MainSite label.
                If Requisition.Contact(x).IDSite Then
                    'Affiche le nom du site
                    If Requisition.Contact(x).NomSite = "" Then
                        FPS_CONTACT_Sheet1.Cells(x, FPS_COL_REQUISITION_CONTACT_SITE).Value = ressource.GetString("Various_MainSite") 'Site
                    Else
                        FPS_CONTACT_Sheet1.Cells(x, FPS_COL_REQUISITION_CONTACT_SITE).Value = Requisition.Contact(x).NomSite 'Site
                    End If
                End If
            Next
        Else
            ' With no contacts the sheet is emptied, but EtatsContacts is left as it was.
            FPS_CONTACT_Sheet1.RowCount = 0
        End If
        ' Closes the wait started by DebutAttente at the top, on both branches.
        FinAttente(False)
    End Sub

    ''' <summary>Affiche les coord transitiare existant pour un client/prospet
    ''' le cadre d'une requisition. sur la zone prévue à cet effet
    ''' </summary>
    ''' <param name="Transitaire">un transitaire sIl faut ajouter un transitaire  par defaut Nothing</param>
    Private Sub AfficheInfosTransitaire(Optional ByVal Transitaire As CForwardAgent.SForwardingAgent = Nothing)
        ' The account index below is shared by the copy loop and by the combo-filling loop.
        ' Passing Nothing reloads the agent from the service, while passing an agent installs a
        ' copy of it as a user change.
        Dim xcomptes As Integer = 0
        '--- début attente
        DebutAttente()
        '--- recup des coord fact/liv du client
        If Transitaire Is Nothing Then
            ' On failure Requisition.Transitaire keeps its previous value, which is then displayed
            ' as usual.
            Try
                Requisition.Transitaire = webRequisition.getInfosTransitaire(Requisition.IDCmdClient)
            Catch ex As Exception
                Dim msgbox As New FRM_Erreur(ressource.GetString("Error_GettingForwardAgentInfo"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_ForwardAgent"), FRM_Erreur.MessageErreurIcone.Error)
                msgbox.ShowDialog()
                msgbox.Dispose()
            End Try
        Else
            ' A new agent, new coordinates and new account entries are built, so the coordinates
            ' and account array held by Requisition are not the caller's objects. A Nothing Coord
            ' or Comptes on the argument is not copied.
            Requisition.Transitaire = New CForwardAgent.SForwardingAgent
            Requisition.Transitaire.IDTransitaire = Transitaire.IDTransitaire
            Requisition.Transitaire.IDCompte = Transitaire.IDCompte
            If Not Transitaire.Coord Is Nothing Then
                Requisition.Transitaire.Coord = New CCoordonnees
                Requisition.Transitaire.Coord.IDCoord = Transitaire.Coord.IDCoord
                Requisition.Transitaire.Coord.NomSite = Transitaire.Coord.NomSite
                Requisition.Transitaire.Coord.Adresse1 = Transitaire.Coord.Adresse1
                Requisition.Transitaire.Coord.Adresse2 = Transitaire.Coord.Adresse2
                Requisition.Transitaire.Coord.Adresse3 = Transitaire.Coord.Adresse3
                Requisition.Transitaire.Coord.ZC = Transitaire.Coord.ZC
                Requisition.Transitaire.Coord.Ville = Transitaire.Coord.Ville
                Requisition.Transitaire.Coord.Etat = Transitaire.Coord.Etat
                Requisition.Transitaire.Coord.IDPays = Transitaire.Coord.IDPays
                Requisition.Transitaire.Coord.Tel = Transitaire.Coord.Tel
                Requisition.Transitaire.Coord.Fax = Transitaire.Coord.Fax
                Requisition.Transitaire.Coord.Mail = Transitaire.Coord.Mail
            End If
            If Not Transitaire.Comptes Is Nothing Then
                ' The account array is sized to the argument's upper bound, so both arrays have
                ' the same length and the same indexes.
                ReDim Requisition.Transitaire.Comptes(Transitaire.Comptes.GetUpperBound(0))
                For xcomptes = 0 To Transitaire.Comptes.GetUpperBound(0)
                    Requisition.Transitaire.Comptes(xcomptes) = New CThird.SCompte
                    Requisition.Transitaire.Comptes(xcomptes).IDCompte = Transitaire.Comptes(xcomptes).IDCompte
                    Requisition.Transitaire.Comptes(xcomptes).Libelle = Transitaire.Comptes(xcomptes).Libelle
                Next
            End If
            ' This only clears the local parameter, because it is passed ByVal. The caller's
            ' reference is unchanged.
            Transitaire = Nothing
            ' Marks the forwarding agent, and the requisition as a whole, as modified.
            ChangementTransitaire = True
            SetChangement(True)
        End If
        If Not Requisition.Transitaire Is Nothing Then
            ' Sélection du transitaire de la requisition dans la combo
            If Requisition.Transitaire.IDTransitaire > 0 Then
                For Each Item As Object In CBX_FORWARDING_AGENT_NAME.Items
                    CBX_FORWARDING_AGENT_NAME.SelectedItem = Item
                    If CBX_FORWARDING_AGENT_NAME.SelectedValue = Requisition.Transitaire.IDTransitaire Then
                        Exit For
                    End If
                Next
            End If
            ' -- affichage des infos coord du transitaire de la requisition
            AfficheInfosCoordTransitaire()
            ' Sélection de son compte
            CBX_FORWARDING_AGENT_ACCOUNT.Items.Clear()
            ' The combo was just cleared and is refilled in array order, so combo index equals
            ' array index. For example, accounts with ids 10 and 20 and IDCompte 20 give
            ' SelectedIndex 1. With no match, nothing is selected.
            If Not Requisition.Transitaire.Comptes Is Nothing Then
                For xcomptes = 0 To Requisition.Transitaire.Comptes.GetUpperBound(0)
                    CBX_FORWARDING_AGENT_ACCOUNT.Items.Add(Requisition.Transitaire.Comptes(xcomptes).Libelle)
                    If Requisition.Transitaire.Comptes(xcomptes).IDCompte = Requisition.Transitaire.IDCompte Then
                        CBX_FORWARDING_AGENT_ACCOUNT.SelectedIndex = xcomptes
                    End If
                Next
            End If
        Else
            ' With no agent the address boxes are blanked. Because AfficheInfosCoordTransitaire
            ' does not touch the country combo, it is reset here to its first entry, and the
            ' account list is emptied.
            AfficheInfosCoordTransitaire()
            CBX_FORWARDING_AGENT_COUNTRY.SelectedIndex = 0
            CBX_FORWARDING_AGENT_ACCOUNT.Items.Clear()
        End If
        FinAttente(False)
    End Sub

    ''' <summary>
    ''' Copies the forwarding agent's coordinates into the text boxes and country combo, or blanks
    ''' the text boxes when the agent or its Coord is Nothing. The blank branch leaves the country
    ''' combo alone, so callers must reset it themselves.
    ''' </summary>
    Private Sub AfficheInfosCoordTransitaire()
        ' -- affichage des infos coord du transitaire de la requisition
        If Not Requisition.Transitaire Is Nothing AndAlso Not Requisition.Transitaire.Coord Is Nothing Then
            TBX_FORWARDING_AGENT_SITE.Text = Requisition.Transitaire.Coord.NomSite
            TBX_FORWARDING_AGENT_ADDRESS_1.Text = Requisition.Transitaire.Coord.Adresse1
            TBX_FORWARDING_AGENT_ADDRESS_2.Text = Requisition.Transitaire.Coord.Adresse2
            TBX_FORWARDING_AGENT_ADDRESS_3.Text = Requisition.Transitaire.Coord.Adresse3
            TBX_FORWARDING_AGENT_ZC.Text = Requisition.Transitaire.Coord.ZC
            TBX_FORWARDING_AGENT_CITY.Text = Requisition.Transitaire.Coord.Ville
            TBX_FORWARDING_AGENT_STATE.Text = Requisition.Transitaire.Coord.Etat
            TBX_FORWARDING_AGENT_PHONE.Text = Requisition.Transitaire.Coord.Tel
            TBX_FORWARDING_AGENT_FAX.Text = Requisition.Transitaire.Coord.Fax
            TBX_FORWARDING_AGENT_MAIL.Text = Requisition.Transitaire.Coord.Mail
            ' IDPays is tested as a Boolean: zero skips the search and keeps the current country
            ' selection. Otherwise items are selected one by one until SelectedValue matches,
            ' ending on the last item when no country matches.
            If Requisition.Transitaire.Coord.IDPays Then
                For Each Item As Object In CBX_FORWARDING_AGENT_COUNTRY.Items
                    CBX_FORWARDING_AGENT_COUNTRY.SelectedItem = Item
                    If CBX_FORWARDING_AGENT_COUNTRY.SelectedValue = Requisition.Transitaire.Coord.IDPays Then Exit For
                Next
            End If
        Else
            TBX_FORWARDING_AGENT_SITE.Text = ""
            TBX_FORWARDING_AGENT_ADDRESS_1.Text = ""
            TBX_FORWARDING_AGENT_ADDRESS_2.Text = ""
            TBX_FORWARDING_AGENT_ADDRESS_3.Text = ""
            TBX_FORWARDING_AGENT_ZC.Text = ""
            TBX_FORWARDING_AGENT_CITY.Text = ""
            TBX_FORWARDING_AGENT_STATE.Text = ""
            TBX_FORWARDING_AGENT_PHONE.Text = ""
            TBX_FORWARDING_AGENT_FAX.Text = ""
            TBX_FORWARDING_AGENT_MAIL.Text = ""
        End If
    End Sub
    ''' <summary>Affiche les coords fact/live existant pour un client/prospet dans 
    '''le cadre d'une cmde. sur la zone prévue à cet effet</summary>
    Private Sub AfficheInfosCoord(ByVal TypeCoord As Char, Optional ByVal Coord As CCoordonnees = Nothing)
        '--- debut attente
        DebutAttente()
        '--- recup des coord fact/liv du client
        Select Case TypeCoord
            ' "F" handles the invoicing address and "L" the delivery address. Any other character
            ' matches no case, so only the wait is started and ended.
            Case "F"c
                ' With no address passed, the invoicing address is fetched from the service with
                ' type "F". On failure Requisition.CoordFact keeps its previous value.
                If Coord Is Nothing Then
                    Try
                        Requisition.CoordFact = webRequisition.getInfosCoord("F"c, Requisition.IDCmdClient)
                    Catch ex As Exception
                        Dim msgbox As New FRM_Erreur(ressource.GetString("Error_GettingAddressInfo"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Requisition"), FRM_Erreur.MessageErreurIcone.Error)
                        msgbox.ShowDialog()
                        msgbox.Dispose()
                    End Try
                Else
                    ' A passed address is copied into a new CCoordonnees, so Requisition does not
                    ' hold the caller's object. ChangementCoordFact and SetChangement(True) record
                    ' it as a user change.
                    Requisition.CoordFact = New CCoordonnees
                    Requisition.CoordFact.IDCoord = Coord.IDCoord
                    Requisition.CoordFact.NomSite = Coord.NomSite
                    Requisition.CoordFact.Adresse1 = Coord.Adresse1
                    Requisition.CoordFact.Adresse2 = Coord.Adresse2
                    Requisition.CoordFact.Adresse3 = Coord.Adresse3
                    Requisition.CoordFact.ZC = Coord.ZC
                    Requisition.CoordFact.Ville = Coord.Ville
                    Requisition.CoordFact.Etat = Coord.Etat
                    Requisition.CoordFact.IDPays = Coord.IDPays
                    Requisition.CoordFact.Tel = Coord.Tel
                    Requisition.CoordFact.Fax = Coord.Fax
                    Requisition.CoordFact.Mail = Coord.Mail
                    ' Clears only the local ByVal parameter, not the caller's reference.
                    Coord = Nothing
                    ChangementCoordFact = True
                    SetChangement(True)
                End If
                ' Text boxes are filled from the stored invoicing address, whether it was fetched
                ' or copied above.
                If Not Requisition.CoordFact Is Nothing Then
                    TBX_INVOICING_SITE.Text = Requisition.CoordFact.NomSite
                    TBX_INVOICING_ADDRESS_1.Text = Requisition.CoordFact.Adresse1
                    TBX_INVOICING_ADDRESS_2.Text = Requisition.CoordFact.Adresse2
                    TBX_INVOICING_ADDRESS_3.Text = Requisition.CoordFact.Adresse3
                    TBX_INVOICING_ZC.Text = Requisition.CoordFact.ZC
                    TBX_INVOICING_CITY.Text = Requisition.CoordFact.Ville
                    TBX_INVOICING_STATE.Text = Requisition.CoordFact.Etat
                    TBX_INVOICING_PHONE.Text = Requisition.CoordFact.Tel
                    TBX_INVOICING_FAX.Text = Requisition.CoordFact.Fax
                    TBX_INVOICING_MAIL.Text = Requisition.CoordFact.Mail
                    ' Zero skips the lookup and keeps the previous country. Otherwise items are
                    ' stepped through until SelectedValue equals IDPays, stopping on the last item
                    ' if none matches.
                    If Requisition.CoordFact.IDPays Then
                        For Each Item As Object In CBX_INVOICING_COUNTRY.Items
                            CBX_INVOICING_COUNTRY.SelectedItem = Item
                            If CBX_INVOICING_COUNTRY.SelectedValue = Requisition.CoordFact.IDPays Then Exit For
                        Next
                    End If
                Else
                    ' Blanks every invoicing field when no invoicing address is available.
                    TBX_INVOICING_SITE.Text = ""
                    TBX_INVOICING_ADDRESS_1.Text = ""
                    TBX_INVOICING_ADDRESS_2.Text = ""
                    TBX_INVOICING_ADDRESS_3.Text = ""
                    TBX_INVOICING_ZC.Text = ""
                    TBX_INVOICING_CITY.Text = ""
                    TBX_INVOICING_STATE.Text = ""
                    TBX_INVOICING_PHONE.Text = ""
                    TBX_INVOICING_FAX.Text = ""
                    TBX_INVOICING_MAIL.Text = ""
                    ' With no invoicing address, the country falls back to the first entry.
                    CBX_INVOICING_COUNTRY.SelectedIndex = 0
                End If
            ' Mirrors the invoicing case for the delivery address, using type "L",
            ' Requisition.CoordLiv, the delivery controls and ChangementCoordLiv.
            Case "L"c
                If Coord Is Nothing Then
                    Try
                        ' On failure Requisition.CoordLiv keeps its previous value and is
                        ' displayed below.
                        Requisition.CoordLiv = webRequisition.getInfosCoord("L"c, Requisition.IDCmdClient)
                    Catch ex As Exception
                        Dim msgbox As New FRM_Erreur(ressource.GetString("Error_GettingAddressInfo"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Requisition"), FRM_Erreur.MessageErreurIcone.Error)
                        msgbox.ShowDialog()
                        msgbox.Dispose()
                    End Try
                Else
                    ' Copies the passed delivery address into a new object and flags it as
                    ' changed, so the form treats it as an unsaved edit.
                    Requisition.CoordLiv = New CCoordonnees
                    Requisition.CoordLiv.IDCoord = Coord.IDCoord
                    Requisition.CoordLiv.NomSite = Coord.NomSite
                    Requisition.CoordLiv.Adresse1 = Coord.Adresse1
                    Requisition.CoordLiv.Adresse2 = Coord.Adresse2
                    Requisition.CoordLiv.Adresse3 = Coord.Adresse3
                    Requisition.CoordLiv.ZC = Coord.ZC
                    Requisition.CoordLiv.Ville = Coord.Ville
                    Requisition.CoordLiv.Etat = Coord.Etat
                    Requisition.CoordLiv.IDPays = Coord.IDPays
                    Requisition.CoordLiv.Tel = Coord.Tel
                    Requisition.CoordLiv.Fax = Coord.Fax
                    Requisition.CoordLiv.Mail = Coord.Mail
                    ' Clears only the local parameter. The caller still holds its own object.
                    Coord = Nothing
                    ChangementCoordLiv = True
                    SetChangement(True)
                End If
                ' Fills the delivery boxes from the stored delivery address.
                If Not Requisition.CoordLiv Is Nothing Then
                    TBX_DELIVERY_SITE.Text = Requisition.CoordLiv.NomSite
                    TBX_DELIVERY_ADDRESS_1.Text = Requisition.CoordLiv.Adresse1
                    TBX_DELIVERY_ADDRESS_2.Text = Requisition.CoordLiv.Adresse2
                    TBX_DELIVERY_ADDRESS_3.Text = Requisition.CoordLiv.Adresse3
                    TBX_DELIVERY_ZC.Text = Requisition.CoordLiv.ZC
                    TBX_DELIVERY_CITY.Text = Requisition.CoordLiv.Ville
                    TBX_DELIVERY_STATE.Text = Requisition.CoordLiv.Etat
                    TBX_DELIVERY_PHONE.Text = Requisition.CoordLiv.Tel
                    TBX_DELIVERY_FAX.Text = Requisition.CoordLiv.Fax
                    TBX_DELIVERY_MAIL.Text = Requisition.CoordLiv.Mail
                    ' A zero country id leaves the combo as it was. A nonzero id selects items in
                    ' turn until the values match, ending on the last item when none matches.
                    If Requisition.CoordLiv.IDPays Then
                        For Each Item As Object In CBX_DELIVERY_COUNTRY.Items
                            CBX_DELIVERY_COUNTRY.SelectedItem = Item
                            If CBX_DELIVERY_COUNTRY.SelectedValue = Requisition.CoordLiv.IDPays Then Exit For
                        Next
                    End If
                Else
                    ' Blanks every delivery field when no delivery address is available.
                    TBX_DELIVERY_SITE.Text = ""
                    TBX_DELIVERY_ADDRESS_1.Text = ""
                    TBX_DELIVERY_ADDRESS_2.Text = ""
                    TBX_DELIVERY_ADDRESS_3.Text = ""
                    TBX_DELIVERY_ZC.Text = ""
                    TBX_DELIVERY_CITY.Text = ""
                    TBX_DELIVERY_STATE.Text = ""
                    TBX_DELIVERY_PHONE.Text = ""
                    TBX_DELIVERY_FAX.Text = ""
                    TBX_DELIVERY_MAIL.Text = ""
                    ' With no delivery address, the country falls back to the first entry.
                    CBX_DELIVERY_COUNTRY.SelectedIndex = 0
                End If
        End Select
        '--- Fin attente
        FinAttente(False)
    End Sub
#End Region

End Class
