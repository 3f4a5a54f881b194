' Fills the customer form's tabs from web services: invoicing and delivery addresses, contacts,
' forwarding agents, categories and general information. Each list loader reads filter values from
' the filter sheet above its list and asks webCounter for the total the user's rights allow. It
' then fetches the filtered rows from webCustomer into an array on Customer, copies them into the
' matching spread sheet, resets a parallel per-row state array to Inchange, and writes a "shown /
' total" label into the filter header. Every service failure is reported in a modal FRM_Erreur and
' the method carries on. AfficheGeneralInfos reloads Customer first, fills the general controls,
' loads quotations, and raises ChargementEnCours around the last steps.
#Region " Imports "
Imports System.Resources.ResourceManager
Imports System.Globalization.CultureInfo
Imports DRADEREX.TOOLS
Imports SPM.FRM_Constantes
Imports SPM.Constantes
Imports SPM.Outils
Imports SPM.Ressources
Imports SPM.Quotation
Imports SPM.CommercialObject
Imports SPM.Third
Imports SPM.InternalAccount
Imports System.ComponentModel
Imports System.Threading.Thread
Imports System.Windows.Forms
Imports SPM.Translations

#End Region
Partial Public Class FRM_CUSTOMER
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument

#Region " Méthodes privées "

#Region " AfficheInfosCoord "
    ''' <summary>Cette fonction affiches les coordonnées du tiers en cours passées en paramètres</summary>
    ''' <param name="TypeCoord">Type de coordonnées, soit facturation (F) soit livraison (L)</param>
    Private Sub AfficheInfosCoord(ByVal TypeCoord As Char, Optional ByVal DisplayAll As Boolean = False)

        ' DebutAttente is paired with FinAttente(False) at the end of the method; both service
        ' calls catch their own exceptions, so a failed call still reaches FinAttente.
        DebutAttente()

        ' The method only acts for "F" and "L": every Select Case below handles just these two
        ' values, so any other TypeCoord fills nothing.
        Dim lstFilter() As String
        ' nbRows is the total number of addresses the user may see; if the counter call fails it
        ' stays 0, and the header then shows that 0 as the total.
        Dim nbRows As Integer
        Select Case TypeCoord
            Case "F"c
                ' The filter values typed in the filter sheet above the list are passed to the
                ' service below to narrow the rows returned.
                lstFilter = getTableauFiltre(FPS_INVOICING_ADDRESS_FILTRE_Sheet1, False)
            Case "L"c
                lstFilter = getTableauFiltre(FPS_DELIVERY_ADDRESS_FILTRE_Sheet1, False)
        End Select

        'Affichage du nombre de coordonnées correspondant aux droits de l'utilisateur
        Try
            Select Case TypeCoord
                Case "F"c
                    ' Only the customer id is sent and lstFilter is not, so this is the unfiltered
                    ' total. For example, 3 rows shown out of 12 gives the header its second
                    ' number.
                    nbRows = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.CUSTOMER_INVOICING_ADDRESS, New Integer() {Customer.IDTiers}, False, False)
                Case "L"c
                    nbRows = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.CUSTOMER_DELIVERY_ADDRESS, New Integer() {Customer.IDTiers}, False, False)
            End Select
        Catch ex As Exception
            'Affichage du message d'erreur
            Dim fr As New FRM_Erreur(ressource.GetString("Error_GettingAddressCount"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Customer"), FRM_Erreur.MessageErreurIcone.Error)
            ' ShowDialog blocks until the user closes the error form, and Dispose then releases
            ' it; execution continues with the list load below.
            fr.ShowDialog()
            fr.Dispose()
        End Try

        'Affichage de la liste des coordonnées, soit facturation (F) soit livraison (L)
        Try
            Select Case TypeCoord
                Case "F"c
                    ' The result replaces Customer.CoordFact. If the call throws, no assignment
                    ' happens, so the previous array stays and is redisplayed below. DisplayAll
                    ' and the user id are forwarded unchanged.
                    Customer.CoordFact = webCustomer.getInfosCoord(Customer.IDTiers, TypeCoord, "CUSTOMER_INVOICING_ADDRESS", lstFilter, User.IDUser, DisplayAll)
                Case "L"c
                    Customer.CoordLiv = webCustomer.getInfosCoord(Customer.IDTiers, TypeCoord, "CUSTOMER_DELIVERY_ADDRESS", lstFilter, User.IDUser, DisplayAll)
            End Select
        Catch ex As Exception
            'Affichage du message d'erreur
            Dim fr As New FRM_Erreur(ressource.GetString("Error_GettingAddressList"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Customer"), FRM_Erreur.MessageErreurIcone.Error)
            fr.ShowDialog()
            fr.Dispose()
        End Try

        'Affichage de la liste des coordonnées
        Select Case TypeCoord
            Case "F"c
                If Customer.CoordFact IsNot Nothing Then
                    ' One state per address is allocated and every entry is reset to Inchange, so
                    ' edits are tracked from a clean state after each reload. The index column
                    ' stores i, so a sheet row carries the position of its entry in
                    ' Customer.CoordFact.
                    ReDim EtatsCoordFact(Customer.CoordFact.GetUpperBound(0))
                    ' GetUpperBound(0) + 1 is the element count: four addresses give an upper
                    ' bound of 3 and four sheet rows.
                    FPS_INVOICING_ADDRESS_Sheet1.RowCount = Customer.CoordFact.GetUpperBound(0) + 1
                    For i As Integer = 0 To Customer.CoordFact.GetUpperBound(0)
                        EtatsCoordFact(i) = Etat.Inchange
                        FPS_INVOICING_ADDRESS_Sheet1.Cells(i, Constantes.FPS_COL_CUSTOMER_INVOICING_INDEX).Value = i
                        FPS_INVOICING_ADDRESS_Sheet1.Cells(i, Constantes.FPS_COL_CUSTOMER_INVOICING_NAME).Value = Customer.CoordFact(i).NomSite
                        FPS_INVOICING_ADDRESS_Sheet1.Cells(i, Constantes.FPS_COL_CUSTOMER_INVOICING_PHONE).Value = Customer.CoordFact(i).Tel
                        FPS_INVOICING_ADDRESS_Sheet1.Cells(i, Constantes.FPS_COL_CUSTOMER_INVOICING_FAX).Value = Customer.CoordFact(i).Fax
                        FPS_INVOICING_ADDRESS_Sheet1.Cells(i, Constantes.FPS_COL_CUSTOMER_INVOICING_MAIL).Value = Customer.CoordFact(i).Mail
                        FPS_INVOICING_ADDRESS_Sheet1.Cells(i, Constantes.FPS_COL_CUSTOMER_INVOICING_CITY).Value = Customer.CoordFact(i).Ville
                        FPS_INVOICING_ADDRESS_Sheet1.Cells(i, Constantes.FPS_COL_CUSTOMER_INVOICING_DEFAULT).Value = Customer.CoordFact(i).Defaut
                        FPS_INVOICING_ADDRESS_Sheet1.Cells(i, Constantes.FPS_COL_CUSTOMER_INVOICING_CURRENCY).Value = Customer.CoordFact(i).IDDevise
                        FPS_INVOICING_ADDRESS_Sheet1.Cells(i, Constantes.FPS_COL_CUSTOMER_INVOICING_VAT).Value = Customer.CoordFact(i).IDTVA
                    Next
                Else
                    ' When the service returns Nothing the sheet is emptied, but EtatsCoordFact is
                    ' left as it was.
                    FPS_INVOICING_ADDRESS_Sheet1.RowCount = 0
                End If
                ' %1 becomes the rows now shown and %2 the unfiltered total. With 4 rows displayed
                ' and nbRows = 12, those two numbers go into the header after the filter label.
                FPS_INVOICING_ADDRESS_FILTRE_Sheet1.ColumnHeader.Columns(0).Label = ressource.GetString("Header_Filters") & " " & ressource.GetString("Various_Counter").Replace("%1", FPS_INVOICING_ADDRESS_Sheet1.RowCount).Replace("%2", nbRows)
                'Delivery address
            Case "L"c
                If Customer.CoordLiv IsNot Nothing Then
                    ' This is the same fill as the invoicing branch, working on the delivery
                    ' array, EtatsCoordLiv and the delivery sheet; the index column again holds
                    ' each entry's position in Customer.CoordLiv.
                    ReDim EtatsCoordLiv(Customer.CoordLiv.GetUpperBound(0))
                    FPS_DELIVERY_ADDRESS_Sheet1.RowCount = Customer.CoordLiv.GetUpperBound(0) + 1
                    For i As Integer = 0 To Customer.CoordLiv.GetUpperBound(0)
                        EtatsCoordLiv(i) = Etat.Inchange
                        FPS_DELIVERY_ADDRESS_Sheet1.Cells(i, Constantes.FPS_COL_CUSTOMER_DELIVERY_INDEX).Value = i
                        FPS_DELIVERY_ADDRESS_Sheet1.Cells(i, Constantes.FPS_COL_CUSTOMER_DELIVERY_NAME).Value = Customer.CoordLiv(i).NomSite
                        FPS_DELIVERY_ADDRESS_Sheet1.Cells(i, Constantes.FPS_COL_CUSTOMER_DELIVERY_PHONE).Value = Customer.CoordLiv(i).Tel
                        FPS_DELIVERY_ADDRESS_Sheet1.Cells(i, Constantes.FPS_COL_CUSTOMER_DELIVERY_FAX).Value = Customer.CoordLiv(i).Fax
                        FPS_DELIVERY_ADDRESS_Sheet1.Cells(i, Constantes.FPS_COL_CUSTOMER_DELIVERY_MAIL).Value = Customer.CoordLiv(i).Mail
                        FPS_DELIVERY_ADDRESS_Sheet1.Cells(i, Constantes.FPS_COL_CUSTOMER_DELIVERY_CITY).Value = Customer.CoordLiv(i).Ville
                        FPS_DELIVERY_ADDRESS_Sheet1.Cells(i, Constantes.FPS_COL_CUSTOMER_DELIVERY_DEFAULT).Value = Customer.CoordLiv(i).Defaut
                        FPS_DELIVERY_ADDRESS_Sheet1.Cells(i, Constantes.FPS_COL_CUSTOMER_DELIVERY_CURRENCY).Value = Customer.CoordLiv(i).IDDevise
                        FPS_DELIVERY_ADDRESS_Sheet1.Cells(i, Constantes.FPS_COL_CUSTOMER_DELIVERY_VAT).Value = Customer.CoordLiv(i).IDTVA
                    Next
                Else
                    ' A Nothing result empties the delivery sheet and leaves EtatsCoordLiv
                    ' unchanged.
                    FPS_DELIVERY_ADDRESS_Sheet1.RowCount = 0
                End If
                ' The delivery header gets the same counter text, built from the delivery sheet's
                ' row count and nbRows.
                FPS_DELIVERY_ADDRESS_FILTRE_Sheet1.ColumnHeader.Columns(0).Label = ressource.GetString("Header_Filters") & " " & ressource.GetString("Various_Counter").Replace("%1", FPS_DELIVERY_ADDRESS_Sheet1.RowCount).Replace("%2", nbRows)
        End Select

        ' FinAttente(False) closes the wait state opened by DebutAttente.
        FinAttente(False)

    End Sub
#End Region

#Region " AfficheInfosContact "
    ''' <summary>Cette fonction affiches les contacts du tiers en cours</summary>
    Private Sub AfficheInfosContact(Optional ByVal DisplayAll As Boolean = False)

        ' The structure matches AfficheInfosCoord: wait state, filter values, unfiltered counter,
        ' filtered fetch, sheet fill and header counter.
        DebutAttente()

        Dim lstFilter() As String = getTableauFiltre(FPS_CONTACT_FILTRE_Sheet1, False)
        Dim nbRows As Integer

        'Affichage du nombre de contacts correspondant aux droits de l'utilisateur
        Try
            ' If this call throws, nbRows stays 0 and the header total shows 0.
            nbRows = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.CUSTOMER_CONTACT, New Integer() {Customer.IDTiers}, False, False)
        Catch ex As Exception
            'Affichage du message d'erreur
            Dim fr As New FRM_Erreur(ressource.GetString("Error_GettingContactCount"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Customer"), FRM_Erreur.MessageErreurIcone.Error)
            fr.ShowDialog()
            fr.Dispose()
        End Try

        Try
            ' On failure Customer.Contact keeps its previous array, and that array is what the
            ' loop below displays.
            Customer.Contact = webCustomer.getInfosContact(Customer.IDTiers, "CUSTOMER_CONTACT", lstFilter, User.IDUser, DisplayAll)
        Catch ex As Exception
            'Affichage du message d'erreur
            Dim fr As New FRM_Erreur(ressource.GetString("Error_GettingContactsList"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Customer"), FRM_Erreur.MessageErreurIcone.Error)
            fr.ShowDialog()
            fr.Dispose()
        End Try

        'Recalcul le nombre de contacts dans le compteur
        If Customer.Contact IsNot Nothing Then
            ' The row count is set before filling, so Cells(i, …) addresses existing rows; contact
            ' count and sheet rows match one to one.
            FPS_CONTACT_Sheet1.RowCount = Customer.Contact.GetUpperBound(0) + 1

            'Affichage de la liste des contacts
            ReDim EtatsContacts(Customer.Contact.GetUpperBound(0))
            ' Each contact gets an Inchange state and its array position in the index column, as
            ' in the address lists.
            For i As Integer = 0 To Customer.Contact.GetUpperBound(0)
                EtatsContacts(i) = Etat.Inchange
                FPS_CONTACT_Sheet1.Cells(i, Constantes.FPS_COL_CUSTOMER_CONTACT_INDEX).Value = i
                FPS_CONTACT_Sheet1.Cells(i, Constantes.FPS_COL_CUSTOMER_CONTACT_LASTNAME).Value = Customer.Contact(i).Nom
                FPS_CONTACT_Sheet1.Cells(i, Constantes.FPS_COL_CUSTOMER_CONTACT_FIRSTNAME).Value = Customer.Contact(i).Prenom
                FPS_CONTACT_Sheet1.Cells(i, Constantes.FPS_COL_CUSTOMER_CONTACT_PHONE).Value = Customer.Contact(i).Tel
                FPS_CONTACT_Sheet1.Cells(i, Constantes.FPS_COL_CUSTOMER_CONTACT_MOBILE).Value = Customer.Contact(i).Portable
                FPS_CONTACT_Sheet1.Cells(i, Constantes.FPS_COL_CUSTOMER_CONTACT_FAX).Value = Customer.Contact(i).Fax
                FPS_CONTACT_Sheet1.Cells(i, Constantes.FPS_COL_CUSTOMER_CONTACT_MAIL).Value = Customer.Contact(i).Mail
                FPS_CONTACT_Sheet1.Cells(i, Constantes.FPS_COL_CUSTOMER_CONTACT_DEFAULT).Value = Customer.Contact(i).Defaut
                FPS_CONTACT_Sheet1.Cells(i, Constantes.FPS_COL_CUSTOMER_CONTACT_FUNCTION).Value = Customer.Contact(i).Fonction
                FPS_CONTACT_Sheet1.Cells(i, Constantes.FPS_COL_CUSTOMER_CONTACT_DEPARTMENT).Value = Customer.Contact(i).Departement
                'On n'affiche pas le site principal sur le fpSpread "Contacts"
                If Customer.Contact(i).IDSite <> 0 Then
                    If Customer.Contact(i).NomSite = "" Then
                        FPS_CONTACT_Sheet1.Cells(i, Constantes.FPS_COL_CUSTOMER_CONTACT_SITE).Value = ressource.GetString("Various_MainSite")
                    Else
                        FPS_CONTACT_Sheet1.Cells(i, Constantes.FPS_COL_CUSTOMER_CONTACT_SITE).Value = Customer.Contact(i).NomSite
                    End If
                Else
                    FPS_CONTACT_Sheet1.Cells(i, Constantes.FPS_COL_CUSTOMER_CONTACT_SITE).Value = Nothing
                End If
            Next
        Else
            FPS_CONTACT_Sheet1.RowCount = 0
        End If

        ' This writes the same "shown / total" header as the address lists, using the contact
        ' sheet's row count.
        FPS_CONTACT_FILTRE_Sheet1.ColumnHeader.Columns(0).Label = ressource.GetString("Header_Filters") & " " & ressource.GetString("Various_Counter").Replace("%1", FPS_CONTACT_Sheet1.RowCount).Replace("%2", nbRows)

        FinAttente(False)

    End Sub
#End Region

#Region " AfficheInfosTrans "
    ''' <summary>Cette fonction affiches les transitaires du tiers en cours</summary>
    Private Sub AfficheInfosTrans(Optional ByVal DisplayAll As Boolean = False)

        ' This method follows the same load pattern as the contacts, but for forwarding agents.
        DebutAttente()

        Dim lstFilter() As String = getTableauFiltre(FPS_FORWARDAGENT_FILTRE_Sheet1, False)
        Dim nbRows As Integer

        Try
            ' The count covers forwarding agents linked to this customer, without filters.
            nbRows = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.CUSTOMER_FORWARDAGENT, New Integer() {Customer.IDTiers}, False, False)
        Catch ex As Exception
            'Affichage du message d'erreur
            Dim fr As New FRM_Erreur(ressource.GetString("Error_GettingForwardAgentCount"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Customer"), FRM_Erreur.MessageErreurIcone.Error)
            fr.ShowDialog()
            fr.Dispose()
        End Try

        Try
            ' A failed fetch keeps the previous Customer.Transitaires, which is then redisplayed.
            Customer.Transitaires = webCustomer.getInfosTrans(Customer.IDTiers, "CUSTOMER_FORWARDAGENT", lstFilter, User.IDUser, DisplayAll)
        Catch ex As Exception
            'Affichage du message d'erreur
            Dim fr As New FRM_Erreur(ressource.GetString("Error_GettingForwardAgentsList"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Customer"), FRM_Erreur.MessageErreurIcone.Error)
            fr.ShowDialog()
            fr.Dispose()
        End Try

        If Customer.Transitaires IsNot Nothing Then
            FPS_FORWARDAGENT_Sheet1.RowCount = Customer.Transitaires.GetUpperBound(0) + 1

            'Affichage de la liste des transitaires
            ReDim EtatsTransitaires(Customer.Transitaires.GetUpperBound(0))
            ' Each agent row stores its array index, its own third-party id, its contact fields
            ' and its default flag.
            For i As Integer = 0 To Customer.Transitaires.GetUpperBound(0)
                EtatsTransitaires(i) = Etat.Inchange
                FPS_FORWARDAGENT_Sheet1.Cells(i, Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_INDEX).Value = i
                FPS_FORWARDAGENT_Sheet1.Cells(i, Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_IDFORWARDAGENT).Value = Customer.Transitaires(i).IDTiers
                FPS_FORWARDAGENT_Sheet1.Cells(i, Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_NAME).Value = Customer.Transitaires(i).Nom
                FPS_FORWARDAGENT_Sheet1.Cells(i, Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_PHONE).Value = Customer.Transitaires(i).Tel
                FPS_FORWARDAGENT_Sheet1.Cells(i, Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_FAX).Value = Customer.Transitaires(i).Fax
                FPS_FORWARDAGENT_Sheet1.Cells(i, Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_MAIL).Value = Customer.Transitaires(i).Mail
                FPS_FORWARDAGENT_Sheet1.Cells(i, Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_CITY).Value = Customer.Transitaires(i).Ville
                FPS_FORWARDAGENT_Sheet1.Cells(i, Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_DEFAULT).Value = Customer.Transitaires(i).Defaut
                ' AfficheComptes is called once per row after that row's cells are filled. It
                ' receives i, which is both the sheet row and the index into
                ' Customer.Transitaires.
                AfficheComptes(i)
            Next
        Else
            FPS_FORWARDAGENT_Sheet1.RowCount = 0
        End If

        FPS_FORWARDAGENT_FILTRE_Sheet1.ColumnHeader.Columns(0).Label = ressource.GetString("Header_Filters") & " " & ressource.GetString("Various_Counter").Replace("%1", FPS_FORWARDAGENT_Sheet1.RowCount).Replace("%2", nbRows)

        ' FinAttente(False) ends the wait state for the forwarding-agent load.
        FinAttente(False)

    End Sub
#End Region

#Region " AfficheInfosCategory "

    ''' <summary>Cette fonction affiches les catégorie du tiers en cours</summary>
    Private Sub AfficheInfosCategory()

        ' Unlike the other tabs, there is no filter and no counter here; the full category list is
        ' fetched on every call.
        DebutAttente()
        'Chargement de la liste des catégories
        Try
            ' Binding the table replaces the sheet's rows, so RowCount in the loop below comes
            ' from this table.
            FPS_CATEGORY_Sheet1.DataSource = CType(webGeneralData.getListe(TalvoVia.RSGeneralData.TypeParametre.CAT_SOL_CUSTOMER_CATEGORY), DataSet).Tables(0)
        Catch ex As Exception
            'Affichage du message d'erreur
            Dim fr As New FRM_Erreur(ressource.GetString("Error_GettingCustomerCategoriesList"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_CustomerCategoriesList"), FRM_Erreur.MessageErreurIcone.Error)
            fr.ShowDialog()
            fr.Dispose()
        End Try

        'Coche les catégories du tiers
        If Customer.Categories IsNot Nothing Then
            ' Each sheet row is matched against every category of the customer, a nested scan over
            ' rows × categories. Rows with no match are not touched, so their check value stays
            ' whatever the binding gave. If getListe failed, the loop runs over the rows of the
            ' previous binding.
            For i As Integer = 0 To FPS_CATEGORY_Sheet1.RowCount - 1
                For j As Integer = 0 To Customer.Categories.GetUpperBound(0)
                    ' The array element is compared with the cell's Object value, so Visual Basic
                    ' resolves the comparison at run time. The inner loop stops at the first
                    ' match, since one match is enough to tick the row.
                    If Customer.Categories(j) = FPS_CATEGORY_Sheet1.Cells(i, FPS_COL_CUSTOMER_CATEGORY_IDCATEGORY).Value Then
                        FPS_CATEGORY_Sheet1.Cells(i, FPS_COL_CUSTOMER_CATEGORY_CHECK).Value = True
                        Exit For
                    End If
                Next
            Next
        End If

        FinAttente(False)

    End Sub
#End Region

#Region " UpdateCBDefaultValue "
    ''' <summary>Cette procédure met à jour les combobox avec leurs valeurs par défaut</summary>
    ''' <param name="Combo">ComboBox à mettre à jour</param>
    ''' <param name="DefaultValue">Valeur par défaut</param>
    Private Sub UpdateCBDefaultValue(ByVal Combo As ComboBox, ByVal DefaultValue As Integer)
        ' A default of 0 means none, and the current selection is kept. Each item is selected in
        ' turn until SelectedValue matches, so every step raises the combo's selection events. If
        ' nothing matches, the blank first item, which counts as no choice, is selected.
        If DefaultValue <> 0 Then
            For Each elm As Object In Combo.Items
                Combo.SelectedItem = elm
                ' SelectedValue is read after each SelectedItem assignment. Exit For leaves the
                ' matching item selected, so the check after the loop then passes.
                If Combo.SelectedValue = DefaultValue Then Exit For
            Next
            If Combo.SelectedValue <> DefaultValue Then Combo.SelectedIndex = 0
        End If
    End Sub
#End Region

#Region " AfficheGeneralInfos "
    ''' <summary>Cette procédure affiche les informations principales concernant le tiers: Infos générales, adresse principale et facturation.</summary>
    Private Sub AfficheGeneralInfos()
        'Chargement des informations générales
        Try
            ' The id already held in Customer is sent, so Customer.IDTiers must be set before this
            ' call. Only SoapException is caught; if it occurs, Customer keeps its previous object
            ' and the controls below are filled from it. Any other exception propagates to the
            ' caller.
            Customer = webCustomer.getGeneralInfos(Customer.IDTiers)
        Catch ex As System.Web.Services.Protocols.SoapException
            'Affichage du message d'erreur
            Dim fr As New FRM_Erreur(ressource.GetString("Error_GettingCustomerInfo"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Customer"), FRM_Erreur.MessageErreurIcone.Error)
            fr.ShowDialog()
            fr.Dispose()
        End Try

        'Renseigne les informations concernant le tiers
        Text = New System.Resources.ResourceManager(GetType(FRM_CUSTOMER)).GetString("$this.Text") & " -- " & Customer.Code & " - " & Customer.Nom
        TBX_CODE.Text = Customer.Code
        TBX_NAME.Text = Customer.Nom
        TBX_SALESPERSON.Text = Customer.Commercial
        ' The discount is assigned straight to Text, so it is converted to a string implicitly
        ' with the current culture.
        TBX_DISCOUNT.Text = Customer.Remise
        TBX_VATNB.Text = Customer.NrTVA
        CHB_FREIGHTINCLUDED.Checked = Customer.FraisPort
        CHB_INSURANCE.Checked = Customer.AssuranceTransport
        CHB_TERMS.Checked = Customer.TermesEtConditions
        TBX_MAIN_WEBSITE.Text = Customer.SiteWeb
        TBX_NOTE.Text = Customer.Commentaire
        chk_excludeFromStat.Checked = Customer.ExcludeFromStat
        ' Each lookup goes through UpdateCBDefaultValue, so an id of 0 keeps the combo's current
        ' selection rather than clearing it.
        UpdateCBDefaultValue(CBX_CURRENCY, Customer.IDDevise)
        UpdateCBDefaultValue(CBX_MODE_PAYMENT, Customer.IDModePaiement)
        UpdateCBDefaultValue(CBX_DELAY_PAYMENT, Customer.IDDelaisPaiement)
        UpdateCBDefaultValue(CBX_RELIABILITY, Customer.IDCredibilite)
        UpdateCBDefaultValue(CBX_VAT, Customer.IDTVA)
        ' The option value is 1-based while the combo index is 0-based: option 1 selects index 0.
        ' A value of 0 gives -1, which clears the ComboBox selection, and a value past the last
        ' item makes SelectedIndex throw.
        CBX_OPTIONEXCHANGERATEDATE.SelectedIndex = Customer.m_ExchangeRateDateOption - 1

        'Affichage des coordonnées principales
        If Customer.CoordPrinc IsNot Nothing Then
            ' If CoordPrinc is Nothing, this block is skipped and the main address boxes keep the
            ' text they already held.
            TBX_MAIN_ADDRESS_1.Text = Customer.CoordPrinc.Adresse1
            TBX_MAIN_ADDRESS_2.Text = Customer.CoordPrinc.Adresse2
            TBX_MAIN_ADDRESS_3.Text = Customer.CoordPrinc.Adresse3
            TBX_MAIN_ZC.Text = Customer.CoordPrinc.ZC
            TBX_MAIN_CITY.Text = Customer.CoordPrinc.Ville
            TBX_MAIN_STATE.Text = Customer.CoordPrinc.Etat
            TBX_MAIN_PHONE.Text = Customer.CoordPrinc.Tel
            TBX_MAIN_FAX.Text = Customer.CoordPrinc.Fax
            TBX_MAIN_MAIL.Text = Customer.CoordPrinc.Mail
            'Affiche le pays de la coordonnées
            If Customer.CoordPrinc.IDPays <> 0 Then
                ' The same selection walk as UpdateCBDefaultValue: if no country id matches, the
                ' blank first item is selected.
                For Each elm As Object In CBX_MAIN_COUNTRY.Items
                    CBX_MAIN_COUNTRY.SelectedItem = elm
                    If CBX_MAIN_COUNTRY.SelectedValue = Customer.CoordPrinc.IDPays Then Exit For
                Next
                If CBX_MAIN_COUNTRY.SelectedValue <> Customer.CoordPrinc.IDPays Then CBX_MAIN_COUNTRY.SelectedIndex = 0
            End If
        End If

        'Affichage des quotations
        AfficheInfosQuotations(False)
        'Défini que la fenêtre a déjà affiché les quotations
        TABQUOTATIONSDejaActive = True

        'Empèche le déclenchement de la sélection Changed de chacun des éléments
        Dim tmp As Boolean = ChargementEnCours
        ChargementEnCours = True
        'mise à jour du safetyCaf
        UpdateSafetyCaf()
        ' -1D marks "no safety value"; in that case the text box and check box are left as they
        ' were. Otherwise the value is shown with one decimal, for example 12.345 as "12.3", and
        ' the box is enabled.
        If Customer.m_safetyCaf <> -1D Then
            'affichage du safetyCaf
            TBX_SafetyCaf.Text = Customer.m_safetyCaf.ToString("##0.0")
            TBX_SafetyCaf.Enabled = True
            CHB_SafetyCaf.Checked = True
        End If
        'initialisation du terme et du jour d'incoterm
        initIncotermAndDay()
        ' The lock check box is set while ChargementEnCours is still raised, like the safety value
        ' and incoterm settings before it.
        chk_lock.Checked = Customer.isLocked

        'Remet à jour la variable de changement
        ChargementEnCours = tmp

    End Sub
#End Region

#End Region


End Class
