Imports System.Data
Imports TalvoVia
Imports TalvoVia.Third

''' <summary>
''' Loading of the site tabs (addresses, contacts, stores, import licences), the class update
''' before saving, and the returns of the windows opened from the site, in the way of
''' FRM_CUSTOMER and FRM_VENDOR.
''' </summary>
Partial Public Class FRM_Site

#Region "Affichage des onglets"

    ''' <summary>
    ''' Every loader in this file reports service failures through this dialog. It shows the
    ''' localized text for the key together with the exception's message and stack trace, waits
    ''' modally, and disposes the dialog once it closes. The caller then carries on with whatever
    ''' data it already holds.
    ''' </summary>
    Private Sub AfficheErreur(ByVal cleMessage As String, ByVal ex As Exception)
        Dim fr As New FRM_Erreur(ressource.GetString(cleMessage), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Site"), FRM_Erreur.MessageErreurIcone.Error)
        fr.ShowDialog()
        fr.Dispose()
    End Sub

    ' Header of a filter sheet: number of rows shown against the total count.
    Private Shared Sub AfficheCompteur(ByVal filtre As FarPoint.Win.Spread.SheetView, ByVal nbLignes As Integer, ByVal total As Integer)
        ' The %1 and %2 placeholders of Various_Counter receive the shown row count and the total.
        ' For example, 12 visible rows out of 40 fill the first filter column header with 12 and
        ' 40.
        filtre.ColumnHeader.Columns(0).Label = ressource.GetString("Header_Filters") & " " & ressource.GetString("Various_Counter").Replace("%1", nbLignes).Replace("%2", total)
    End Sub

    ''' <summary>
    ''' The total is asked of the counter service for the given grid, scoped to this site's IDTiers,
    ''' and does not depend on the filter row. On failure the error is shown and 0 is returned, so
    ''' the header then reads n of 0.
    ''' </summary>
    Private Function CompteTotal(ByVal spread As RSCounter.Spread) As Integer
        Try
            Return webCounter.getTotalCounter(spread, New Integer() {CSite.IDTiers}, False, False)
        Catch ex As Exception
            AfficheErreur("Error_GettingCount", ex)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Reloads the invoicing ("F") or delivery ("L") addresses with the current filter row;
    ''' every address starts as Inchange.
    ''' </summary>
    Private Sub AfficheInfosCoord(ByVal TypeCoord As Char, Optional ByVal DisplayAll As Boolean = False)
        ' Each path through this method reaches FinAttente at the end, because the only service
        ' call that can throw is caught.
        DebutAttente()
        Dim facturation As Boolean = (TypeCoord = "F"c)
        Dim sheet As FarPoint.Win.Spread.SheetView = If(facturation, FPS_INVOICING_ADDRESS_Sheet1, FPS_DELIVERY_ADDRESS_Sheet1)
        Dim filtre As FarPoint.Win.Spread.SheetView = If(facturation, FPS_INVOICING_ADDRESS_FILTRE_Sheet1, FPS_DELIVERY_ADDRESS_FILTRE_Sheet1)
        ' The filter sheet's current row becomes the string array sent with the request.
        Dim lstFilter() As String = getTableauFiltre(filtre, False)
        ' The total is taken before the filtered list is fetched, so the header compares the
        ' filtered rows with the site's full count.
        Dim total As Integer = CompteTotal(If(facturation, RSCounter.Spread.SITE_INVOICING_ADDRESS, RSCounter.Spread.SITE_DELIVERY_ADDRESS))

        Try
            If facturation Then
                ' The call replaces the whole list. If it throws, the assignment does not happen,
                ' and the list CSite already held is the one drawn below.
                CSite.CoordFact = webSite.getInfosCoord(CSite.IDTiers, TypeCoord, "SITE_INVOICING_ADDRESS", lstFilter, User.IDUser, DisplayAll)
            Else
                CSite.CoordLiv = webSite.getInfosCoord(CSite.IDTiers, TypeCoord, "SITE_DELIVERY_ADDRESS", lstFilter, User.IDUser, DisplayAll)
            End If
        Catch ex As Exception
            AfficheErreur("Error_GettingAddressList", ex)
        End Try

        ' The list is read back from CSite after the call, so the invoicing and delivery branches
        ' share the drawing code.
        Dim coords As CCoordonnees() = If(facturation, CSite.CoordFact, CSite.CoordLiv)
        Dim etats As Etat() = Nothing
        If coords IsNot Nothing Then
            ' The state array is given the list's exact length, so etats(i) always describes
            ' coords(i). RetireElementsInchanges and ReinitEtats rely on that pairing.
            ReDim etats(coords.GetUpperBound(0))
            sheet.RowCount = coords.Length
            ' The column constants of both grids have the same values (see Constantes).
            For i As Integer = 0 To coords.GetUpperBound(0)
                etats(i) = Etat.Inchange
                ' The hidden index column keeps the entry's position in CSite. Handlers such as
                ' CTXMNU_DELIVERY_VIEW_Click read this cell to reach the right address and state
                ' instead of trusting the grid row number.
                sheet.Cells(i, If(facturation, FPS_COL_SITE_INVOICING_INDEX, FPS_COL_SITE_DELIVERY_INDEX)).Value = i
                sheet.Cells(i, If(facturation, FPS_COL_SITE_INVOICING_NAME, FPS_COL_SITE_DELIVERY_NAME)).Value = coords(i).NomSite
                sheet.Cells(i, If(facturation, FPS_COL_SITE_INVOICING_PHONE, FPS_COL_SITE_DELIVERY_PHONE)).Value = coords(i).Tel
                sheet.Cells(i, If(facturation, FPS_COL_SITE_INVOICING_FAX, FPS_COL_SITE_DELIVERY_FAX)).Value = coords(i).Fax
                sheet.Cells(i, If(facturation, FPS_COL_SITE_INVOICING_MAIL, FPS_COL_SITE_DELIVERY_MAIL)).Value = coords(i).Mail
                sheet.Cells(i, If(facturation, FPS_COL_SITE_INVOICING_CITY, FPS_COL_SITE_DELIVERY_CITY)).Value = coords(i).Ville
                sheet.Cells(i, If(facturation, FPS_COL_SITE_INVOICING_DEFAULT, FPS_COL_SITE_DELIVERY_DEFAULT)).Value = coords(i).Defaut
                sheet.Cells(i, If(facturation, FPS_COL_SITE_INVOICING_CURRENCY, FPS_COL_SITE_DELIVERY_CURRENCY)).Value = coords(i).IDDevise
                sheet.Cells(i, If(facturation, FPS_COL_SITE_INVOICING_VAT, FPS_COL_SITE_DELIVERY_VAT)).Value = coords(i).IDTVA
            Next
        Else
            ' When the service returns Nothing, the grid is emptied, and the state array below
            ' stays Nothing.
            sheet.RowCount = 0
        End If
        ' A Nothing state array matches a Nothing list. RetireElementsInchanges only walks a state
        ' array when its CSite collection exists.
        If facturation Then EtatsCoordFact = etats Else EtatsCoordLiv = etats

        ' The counter shows the rows actually placed in the grid, which is 0 when the list is
        ' empty.
        AfficheCompteur(filtre, sheet.RowCount, total)
        FinAttente(False)
    End Sub

    ''' <summary>
    ''' Reloads the contacts with the current filter row; every contact starts as Inchange.
    ''' </summary>
    Private Sub AfficheInfosContact(Optional ByVal DisplayAll As Boolean = False)
        DebutAttente()
        Dim lstFilter() As String = getTableauFiltre(FPS_CONTACT_FILTRE_Sheet1, False)
        Dim total As Integer = CompteTotal(RSCounter.Spread.SITE_CONTACT)
        Try
            ' As with addresses, a failed call leaves the previous CSite.Contact in place, and
            ' that list is what gets drawn.
            CSite.Contact = webSite.getInfosContact(CSite.IDTiers, "SITE_CONTACT", lstFilter, User.IDUser, DisplayAll)
        Catch ex As Exception
            AfficheErreur("Error_GettingContactsList", ex)
        End Try

        If CSite.Contact IsNot Nothing Then
            ' EtatsContacts is rebuilt to the new length, so any state recorded before the reload
            ' is discarded.
            ReDim EtatsContacts(CSite.Contact.GetUpperBound(0))
            FPS_CONTACT_Sheet1.RowCount = CSite.Contact.Length
            For i As Integer = 0 To CSite.Contact.GetUpperBound(0)
                EtatsContacts(i) = Etat.Inchange
                Dim c As CContact = CSite.Contact(i)
                FPS_CONTACT_Sheet1.Cells(i, FPS_COL_SITE_CONTACT_INDEX).Value = i
                FPS_CONTACT_Sheet1.Cells(i, FPS_COL_SITE_CONTACT_LASTNAME).Value = c.Nom
                FPS_CONTACT_Sheet1.Cells(i, FPS_COL_SITE_CONTACT_FIRSTNAME).Value = c.Prenom
                FPS_CONTACT_Sheet1.Cells(i, FPS_COL_SITE_CONTACT_PHONE).Value = c.Tel
                FPS_CONTACT_Sheet1.Cells(i, FPS_COL_SITE_CONTACT_MOBILE).Value = c.Portable
                FPS_CONTACT_Sheet1.Cells(i, FPS_COL_SITE_CONTACT_FAX).Value = c.Fax
                FPS_CONTACT_Sheet1.Cells(i, FPS_COL_SITE_CONTACT_MAIL).Value = c.Mail
                FPS_CONTACT_Sheet1.Cells(i, FPS_COL_SITE_CONTACT_DEFAULT).Value = c.Defaut
                FPS_CONTACT_Sheet1.Cells(i, FPS_COL_SITE_CONTACT_FUNCTION).Value = c.Fonction
                FPS_CONTACT_Sheet1.Cells(i, FPS_COL_SITE_CONTACT_DEPARTMENT).Value = c.Departement
                ' A site with an ID but no name is the main site.
                If c.IDSite <> 0 AndAlso String.IsNullOrEmpty(c.NomSite) Then
                    ' This label text is what CoordPrincipaleChange looks for when it unlinks
                    ' contacts after the main address has been emptied.
                    FPS_CONTACT_Sheet1.Cells(i, FPS_COL_SITE_CONTACT_SITE).Value = ressource.GetString("Various_MainSite")
                Else
                    FPS_CONTACT_Sheet1.Cells(i, FPS_COL_SITE_CONTACT_SITE).Value = c.NomSite
                End If
            Next
        Else
            ' No contact list means an empty grid. The counter then shows 0 against the total.
            FPS_CONTACT_Sheet1.RowCount = 0
        End If

        AfficheCompteur(FPS_CONTACT_FILTRE_Sheet1, FPS_CONTACT_Sheet1.RowCount, total)
        FinAttente(False)
    End Sub

    ''' <summary>
    ''' Reloads the stores of the site with the current filter row; every store starts as Inchange.
    ''' </summary>
    Private Sub AfficheInfosDepot(Optional ByVal DisplayAll As Boolean = False)
        DebutAttente()
        Dim lstFilter() As String = getTableauFiltre(FPS_STORES_FILTRE_Sheet1, False)
        Dim total As Integer = CompteTotal(RSCounter.Spread.SITE_STORE)
        Try
            ' Stores follow the same reload pattern: the filtered list replaces CSite.Depots, and
            ' each store gets an Inchange state.
            CSite.Depots = webSite.getInfosDepots(CSite.IDTiers, "SITE_STORE", lstFilter, User.IDUser, DisplayAll)
        Catch ex As Exception
            AfficheErreur("Error_GettingStoresList", ex)
        End Try

        If CSite.Depots IsNot Nothing Then
            ReDim EtatsDepots(CSite.Depots.GetUpperBound(0))
            FPS_STORES_Sheet1.RowCount = CSite.Depots.Length
            For i As Integer = 0 To CSite.Depots.GetUpperBound(0)
                EtatsDepots(i) = Etat.Inchange
                FPS_STORES_Sheet1.Cells(i, FPS_COL_SITE_STORE_INDEX).Value = i
                ' The store's own IDTiers fills the ID column, while the index column keeps its
                ' position in CSite.Depots.
                FPS_STORES_Sheet1.Cells(i, FPS_COL_SITE_STORE_IDSTORE).Value = CSite.Depots(i).IDTiers
                FPS_STORES_Sheet1.Cells(i, FPS_COL_SITE_STORE_NAME).Value = CSite.Depots(i).Nom
                FPS_STORES_Sheet1.Cells(i, FPS_COL_SITE_STORE_PHONE).Value = CSite.Depots(i).Tel
                FPS_STORES_Sheet1.Cells(i, FPS_COL_SITE_STORE_FAX).Value = CSite.Depots(i).Fax
                FPS_STORES_Sheet1.Cells(i, FPS_COL_SITE_STORE_MAIL).Value = CSite.Depots(i).Mail
                FPS_STORES_Sheet1.Cells(i, FPS_COL_SITE_STORE_CITY).Value = CSite.Depots(i).Ville
                FPS_STORES_Sheet1.Cells(i, FPS_COL_SITE_STORE_DEFAULT).Value = CSite.Depots(i).Defaut
            Next
        Else
            FPS_STORES_Sheet1.RowCount = 0
        End If

        AfficheCompteur(FPS_STORES_FILTRE_Sheet1, FPS_STORES_Sheet1.RowCount, total)
        FinAttente(False)
    End Sub

    ''' <summary>
    ''' Reloads the import licences of the site with the current filter row; every licence starts
    ''' as Inchange. A licence without expiry date shows an empty cell.
    ''' </summary>
    Private Sub AfficheInfosLicence(Optional ByVal DisplayAll As Boolean = False)
        DebutAttente()
        Dim lstFilter() As String = getTableauFiltre(FPS_IMPORTLICENCE_FILTRE_Sheet1, False)
        Dim total As Integer = CompteTotal(RSCounter.Spread.SITE_IMPORTLICENCE)
        Try
            ' Licences follow the same pattern as the other tabs. On failure the previous
            ' CSite.Licences is redrawn.
            CSite.Licences = webSite.getInfosLicences(CSite.IDTiers, "SITE_IMPORTLICENCE", lstFilter, User.IDUser, DisplayAll)
        Catch ex As Exception
            AfficheErreur("Error_GettingImportLicencesList", ex)
        End Try

        If CSite.Licences IsNot Nothing Then
            ReDim EtatsLicences(CSite.Licences.GetUpperBound(0))
            FPS_IMPORTLICENCE_Sheet1.RowCount = CSite.Licences.Length
            For i As Integer = 0 To CSite.Licences.GetUpperBound(0)
                EtatsLicences(i) = Etat.Inchange
                FPS_IMPORTLICENCE_Sheet1.Cells(i, FPS_COL_SITE_IMPORTLICENCE_INDEX).Value = i
                FPS_IMPORTLICENCE_Sheet1.Cells(i, FPS_COL_SITE_IMPORTLICENCE_IDIMPORTLICENCE).Value = CSite.Licences(i).IDLicence
                FPS_IMPORTLICENCE_Sheet1.Cells(i, FPS_COL_SITE_IMPORTLICENCE_LICENCE).Value = CSite.Licences(i).Licence
                FPS_IMPORTLICENCE_Sheet1.Cells(i, FPS_COL_SITE_IMPORTLICENCE_NUMBER).Value = CSite.Licences(i).Numero
                ' Date.MinValue is the value that counts as no expiry date here.
                If CSite.Licences(i).DateExpiration <> Date.MinValue Then
                    FPS_IMPORTLICENCE_Sheet1.Cells(i, FPS_COL_SITE_IMPORTLICENCE_EXPDATE).Value = CSite.Licences(i).DateExpiration
                Else
                    FPS_IMPORTLICENCE_Sheet1.Cells(i, FPS_COL_SITE_IMPORTLICENCE_EXPDATE).Value = Nothing
                End If
            Next
        Else
            FPS_IMPORTLICENCE_Sheet1.RowCount = 0
        End If

        AfficheCompteur(FPS_IMPORTLICENCE_FILTRE_Sheet1, FPS_IMPORTLICENCE_Sheet1.RowCount, total)
        FinAttente(False)
    End Sub

#End Region

#Region "Combos et informations générales"

    ''' <summary>
    ''' Fills the country, payment delay, currency and VAT combos as FRM_Store does; index 0 of
    ''' each is the empty choice.
    ''' </summary>
    Private Sub InitCombos()
        ' All four combos share one Try. If one list fails, the combos after it stay unfilled; for
        ' example, a currency failure leaves VAT empty.
        Try
            RemplitCombo(CBX_MAIN_COUNTRY, "IDPAYS", webPays.getListeVisible)
            RemplitCombo(CBX_DELAY_PAYMENT, "IDDELAISPAIEMENT", webGeneralData.getListe(TalvoVia.RSGeneralData.TypeParametre.DELAIS_PAIEMENT))
            RemplitCombo(CBX_CURRENCY, "IDDEVISE", webGeneralData.getListe(TalvoVia.RSGeneralData.TypeParametre.DEVISES))
            RemplitCombo(CBX_VAT, "IDTVA", webGeneralData.getListe(TalvoVia.RSGeneralData.TypeParametre.TVA))
        Catch ex As Exception
            AfficheErreur("Error_GettingSitesList", ex)
        End Try
    End Sub

    ''' <summary>
    ''' FillStructureCombo builds the items from the given ID field and LIBELLE of the first table.
    ''' Setting SelectedIndex 0 raises SelectedIndexChanged, which TexteChange and
    ''' CoordPrincipaleChange ignore while ChargementEnCours is True during Load.
    ''' </summary>
    Private Shared Sub RemplitCombo(ByVal cbx As ComboBox, ByVal champID As String, ByVal ds As DataSet)
        cbx.DisplayMember = "Libelle"
        cbx.ValueMember = "ID"
        cbx.DataSource = FillStructureCombo(champID, "LIBELLE", ds.Tables(0))
        cbx.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Reads the site back (CSite.IDTiers set by the caller) and shows its general fields and main
    ''' address, as FRM_Store.AfficheInfosStore does.
    ''' </summary>
    Private Sub AfficheGeneralInfos()
        Try
            ' The service object replaces CSite entirely. On failure, Exit Sub leaves the form's
            ' fields empty and CSite unchanged.
            CSite = webSite.getGeneralInfos(CSite.IDTiers)
        Catch ex As Exception
            AfficheErreur("Error_GettingSitesList", ex)
            Exit Sub
        End Try
        ' The code and name are appended to the existing title. Load calls this once, so the
        ' suffix appears once.
        Me.Text = Me.Text & " -- " & CSite.Code & " - " & CSite.Nom
        TBX_CODE.Text = CSite.Code
        TBX_NAME.Text = CSite.Nom
        TBX_MAIN_WEBSITE.Text = CSite.SiteWeb
        TBX_NOTE.Text = CSite.Commentaire
        CHB_AUTODS.Checked = CSite.AutoDS
        ' The decimal amounts are converted to text for display. MiseAJourClasseSite converts them
        ' back.
        TBX_MOV.Text = CSite.MOV
        TBX_MLV.Text = CSite.MLV
        TBX_AOGFEE.Text = CSite.ChargeAOG
        chk_customer.Checked = CSite.isCustomer
        chk_vendor.Checked = CSite.isVendor
        chk_distributor.Checked = CSite.IsDistributor
        ' An ID of 0 means none is set, so the combo keeps the empty choice selected by
        ' RemplitCombo. This needs InitCombos to have run first, as Load does.
        If CSite.IDDevise <> 0 Then CBX_CURRENCY.SelectedValue = CSite.IDDevise
        If CSite.IDDelaisPaiement <> 0 Then CBX_DELAY_PAYMENT.SelectedValue = CSite.IDDelaisPaiement
        If CSite.IDTVA <> 0 Then CBX_VAT.SelectedValue = CSite.IDTVA
        ' A site may have no main address. In that case the main address fields keep their empty
        ' initial text.
        If CSite.CoordPrinc IsNot Nothing Then
            TBX_MAIN_ADDRESS_1.Text = CSite.CoordPrinc.Adresse1
            TBX_MAIN_ADDRESS_2.Text = CSite.CoordPrinc.Adresse2
            TBX_MAIN_ADDRESS_3.Text = CSite.CoordPrinc.Adresse3
            TBX_MAIN_ZC.Text = CSite.CoordPrinc.ZC
            TBX_MAIN_CITY.Text = CSite.CoordPrinc.Ville
            TBX_MAIN_STATE.Text = CSite.CoordPrinc.Etat
            TBX_MAIN_PHONE.Text = CSite.CoordPrinc.Tel
            TBX_MAIN_FAX.Text = CSite.CoordPrinc.Fax
            TBX_MAIN_MAIL.Text = CSite.CoordPrinc.Mail
            If CSite.CoordPrinc.IDPays <> 0 Then CBX_MAIN_COUNTRY.SelectedValue = CSite.CoordPrinc.IDPays
        End If
    End Sub

#End Region

#Region "Mise à jour de la Classe à partir du formulaire"

    ''' <summary>
    ''' Copies the general fields into CSite before saving (the main address is kept up to date
    ''' by CoordPrincipaleChange). Empty amounts are stored as 0; index 0 of a combo means none.
    ''' </summary>
    Private Sub MiseAJourClasseSite()
        ' EnregistreSite calls this before taking its CSiteSave copy, so the copy already holds
        ' the form's values.
        CSite.Code = TBX_CODE.Text
        CSite.Nom = TBX_NAME.Text
        CSite.SiteWeb = TBX_MAIN_WEBSITE.Text
        CSite.Commentaire = TBX_NOTE.Text
        CSite.AutoDS = CHB_AUTODS.Checked
        ' Text that is not numeric is stored as 0. For example, "" or "abc" gives 0D, while "150"
        ' gives 150D.
        CSite.MOV = If(IsNumeric(TBX_MOV.Text), CDec(TBX_MOV.Text), 0D)
        CSite.MLV = If(IsNumeric(TBX_MLV.Text), CDec(TBX_MLV.Text), 0D)
        CSite.ChargeAOG = If(IsNumeric(TBX_AOGFEE.Text), CDec(TBX_AOGFEE.Text), 0D)
        ' SelectedIndex -1 (no selection) and 0 (the empty choice) both store ID 0.
        If CBX_CURRENCY.SelectedIndex > 0 Then CSite.IDDevise = CBX_CURRENCY.SelectedValue Else CSite.IDDevise = 0
        If CBX_DELAY_PAYMENT.SelectedIndex > 0 Then CSite.IDDelaisPaiement = CBX_DELAY_PAYMENT.SelectedValue Else CSite.IDDelaisPaiement = 0
        If CBX_VAT.SelectedIndex > 0 Then CSite.IDTVA = CBX_VAT.SelectedValue Else CSite.IDTVA = 0
        CSite.isCustomer = chk_customer.Checked
        CSite.isVendor = chk_vendor.Checked
        CSite.IsDistributor = chk_distributor.Checked
    End Sub

#End Region

#Region "Retours des fenêtres filles"

    ''' <summary>
    ''' A confirmed address window adds its address (index -1) or updates the one it was opened
    ''' with; the address type ("F" invoicing, "L" delivery) chooses the list.
    ''' </summary>
    Private Sub FRM_ADDRESS_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ' DuplicateAddressToInvoicing, DuplicateAddressToDelivery and CTXMNU_DELIVERY_VIEW_Click
        ' attach this handler. Any result other than Yes leaves the lists untouched.
        Dim frm As FRM_Address = CType(sender, FRM_Address)
        If frm.DialogResult <> Windows.Forms.DialogResult.Yes Then Exit Sub
        Dim coord As CCoordonnees = CType(frm.Coordonnees, CCoordonnees)
        ' Type "F" goes to invoicing; any other type, including "L", goes to delivery. Index -1
        ' comes from the duplicate windows, which open in creation mode.
        If coord.Type = "F"c Then
            If frm.indexCoordonnee = -1 Then AjouterCoordFact(coord) Else ModifierCoordFact(frm.indexCoordonnee, coord)
        Else
            If frm.indexCoordonnee = -1 Then AjouterCoordLiv(coord) Else ModifierCoordLiv(frm.indexCoordonnee, coord)
        End If
    End Sub

    ''' <summary>
    ''' Opens the delivery address of the active row; outside consultation its changes come back
    ''' through FRM_ADDRESS_Closing.
    ''' </summary>
    Private Sub CTXMNU_DELIVERY_VIEW_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Nothing opens without an active row or before the delivery list has been loaded.
        If FPS_DELIVERY_ADDRESS_Sheet1.ActiveRowIndex < 0 OrElse CSite.CoordLiv Is Nothing Then Exit Sub
        ' The position comes from the hidden index column, which points into CSite.CoordLiv
        ' whatever the row order.
        Dim index As Integer = CInt(FPS_DELIVERY_ADDRESS_Sheet1.Cells(FPS_DELIVERY_ADDRESS_Sheet1.ActiveRowIndex, FPS_COL_SITE_DELIVERY_INDEX).Value)
        Dim frm As New FRM_Address(ModeOuverture, CSite.CoordLiv(index), index, TBX_CODE.Text & " - " & TBX_NAME.Text, False)
        frm.MdiParent = MdiParent
        frm.FenetreParent = Me
        ' In consultation no handler is attached, so closing the window changes nothing in this
        ' form.
        If ModeOuverture <> SPM_Core.Module1.ModeOuverture.Consultation Then
            AddHandler frm.Closing, AddressOf FRM_ADDRESS_Closing
        End If
        ' Only windows that open successfully are tracked. FRM_Site_Closing closes the tracked
        ' windows first, and any of them can veto the close.
        If frm.open() Then FenetresEnfants.Add(frm)
    End Sub

    ''' <summary>
    ''' A store window opened from here was confirmed: a new store (no index) is added, an
    ''' existing one is updated in its row.
    ''' </summary>
    Private Sub FRM_STORE_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim frm As FRM_Store = CType(sender, FRM_Store)
        If frm.DialogResult <> Windows.Forms.DialogResult.Yes Then Exit Sub
        ' The store is read back from the window. A Nothing store adds or updates nothing.
        Dim depot As CStore = CType(frm.GetDepot, CStore)
        If depot Is Nothing Then Exit Sub
        ' The store is added in creation mode, when no list exists, or when its index is outside
        ' the list. For example, IndexDepot 3 with three stores (upper bound 2) leads to an add.
        If frm.Mode = SPM_Core.Module1.ModeOuverture.Creation OrElse CSite.Depots Is Nothing OrElse frm.IndexDepot < 0 OrElse frm.IndexDepot > CSite.Depots.GetUpperBound(0) Then
            AjouterDepot(depot)
        Else
            ModifierDepot(frm.IndexDepot, depot)
        End If
    End Sub

    ''' <summary>
    ''' The stores chosen in the list are read and linked to the site.
    ''' </summary>
    Private Sub FRM_LISTE_STORE_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ' Each selected entry is either a single ID or an array whose element 0 is the ID.
        Dim selected As ArrayList = CType(sender, FRM_Liste).GetSelectedID
        If selected Is Nothing OrElse selected.Count = 0 Then Exit Sub
        ' DebutAttente is always paired with FinAttente after the loop, because each iteration
        ' catches its own errors.
        DebutAttente()
        For Each id As Object In selected
            Try
                Dim idStore As Integer = If(TypeOf id Is Array, CInt(DirectCast(id, Array).GetValue(0)), CInt(id))
                ' Each store is fetched separately. A failure shows the error and the loop moves
                ' on to the next ID, so the other stores are still linked.
                AjouterDepot(webStore.getGeneralInfos(idStore))
            Catch ex As Exception
                AfficheErreur("Error_GettingStoreInfo", ex)
            End Try
        Next
        FinAttente(False)
    End Sub

    ''' <summary>
    ''' The import licences chosen in the list are added to the site.
    ''' </summary>
    Private Sub FRM_LISTE_LICENCE_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim selected As ArrayList = CType(sender, FRM_Liste).GetSelectedID
        ' The whole selection is handed to AjouterLicence at once, and an empty or missing
        ' selection adds nothing.
        If selected IsNot Nothing AndAlso selected.Count > 0 Then AjouterLicence(selected)
    End Sub

#End Region

End Class
