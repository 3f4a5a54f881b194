' Loads one vendor from the web services into this form: general fields, lookup combos and main
' address first, then three filtered grids for site addresses, contacts and forwarding agents.
' AfficheGeneralInfos calls GetContacts, which keeps the full contact list in Vendor.Contact and
' builds m_IDContactFromIndex. AfficheInfosContact needs that list and index, so GetContacts must
' run before it. Each grid method follows the same order: wait cursor, filter from its filter
' sheet, total count, fetch, row fill with states reset to Inchange, then a "shown/total" header.
' Service errors show an FRM_Erreur dialog and the method carries on with whatever data it holds.
Imports TalvoVia
Imports TalvoVia.Third
Imports SPM_Core
Imports FarPoint.Win.Spread
Imports PeldeRex
Imports SPM_DBUpdater
Imports System.Windows.Forms

Partial Public Class FRM_VENDOR
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument

#Region "Propriétés"

    'Elément à afficher

    'Tableau pour connaitre les états des objets de type CCoordonnees

    'Permet de savoir si l'onglet a déjà été actif

    ' Tableau contenant l'ID des contacts
    ' Utile lors des filtres : les filtres permettant de retrouver le contact dans la table SPM_CONTACT
    ' Par contre, lors de l'affichage, le tableau Vendor.Contact n'a pas forcément les éléments dans l'ordre de la table SPM_CONTACT

#End Region

    'Affiche les infos générales
    Private Sub AfficheGeneralInfos()
        ' Only a SoapException is caught here. It shows the error and leaves before any control is
        ' touched, so the form keeps its previous contents.
        Try
            ' The whole Vendor object is replaced by the returned one. The IDTiers of the current
            ' Vendor is the only key passed.
            Vendor = webVendor.getGeneralInfos(Vendor.IDTiers)
        Catch exp As Web.Services.Protocols.SoapException
            Dim err As New FRM_Erreur(ressource.GetString("Error_GettingVendorInfo"), exp.Message & vbCr & exp.StackTrace, ressource.GetString("Title_Vendor"), FRM_Erreur.MessageErreurIcone.Error)
            err.ShowDialog()
            err.Dispose()
            Exit Sub
        End Try

        ' The code and name are appended to the current caption, so calling this twice appends
        ' them twice.
        Me.Text = Me.Text & " -- " & Vendor.Code & " - " & Vendor.Nom

        TBX_CODE.Text = Vendor.Code
        TBX_NAME.Text = Vendor.Nom
        ' Remise, MLV and MOV go straight into Text, relying on Visual Basic's implicit conversion
        ' to String.
        TBX_DISCOUNT.Text = Vendor.Remise
        TBX_MLV.Text = Vendor.MLV
        TBX_MOV.Text = Vendor.MOV
        TBX_MAIN_WEBSITE.Text = Vendor.SiteWeb

        TBX_NOTE.Text = Vendor.Commentaire
        chk_excludeFromStat.Checked = Vendor.ExcludeFromStat
        ' Date.MinValue marks "never approved". Both the checkbox and the date picker's Enabled
        ' state are derived from it.
        chk_approved.Checked = Vendor.DateApproved <> Date.MinValue
        tbx_approvedBy.Text = Vendor.UserApproved
        If Vendor.DateApproved <> Date.MinValue Then
            dtp_approved.Value = Vendor.DateApproved
            dtp_approved.Enabled = True
        Else
            ' A disabled picker keeps whatever Value it already had.
            dtp_approved.Enabled = False
        End If


        ' currency
        If Not Vendor.IDDevise = 0 Then
            Dim anObject As Object
            For Each anObject In CBX_CURRENCY.Items
                CBX_CURRENCY.SelectedItem = anObject
                If CBX_CURRENCY.SelectedValue = Vendor.IDDevise Then
                    Exit For
                End If
            Next
        End If


        ' Delay payment
        If Not Vendor.IDDelaisPaiement = 0 Then
            Dim anObject As Object
            For Each anObject In CBX_DELAY_PAYMENT.Items
                CBX_DELAY_PAYMENT.SelectedItem = anObject
                If CBX_DELAY_PAYMENT.SelectedValue = Vendor.IDDelaisPaiement Then
                    Exit For
                End If
            Next
        End If


        ' Reliability
        If Not (Vendor.IDCredibilite = 0) Then
            Dim anObject As Object
            For Each anObject In CBX_RELIABILITY.Items
                CBX_RELIABILITY.SelectedItem = anObject
                If CBX_RELIABILITY.SelectedValue = Vendor.IDCredibilite Then
                    Exit For
                End If
            Next
        End If


        ' VAT
        If Not Vendor.IDTVA = 0 Then
            Dim anObject As Object
            For Each anObject In CBX_VAT.Items
                CBX_VAT.SelectedItem = anObject
                If CBX_VAT.SelectedValue = Vendor.IDTVA Then
                    Exit For
                End If
            Next
        End If



        ' coord princ
        If Not Vendor.CoordPrinc Is Nothing Then
            TBX_MAIN_ADDRESS_1.Text = Vendor.CoordPrinc.Adresse1
            TBX_MAIN_ADDRESS_2.Text = Vendor.CoordPrinc.Adresse2
            TBX_MAIN_ADDRESS_3.Text = Vendor.CoordPrinc.Adresse3
            TBX_MAIN_ZC.Text = Vendor.CoordPrinc.ZC
            TBX_MAIN_CITY.Text = Vendor.CoordPrinc.Ville
            TBX_MAIN_STATE.Text = Vendor.CoordPrinc.Etat
            TBX_MAIN_PHONE.Text = Vendor.CoordPrinc.Tel
            TBX_MAIN_FAX.Text = Vendor.CoordPrinc.Fax
            TBX_MAIN_MAIL.Text = Vendor.CoordPrinc.Mail

            ' The country combo uses the same select-until-match loop, nested so it only runs when
            ' a main address exists.
            If Not Vendor.CoordPrinc.IDPays = 0 Then
                Dim anObject As Object
                For Each anObject In CBX_MAIN_ADDRESS_COUNTRY.Items
                    CBX_MAIN_ADDRESS_COUNTRY.SelectedItem = anObject
                    If CBX_MAIN_ADDRESS_COUNTRY.SelectedValue = Vendor.CoordPrinc.IDPays Then
                        Exit For
                    End If
                Next
            End If
        End If

        ' infos RFQ
        AfficheInfosRFQ(False)
        ' RFQ info is displayed without its argument set, and the flag records that this has
        ' already happened.
        TABRFQDejaActive = True

        ' contact
        GetContacts()
    End Sub

    ' Get contact
    Private Sub GetContacts()
        ' Récupération des informations
        Try
            ' No filter and DisplayAll True fetch the complete contact list. This unfiltered array
            ' is what the contact grid later reads through m_IDContactFromIndex. If the call
            ' throws, Vendor.Contact keeps its previous value.
            Vendor.Contact = webVendor.getInfosContact(Vendor.IDTiers, "VENDOR_CONTACT", Nothing, User.IDUser, True)
        Catch exp As Exception
            Dim err As New FRM_Erreur(ressource.GetString("Error_GettingContactsList"), exp.Message & vbCr & exp.StackTrace, ressource.GetString("Title_Vendor"), FRM_Erreur.MessageErreurIcone.Error)
            err.ShowDialog()
            err.Dispose()
        End Try

        ' When no contacts come back, EtatsContacts and m_IDContactFromIndex are left as they
        ' were, possibly Nothing on a first load.
        If Not Vendor.Contact Is Nothing Then
            ' EtatsContacts is sized to match Vendor.Contact, so a contact and its state share the
            ' same index.
            ReDim EtatsContacts(Vendor.Contact.GetUpperBound(0))
            m_IDContactFromIndex = New System.Collections.ArrayList
            For n As Integer = 0 To Vendor.Contact.GetUpperBound(0)
                EtatsContacts(n) = Etat.Inchange
                ' Position n in the list equals index n in Vendor.Contact, so IndexOf(IDContact)
                ' turns an ID into an array index.
                m_IDContactFromIndex.Add(Vendor.Contact(n).IDContact)
            Next
        End If
    End Sub

    ' Affiche les infos sites
    Private Sub AfficheInfosCoord(Optional ByVal DisplayAll As Boolean = False)
        ' Paired with FinAttente at the end. The Try blocks below swallow service errors, so the
        ' pairing only breaks if something outside them throws.
        DebutAttente()

        ' Construction du filtre à partir des données dans le spread
        Dim t() As String = getTableauFiltre(FPS_SITE_ADDRESS_FILTRE_Sheet1, False)

        ' Récupération du nombre total d'éléments corrspondant
        Dim totalCount As Integer
        Try
            ' The count is requested for this vendor's ID only. If the call fails, totalCount
            ' stays 0 and the header shows 0 as the total.
            totalCount = webCounter.getTotalCounter(RSCounter.Spread.VENDOR_SITE_ADDRESS, New Integer() {Vendor.IDTiers}, False, False)
        Catch exp As Exception
            Dim err As New FRM_Erreur(ressource.GetString("Error_GettingAddressCount"), exp.Message & vbCr & exp.StackTrace, ressource.GetString("Title_Vendor"), FRM_Erreur.MessageErreurIcone.Error)
            err.ShowDialog()
            err.Dispose()
        End Try

        ' Récupération des informations
        Try
            ' The filter array and DisplayAll go to the service. On failure Vendor.CoordSite keeps
            ' its earlier array and the grid is rebuilt from it.
            Vendor.CoordSite = webVendor.getInfosCoord(Vendor.IDTiers, "VENDOR_SITE_ADDRESS", t, User.IDUser, DisplayAll)
        Catch exp As Exception
            Dim err As New FRM_Erreur(ressource.GetString("Error_GettingAddressList"), exp.Message & vbCr & exp.StackTrace, ressource.GetString("Title_Vendor"), FRM_Erreur.MessageErreurIcone.Error)
            err.ShowDialog()
            err.Dispose()
        End Try

        If Not Vendor.CoordSite Is Nothing Then
            ' Resizing and resetting every entry to Inchange discards any pending per-row states
            ' for the previous list.
            ReDim EtatsCoordonnees(Vendor.CoordSite.GetUpperBound(0))

            ' GetUpperBound(0) is the last index, so adding 1 gives the row count: an upper bound
            ' of 3 gives 4 rows.
            FPS_SITE_ADDRESS_Sheet1.RowCount = Vendor.CoordSite.GetUpperBound(0) + 1
            For n As Integer = 0 To Vendor.CoordSite.GetUpperBound(0)
                EtatsCoordonnees(n) = Etat.Inchange

                ' The index column stores n so a grid row can be mapped back to its element in
                ' Vendor.CoordSite.
                FPS_SITE_ADDRESS_Sheet1.Cells(n, FPS_COL_VENDOR_SITE_INDEX).Value = n
                FPS_SITE_ADDRESS_Sheet1.Cells(n, FPS_COL_VENDOR_SITE_NAME).Value = Vendor.CoordSite(n).NomSite
                FPS_SITE_ADDRESS_Sheet1.Cells(n, FPS_COL_VENDOR_SITE_PHONE).Value = Vendor.CoordSite(n).Tel
                FPS_SITE_ADDRESS_Sheet1.Cells(n, FPS_COL_VENDOR_SITE_FAX).Value = Vendor.CoordSite(n).Fax
                FPS_SITE_ADDRESS_Sheet1.Cells(n, FPS_COL_VENDOR_SITE_MAIL).Value = Vendor.CoordSite(n).Mail
                FPS_SITE_ADDRESS_Sheet1.Cells(n, FPS_COL_VENDOR_SITE_CITY).Value = Vendor.CoordSite(n).Ville
                FPS_SITE_ADDRESS_Sheet1.Cells(n, FPS_COL_VENDOR_SITE_DEFAULT).Value = Vendor.CoordSite(n).Defaut
                ' Currency and VAT cells receive the IDs, not display text.
                FPS_SITE_ADDRESS_Sheet1.Cells(n, FPS_COL_VENDOR_SITE_CURRENCY).Value = Vendor.CoordSite(n).IDDevise
                FPS_SITE_ADDRESS_Sheet1.Cells(n, FPS_COL_VENDOR_SITE_VAT).Value = Vendor.CoordSite(n).IDTVA
            Next n
        Else
            FPS_SITE_ADDRESS_Sheet1.RowCount = 0
        End If

        ' "%1" is replaced by the rows shown and "%2" by the total count. With 4 rows out of 10,
        ' the counter text carries 4 and 10.
        FPS_SITE_ADDRESS_FILTRE_Sheet1.ColumnHeader.Columns(0).Label = ressource.GetString("Header_Filters") & " " & ressource.GetString("Various_Counter").Replace("%1", FPS_SITE_ADDRESS_Sheet1.RowCount).Replace("%2", totalCount)

        FinAttente(False)
    End Sub

    Private Sub AfficheInfosContact(Optional ByVal DisplayAll As Boolean = False)
        DebutAttente()

        ' Construction du filtre à partir des données dans le spread
        Dim t() As String = getTableauFiltre(FPS_CONTACT_FILTRE_Sheet1, False)

        ' Récupération du nombre total d'éléments corrspondant
        Dim totalCount As Integer
        Try
            ' Same per-vendor total as for sites, used for the contact filter header.
            totalCount = webCounter.getTotalCounter(RSCounter.Spread.VENDOR_CONTACT, New Integer() {Vendor.IDTiers}, False, False)
        Catch exp As Exception
            Dim err As New FRM_Erreur(ressource.GetString("Error_GettingContactCount"), exp.Message & vbCr & exp.StackTrace, ressource.GetString("Title_Vendor"), FRM_Erreur.MessageErreurIcone.Error)
            err.ShowDialog()
            err.Dispose()
        End Try

        ' Récupération des informations
        Dim infosContact() As CContact
        Try
            ' The filtered result stays in a local array. Only its IDs are used; the displayed
            ' values come from the full Vendor.Contact list.
            infosContact = webVendor.getInfosContact(Vendor.IDTiers, "VENDOR_CONTACT", t, User.IDUser, DisplayAll)
        Catch exp As Exception
            Dim err As New FRM_Erreur(ressource.GetString("Error_GettingContactsList"), exp.Message & vbCr & exp.StackTrace, ressource.GetString("Title_Vendor"), FRM_Erreur.MessageErreurIcone.Error)
            err.ShowDialog()
            err.Dispose()
        End Try

        ' If the fetch failed, infosContact is still Nothing and the grid is emptied.
        If Not infosContact Is Nothing Then
            FPS_CONTACT_Sheet1.RowCount = infosContact.GetUpperBound(0) + 1
            ' The loop runs backwards so RemoveRows(n, 1) only shifts rows already filled.
            ' Example: 3 results where the middle one is unknown. Row 2 is filled, row 1 is
            ' removed and the filled row slides into it, then row 0 is filled, leaving 2 rows.
            For n As Integer = infosContact.GetUpperBound(0) To 0 Step -1
                ' m_IDContactFromIndex must already have been built by GetContacts. A filtered ID
                ' absent from the full list gives -1.
                Dim nIndex As Integer = m_IDContactFromIndex.IndexOf(infosContact(n).IDContact)

                If nIndex >= 0 Then
                    ' The index column holds the position in Vendor.Contact, not the row number n,
                    ' because the filtered order can differ.
                    FPS_CONTACT_Sheet1.Cells(n, FPS_COL_VENDOR_CONTACT_INDEX).Value = nIndex
                    FPS_CONTACT_Sheet1.Cells(n, FPS_COL_VENDOR_CONTACT_LASTNAME).Value = Vendor.Contact(nIndex).Nom
                    FPS_CONTACT_Sheet1.Cells(n, FPS_COL_VENDOR_CONTACT_FIRSTNAME).Value = Vendor.Contact(nIndex).Prenom
                    FPS_CONTACT_Sheet1.Cells(n, FPS_COL_VENDOR_CONTACT_PHONE).Value = Vendor.Contact(nIndex).Tel
                    FPS_CONTACT_Sheet1.Cells(n, FPS_COL_VENDOR_CONTACT_MOBILE).Value = Vendor.Contact(nIndex).Portable
                    FPS_CONTACT_Sheet1.Cells(n, FPS_COL_VENDOR_CONTACT_FAX).Value = Vendor.Contact(nIndex).Fax
                    FPS_CONTACT_Sheet1.Cells(n, FPS_COL_VENDOR_CONTACT_MAIL).Value = Vendor.Contact(nIndex).Mail
                    FPS_CONTACT_Sheet1.Cells(n, FPS_COL_VENDOR_CONTACT_DEFAULT).Value = Vendor.Contact(nIndex).Defaut
                    FPS_CONTACT_Sheet1.Cells(n, FPS_COL_VENDOR_CONTACT_FUNCTION).Value = Vendor.Contact(nIndex).Fonction
                    FPS_CONTACT_Sheet1.Cells(n, FPS_COL_VENDOR_CONTACT_DEPARTMENT).Value = Vendor.Contact(nIndex).Departement
                    ' A site ID of 0 clears the site cell. A site with an ID but no name is
                    ' shown as the main site.
                    If Not Vendor.Contact(nIndex).IDSite = 0 Then
                        If Vendor.Contact(nIndex).NomSite = "" Then
                            FPS_CONTACT_Sheet1.Cells(n, FPS_COL_VENDOR_CONTACT_SITE).Value = ressource.GetString("Various_MainSite")
                        Else
                            FPS_CONTACT_Sheet1.Cells(n, FPS_COL_VENDOR_CONTACT_SITE).Value = Vendor.Contact(nIndex).NomSite
                        End If
                    Else
                        FPS_CONTACT_Sheet1.Cells(n, FPS_COL_VENDOR_CONTACT_SITE).Value = Nothing
                    End If
                Else
                    ' Peut se passer lorsque le contact a posé en corbeille, et que celui-ci a été sélectionné par le filtre dans la grille
                    ' mais que le contact n'a pas été récupéré par getInfosContact (car son état ne le permet pas)
                    FPS_CONTACT_Sheet1.RemoveRows(n, 1)
                End If
            Next n
        Else
            FPS_CONTACT_Sheet1.RowCount = 0
        End If

        ' The counter uses RowCount after the removals, so contacts dropped above are not counted
        ' as shown.
        FPS_CONTACT_FILTRE_Sheet1.ColumnHeader.Columns(0).Label = ressource.GetString("Header_Filters") & " " & ressource.GetString("Various_Counter").Replace("%1", FPS_CONTACT_Sheet1.RowCount).Replace("%2", totalCount)

        FinAttente(False)
    End Sub
    ' Affiche les infos transitaires
    Private Sub AfficheInfosTrans(Optional ByVal DisplayAll As Boolean = False)
        DebutAttente()

        ' The filter array comes from the forwarding agent filter sheet, as in the other grids.
        Dim t() As String = getTableauFiltre(FPS_FORWARDAGENT_FILTRE_Sheet1, False)

        ' Récupération du nombre total d'éléments corrspondant
        Dim totalCount As Integer
        Try
            totalCount = webCounter.getTotalCounter(RSCounter.Spread.VENDOR_FORWARDAGENT, New Integer() {Vendor.IDTiers}, False, False)
        Catch exp As Exception
            Dim err As New FRM_Erreur(ressource.GetString("Error_GettingForwardAgentCount"), exp.Message & vbCr & exp.StackTrace, ressource.GetString("Title_Vendor"), FRM_Erreur.MessageErreurIcone.Error)
            err.ShowDialog()
            err.Dispose()
        End Try

        ' Récupération des informations
        Try
            ' Unlike contacts, the filtered result overwrites Vendor.Transitaires. Grid row n and
            ' array index n therefore refer to the same forwarding agent.
            Vendor.Transitaires = webVendor.getInfosTrans(Vendor.IDTiers, "VENDOR_FORWARDAGENT", t, User.IDUser, DisplayAll)
        Catch exp As Exception
            Dim err As New FRM_Erreur(ressource.GetString("Error_GettingForwardAgentsList"), exp.Message & vbCr & exp.StackTrace, ressource.GetString("Title_Vendor"), FRM_Erreur.MessageErreurIcone.Error)
            err.ShowDialog()
            err.Dispose()
        End Try

        If Not Vendor.Transitaires Is Nothing Then
            FPS_FORWARDAGENT_Sheet1.RowCount = Vendor.Transitaires.GetUpperBound(0) + 1
            ' The state array is rebuilt to match the new Transitaires array, one Inchange entry
            ' per agent.
            ReDim EtatsTransitaires(Vendor.Transitaires.GetUpperBound(0))
            For n As Integer = 0 To Vendor.Transitaires.GetUpperBound(0)
                EtatsTransitaires(n) = Etat.Inchange
                FPS_FORWARDAGENT_Sheet1.Cells(n, FPS_COL_VENDOR_FORWARDAGENT_INDEX).Value = n
                ' Each forwarding agent's own IDTiers is stored in its own column, separate from
                ' the index column.
                FPS_FORWARDAGENT_Sheet1.Cells(n, FPS_COL_VENDOR_FORWARDAGENT_IDFORWARDAGENT).Value = Vendor.Transitaires(n).IDTiers
                FPS_FORWARDAGENT_Sheet1.Cells(n, FPS_COL_VENDOR_FORWARDAGENT_NAME).Value = Vendor.Transitaires(n).Nom
                FPS_FORWARDAGENT_Sheet1.Cells(n, FPS_COL_VENDOR_FORWARDAGENT_PHONE).Value = Vendor.Transitaires(n).Tel
                FPS_FORWARDAGENT_Sheet1.Cells(n, FPS_COL_VENDOR_FORWARDAGENT_FAX).Value = Vendor.Transitaires(n).Fax
                FPS_FORWARDAGENT_Sheet1.Cells(n, FPS_COL_VENDOR_FORWARDAGENT_MAIL).Value = Vendor.Transitaires(n).Mail
                FPS_FORWARDAGENT_Sheet1.Cells(n, FPS_COL_VENDOR_FORWARDAGENT_CITY).Value = Vendor.Transitaires(n).Ville
                FPS_FORWARDAGENT_Sheet1.Cells(n, FPS_COL_VENDOR_FORWARDAGENT_DEFAULT).Value = Vendor.Transitaires(n).Defaut

                ' Called once per row after its cells are filled, with the same index n used for
                ' Vendor.Transitaires.
                AfficheComptes(n)
            Next n
        Else
            FPS_FORWARDAGENT_Sheet1.RowCount = 0
        End If

        ' The header counter is built like the site and contact counters, with rows shown against
        ' the total.
        FPS_FORWARDAGENT_FILTRE_Sheet1.ColumnHeader.Columns(0).Label = ressource.GetString("Header_Filters") & " " & ressource.GetString("Various_Counter").Replace("%1", FPS_FORWARDAGENT_Sheet1.RowCount).Replace("%2", totalCount)

        ' Closes the wait started by DebutAttente at the top of this method.
        FinAttente(False)

    End Sub


End Class
