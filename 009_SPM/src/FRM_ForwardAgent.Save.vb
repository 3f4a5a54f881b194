Imports System.Data
Imports TalvoVia
Imports TalvoVia.Third

''' <summary>
''' State, site and contact handling and saving of the forwarding agent window, in the way of
''' FRM_VENDOR and FRM_CUSTOMER.
''' </summary>
Partial Public Class FRM_ForwardAgent

#Region "Etat de la fenêtre"

    ' True while the window fills its fields, so the change handlers ignore the updates.
    Private ChargementEnCours As Boolean
    ' The tab shown before the last change, to go back to it when the user declines to save.
    Private CurrentTabPage As Integer = 0
    ' Whether each tab of TAB_ADDRESS was shown at least once (its grid is then loaded).
    Private TABSITEDejaActive As Boolean = False
    ''' <summary>
    ''' EnregistreForwardAgent sets both flags back to False after a provisional save, so both tabs
    ''' count as not yet loaded again.
    ''' </summary>
    Private TABCONTACTDejaActive As Boolean = False

#End Region

#Region "Initialisations"

    ''' <summary>
    ''' This only colours the code and name boxes. The check that blocks a save is
    ''' VerifChampsObligatoires, called at the start of EnregistreForwardAgent.
    ''' </summary>
    Private Sub InitChampsObligatoires()
        Me.TBX_CODE.BackColor = K_COLOR_FORM_COMPULSORYFIELD
        Me.TBX_NAME.BackColor = K_COLOR_FORM_COMPULSORYFIELD
    End Sub

    ''' <summary>
    ''' Fills the form combos and the site grid combo cells. Each list has its own Try, so one
    ''' failing service does not stop the others.
    ''' </summary>
    Private Sub InitCombos()
        ' Every block below reuses this one DataSet variable and assigns it afresh, so nothing
        ' carries over from one list to the next.
        Dim ds As DataSet
        ' Each block catches only SoapException. Any other exception, such as one raised while
        ' building or binding a list, leaves InitCombos at once, and the lists after it stay
        ' unfilled.
        Try
            ds = webPays.getListeVisible
            CBX_MAIN_ADDRESS_COUNTRY.DisplayMember = "Libelle"
            CBX_MAIN_ADDRESS_COUNTRY.ValueMember = "ID"
            ' The country table's key column is IDPAYS, unlike the ID column used by the other
            ' lists below.
            CBX_MAIN_ADDRESS_COUNTRY.DataSource = FillStructureCombo("IDPAYS", "LIBELLE", ds.Tables(0))
            ' MiseAJourClasseForwardAgent stores index 0 as ID 0, so each combo starts on the
            ' entry that means no choice. Setting SelectedIndex raises SelectedIndexChanged, which
            ' TexteChange turns into Changement = True unless ChargementEnCours is set.
            CBX_MAIN_ADDRESS_COUNTRY.SelectedIndex = 0
        Catch exp As System.Web.Services.Protocols.SoapException
            AfficheErreurListe("Error_GettingCountriesList", "Title_CountriesList", exp)
        End Try
        Try
            ' getListeSimple is cast to DataSet before use. The currency and reliability lists are
            ' used as returned.
            ds = CType(DonneesStandard.getListeSimple(TalvoVia.RSCache.TypeListeSimple.DelayPayment), DataSet)
            CBX_DELAY_PAYMENT.DisplayMember = "Libelle"
            CBX_DELAY_PAYMENT.ValueMember = "ID"
            CBX_DELAY_PAYMENT.DataSource = FillStructureCombo("ID", "LIBELLE", ds.Tables(0))
            CBX_DELAY_PAYMENT.SelectedIndex = 0
        Catch exp As System.Web.Services.Protocols.SoapException
            AfficheErreurListe("Error_GettingDelaysPaymentList", "Title_DelaysPaymentList", exp)
        End Try
        Try
            ds = DonneesStandard.getListeCacheSimple(TalvoVia.RSCache.TypeCacheSimple.Currencies)
            CBX_CURRENCY.DisplayMember = "Libelle"
            CBX_CURRENCY.ValueMember = "ID"
            CBX_CURRENCY.DataSource = FillStructureCombo("ID", "LIBELLE", ds.Tables(0))
            CBX_CURRENCY.SelectedIndex = 0

            ' MiseEnFormeSpread leaves this grid column without a cell type, and here it gets a
            ' combo cell built from the same data source as CBX_CURRENCY. If this block fails, the
            ' column keeps no cell type and shows the raw IDs written by AfficheInfosCoord and
            ' AfficheLigneCoordonnee.
            Dim ComboSpreadSiteCurrency As New CSpreadCombo(CBX_CURRENCY.DataSource, -1)
            AddHandler ComboSpreadSiteCurrency.SelectedIndexChanged, AddressOf ComboSpreadSiteCurrency_SelectedIndexChanged
            FPS_SITE_ADDRESS_Sheet1.Columns(FPS_COL_FORWARDAGENT_SITE_CURRENCY).CellType = ComboSpreadSiteCurrency
            ' The filter row gets its own instance and its own handler, so a choice in the filter
            ' and an edit in the list reach different handlers.
            Dim ComboSpreadSiteCurrencyFiltre As New CSpreadCombo(CBX_CURRENCY.DataSource, -1)
            AddHandler ComboSpreadSiteCurrencyFiltre.SelectedIndexChanged, AddressOf ComboSpreadSiteCurrencyFiltre_SelectedIndexChanged
            FPS_SITE_ADDRESS_FILTRE_Sheet1.Columns(FPS_COL_FORWARDAGENT_SITE_CURRENCY).CellType = ComboSpreadSiteCurrencyFiltre
            ' -1 is the blank entry, so the filter row starts with no currency filter.
            FPS_SITE_ADDRESS_FILTRE_Sheet1.Cells(0, FPS_COL_FORWARDAGENT_SITE_CURRENCY).Value = -1
        Catch exp As System.Web.Services.Protocols.SoapException
            AfficheErreurListe("Error_GettingCurrenciesList", "Title_CurrenciesList", exp)
        End Try
        Try
            ' VAT follows the currency pattern: the form combo first, then one combo cell for the
            ' site grid column and one for the filter row, each with its own handler.
            ds = CType(DonneesStandard.getListeSimple(TalvoVia.RSCache.TypeListeSimple.VAT), DataSet)
            CBX_VAT.DisplayMember = "Libelle"
            CBX_VAT.ValueMember = "ID"
            CBX_VAT.DataSource = FillStructureCombo("ID", "LIBELLE", ds.Tables(0))
            CBX_VAT.SelectedIndex = 0

            Dim ComboSpreadSiteVAT As New CSpreadCombo(CBX_VAT.DataSource, -1)
            AddHandler ComboSpreadSiteVAT.SelectedIndexChanged, AddressOf ComboSpreadSiteVAT_SelectedIndexChanged
            FPS_SITE_ADDRESS_Sheet1.Columns(FPS_COL_FORWARDAGENT_SITE_VAT).CellType = ComboSpreadSiteVAT
            Dim ComboSpreadSiteVATFiltre As New CSpreadCombo(CBX_VAT.DataSource, -1)
            AddHandler ComboSpreadSiteVATFiltre.SelectedIndexChanged, AddressOf ComboSpreadSiteVATFiltre_SelectedIndexChanged
            FPS_SITE_ADDRESS_FILTRE_Sheet1.Columns(FPS_COL_FORWARDAGENT_SITE_VAT).CellType = ComboSpreadSiteVATFiltre
            FPS_SITE_ADDRESS_FILTRE_Sheet1.Cells(0, FPS_COL_FORWARDAGENT_SITE_VAT).Value = -1
        Catch exp As System.Web.Services.Protocols.SoapException
            AfficheErreurListe("Error_GettingVATList", "Title_VATList", exp)
        End Try
        Try
            ' Reliability has no site grid column, so only the form combo is filled.
            ds = webGeneralData.getListe(TalvoVia.RSGeneralData.TypeParametre.Reliability)
            CBX_RELIABILITY.DisplayMember = "Libelle"
            CBX_RELIABILITY.ValueMember = "ID"
            CBX_RELIABILITY.DataSource = FillStructureCombo("ID", "LIBELLE", ds.Tables(0))
            CBX_RELIABILITY.SelectedIndex = 0
        Catch exp As System.Web.Services.Protocols.SoapException
            AfficheErreurListe("Error_GettingReliabilitiesList", "Title_ReliabilitiesList", exp)
        End Try
    End Sub

    ''' <summary>
    ''' Looks up both resource keys and shows the message with the exception text and stack trace in
    ''' a modal FRM_Erreur, then disposes the dialog once it closes. AfficheInfosContact also passes
    ''' general exceptions here, not only SoapException.
    ''' </summary>
    Private Sub AfficheErreurListe(ByVal cleMessage As String, ByVal cleTitre As String, ByVal exp As Exception)
        Dim frm_err As New FRM_Erreur(ressource.GetString(cleMessage), exp.Message & vbCr & exp.StackTrace, ressource.GetString(cleTitre), FRM_Erreur.MessageErreurIcone.Error)
        frm_err.ShowDialog()
        frm_err.Dispose()
    End Sub

#End Region

#Region "Contacts"

    ''' <summary>
    ''' Reloads the contact grid with the current filter row; every contact starts as Inchange.
    ''' </summary>
    Private Sub AfficheInfosContact(Optional ByVal DisplayAll As Boolean = False)
        ' Paired with FinAttente at the end. Both service calls below catch every exception, so a
        ' failing call still ends the wait.
        DebutAttente()
        ' The filter is read before the calls, so the list matches the filter as it stood when the
        ' reload began.
        Dim Filtre() As String = getTableauFiltre(FPS_CONTACT_FILTRE_Sheet1, False)
        Dim totalCounter As Integer
        ' The total is requested without the filter. On failure totalCounter keeps 0, and the
        ' label then shows 0 as the total.
        Try
            totalCounter = webCounter.getTotalCounter(RSCounter.Spread.FORWARDAGENT_CONTACT, New Integer() {ForwardAgent.IDTiers}, False, False)
        Catch ex As Exception
            AfficheErreurListe("Error_GettingContactCount", "Title_ForwardAgent", ex)
        End Try
        ' If this call fails, ForwardAgent.Contact keeps its previous array, and the grid below is
        ' rebuilt from it.
        Try
            ForwardAgent.Contact = webForwardAgent.getInfosContact(ForwardAgent.IDTiers, "FORWARDAGENT_CONTACT", Filtre, User.IDUser, DisplayAll)
        Catch ex As Exception
            AfficheErreurListe("Error_GettingContactsList", "Title_ForwardAgent", ex)
        End Try

        If ForwardAgent.Contact IsNot Nothing Then
            ' ReDim without Preserve resets every state to Inchange and drops pending contact
            ' edits. For example, 5 contacts give upper bound 4, 5 states and 5 rows. An empty
            ' array gives upper bound -1 and no rows.
            ReDim EtatsContacts(ForwardAgent.Contact.GetUpperBound(0))
            FPS_CONTACT_Sheet1.RowCount = ForwardAgent.Contact.GetUpperBound(0) + 1
            For i As Integer = 0 To ForwardAgent.Contact.GetUpperBound(0)
                EtatsContacts(i) = Etat.Inchange
                ' The hidden index column holds the array position, not a database ID.
                ' LigneDeIndex and RetireContactTableau use it to find a row whatever its
                ' displayed position.
                FPS_CONTACT_Sheet1.Cells(i, FPS_COL_FORWARDAGENT_CONTACT_INDEX).Value = i
                ' Right after a reload, row and index are equal. Later adds and removals make them
                ' differ, which is why AfficheLigneContact takes both.
                AfficheLigneContact(i, i)
            Next
        Else
            ' In this branch EtatsContacts is not resized and keeps whatever it held before.
            FPS_CONTACT_Sheet1.RowCount = 0
        End If

        ' %1 becomes the number of rows now in the grid and %2 the unfiltered total. For example,
        ' 7 listed contacts out of 20 give "7" and "20".
        FPS_CONTACT_FILTRE_Sheet1.ColumnHeader.Columns(0).Label = ressource.GetString("Header_Filters") & " " & ressource.GetString("Various_Counter").Replace("%1", FPS_CONTACT_Sheet1.RowCount).Replace("%2", totalCounter)
        FinAttente(False)
    End Sub

    ' Copies contact Index into grid row Ligne (all columns but the index one).
    Private Sub AfficheLigneContact(ByVal Ligne As Integer, ByVal Index As Integer)
        ' Index must be a valid position in ForwardAgent.Contact. The hidden index cell is not
        ' written here, so callers set it themselves.
        Dim c As CContact = ForwardAgent.Contact(Index)
        FPS_CONTACT_Sheet1.Cells(Ligne, FPS_COL_FORWARDAGENT_CONTACT_LASTNAME).Value = c.Nom
        FPS_CONTACT_Sheet1.Cells(Ligne, FPS_COL_FORWARDAGENT_CONTACT_FIRSTNAME).Value = c.Prenom
        FPS_CONTACT_Sheet1.Cells(Ligne, FPS_COL_FORWARDAGENT_CONTACT_PHONE).Value = c.Tel
        FPS_CONTACT_Sheet1.Cells(Ligne, FPS_COL_FORWARDAGENT_CONTACT_MOBILE).Value = c.Portable
        FPS_CONTACT_Sheet1.Cells(Ligne, FPS_COL_FORWARDAGENT_CONTACT_FAX).Value = c.Fax
        FPS_CONTACT_Sheet1.Cells(Ligne, FPS_COL_FORWARDAGENT_CONTACT_MAIL).Value = c.Mail
        FPS_CONTACT_Sheet1.Cells(Ligne, FPS_COL_FORWARDAGENT_CONTACT_DEFAULT).Value = c.Defaut
        FPS_CONTACT_Sheet1.Cells(Ligne, FPS_COL_FORWARDAGENT_CONTACT_FUNCTION).Value = c.Fonction
        FPS_CONTACT_Sheet1.Cells(Ligne, FPS_COL_FORWARDAGENT_CONTACT_DEPARTMENT).Value = c.Departement
        ' A site with an ID but no name is the main site.
        If c.IDSite <> 0 AndAlso String.IsNullOrEmpty(c.NomSite) Then
            FPS_CONTACT_Sheet1.Cells(Ligne, FPS_COL_FORWARDAGENT_CONTACT_SITE).Value = ressource.GetString("Various_MainSite")
        Else
            FPS_CONTACT_Sheet1.Cells(Ligne, FPS_COL_FORWARDAGENT_CONTACT_SITE).Value = c.NomSite
        End If
    End Sub

    ''' <summary>
    ''' Scans rows from the top and returns the first row whose hidden index cell equals Index, or
    ''' -1 when no row holds it. On -1, ModifierContact and ModifierCoordonnee leave the grid
    ''' unchanged.
    ''' </summary>
    Private Function LigneDeIndex(ByVal sheet As FarPoint.Win.Spread.SheetView, ByVal colIndex As Integer, ByVal Index As Integer) As Integer
        For i As Integer = 0 To sheet.RowCount - 1
            If CInt(sheet.Cells(i, colIndex).Value) = Index Then Return i
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Appends the contact after the last array entry and adds a grid row after the last row. With
    ''' 3 contacts (upper bound 2), the array grows to upper bound 3, Index is 3 and the new row is
    ''' the old RowCount. State Change makes FiltreChanges send it, and the filter counter goes up
    ''' by one.
    ''' </summary>
    Private Sub AjouterContact(ByVal Contact As CContact)
        If ForwardAgent.Contact Is Nothing Then
            ReDim ForwardAgent.Contact(0)
        Else
            ReDim Preserve ForwardAgent.Contact(ForwardAgent.Contact.GetUpperBound(0) + 1)
        End If
        Dim Index As Integer = ForwardAgent.Contact.GetUpperBound(0)
        ForwardAgent.Contact(Index) = Contact
        ' ReDim Preserve keeps the existing states and also works when EtatsContacts is Nothing,
        ' giving an array of Index + 1 entries.
        ReDim Preserve EtatsContacts(Index)
        EtatsContacts(Index) = Etat.Change

        ' This is read before RowCount grows, so it is the position of the new last row.
        Dim Ligne As Integer = FPS_CONTACT_Sheet1.RowCount
        FPS_CONTACT_Sheet1.RowCount += 1
        FPS_CONTACT_Sheet1.Cells(Ligne, FPS_COL_FORWARDAGENT_CONTACT_INDEX).Value = Index
        AfficheLigneContact(Ligne, Index)

        AjouteXElementsCompteur(FPS_CONTACT_FILTRE_Sheet1, 1)
        ChangementContact = True
        Changement = True
    End Sub

    ''' <summary>
    ''' Replaces the whole contact object at Index and marks it Change. If no grid row holds Index,
    ''' only the arrays change.
    ''' </summary>
    Private Sub ModifierContact(ByVal Index As Integer, ByVal Contact As CContact)
        ForwardAgent.Contact(Index) = Contact
        EtatsContacts(Index) = Etat.Change
        Dim Ligne As Integer = LigneDeIndex(FPS_CONTACT_Sheet1, FPS_COL_FORWARDAGENT_CONTACT_INDEX, Index)
        If Ligne >= 0 Then AfficheLigneContact(Ligne, Index)
        ChangementContact = True
        Changement = True
    End Sub

    ''' <summary>
    ''' A contact not yet saved (IDContact 0) leaves the arrays; a saved one gets an empty Nom,
    ''' the delete flag read at save time.
    ''' </summary>
    Private Sub SupprimerContact(ByVal Index As Integer)
        ' An IDContact of 0 means the contact was never saved, so it is simply taken out of both
        ' arrays. The grid row for Index is not removed in this method.
        If ForwardAgent.Contact(Index).IDContact = 0 Then
            RetireContactTableau(Index)
        Else
            ForwardAgent.Contact(Index).Nom = Nothing
            EtatsContacts(Index) = Etat.Change
            ChangementContact = True
            Changement = True
        End If
        ' This runs in both branches, so the filter counter drops by one whether the contact is
        ' removed or flagged.
        AjouteXElementsCompteur(FPS_CONTACT_FILTRE_Sheet1, -1)
    End Sub

    ''' <summary>
    ''' Removes position Index from Contact and EtatsContacts and keeps the hidden index cells in
    ''' step. Example: with positions 0 to 3 and Index 1, rows holding 2 and 3 become 1 and 2,
    ''' entries 2 and 3 move down to 1 and 2, and both arrays end at upper bound 2. The row that
    ''' held 1 keeps that value, which now names the former entry 2, so the caller removes that row
    ''' from the grid.
    ''' </summary>
    Private Sub RetireContactTableau(ByVal Index As Integer)
        For i As Integer = 0 To FPS_CONTACT_Sheet1.RowCount - 1
            If CInt(FPS_CONTACT_Sheet1.Cells(i, FPS_COL_FORWARDAGENT_CONTACT_INDEX).Value) > Index Then
                FPS_CONTACT_Sheet1.Cells(i, FPS_COL_FORWARDAGENT_CONTACT_INDEX).Value -= 1
            End If
        Next
        For i As Integer = Index + 1 To ForwardAgent.Contact.GetUpperBound(0)
            ForwardAgent.Contact(i - 1) = ForwardAgent.Contact(i)
            EtatsContacts(i - 1) = EtatsContacts(i)
        Next
        ' Removing the only entry sets both arrays to Nothing rather than leaving an empty array,
        ' which is the state AjouterContact and AfficheInfosContact test for. EtatsContacts is
        ' shrunk by one as well, so both arrays must have the same length on entry.
        If ForwardAgent.Contact.GetUpperBound(0) > 0 Then
            ReDim Preserve ForwardAgent.Contact(ForwardAgent.Contact.GetUpperBound(0) - 1)
            ReDim Preserve EtatsContacts(EtatsContacts.GetUpperBound(0) - 1)
        Else
            ForwardAgent.Contact = Nothing
            EtatsContacts = Nothing
        End If
    End Sub

#End Region

#Region "Sites"

    ' Copies site Index into grid row Ligne (all columns but the index one).
    Private Sub AfficheLigneCoordonnee(ByVal Ligne As Integer, ByVal Index As Integer)
        ' As in AfficheLigneContact, Index must be a valid position, here in
        ' ForwardAgent.Coordonnees.
        Dim c As CCoordonnees = ForwardAgent.Coordonnees(Index)
        FPS_SITE_ADDRESS_Sheet1.Cells(Ligne, FPS_COL_FORWARDAGENT_SITE_NAME).Value = c.NomSite
        FPS_SITE_ADDRESS_Sheet1.Cells(Ligne, FPS_COL_FORWARDAGENT_SITE_PHONE).Value = c.Tel
        FPS_SITE_ADDRESS_Sheet1.Cells(Ligne, FPS_COL_FORWARDAGENT_SITE_FAX).Value = c.Fax
        FPS_SITE_ADDRESS_Sheet1.Cells(Ligne, FPS_COL_FORWARDAGENT_SITE_MAIL).Value = c.Mail
        FPS_SITE_ADDRESS_Sheet1.Cells(Ligne, FPS_COL_FORWARDAGENT_SITE_CITY).Value = c.Ville
        FPS_SITE_ADDRESS_Sheet1.Cells(Ligne, FPS_COL_FORWARDAGENT_SITE_DEFAULT).Value = c.Defaut
        ' As in AfficheInfosCoord, an ID of 0 is shown as -1 (the blank entry).
        FPS_SITE_ADDRESS_Sheet1.Cells(Ligne, FPS_COL_FORWARDAGENT_SITE_CURRENCY).Value = If(c.IDDevise <> 0, c.IDDevise, -1)
        FPS_SITE_ADDRESS_Sheet1.Cells(Ligne, FPS_COL_FORWARDAGENT_SITE_VAT).Value = If(c.IDTVA <> 0, c.IDTVA, -1)
    End Sub

    ''' <summary>
    ''' Works like AjouterContact, but for sites. It appends to Coordonnees and EtatsCoordonnees
    ''' with state Change, adds a new last grid row, raises the counter by one and sets
    ''' ChangementCoordSite and Changement.
    ''' </summary>
    Private Sub AjouterCoordonnee(ByVal Coordonnee As CCoordonnees)
        If ForwardAgent.Coordonnees Is Nothing Then
            ReDim ForwardAgent.Coordonnees(0)
        Else
            ReDim Preserve ForwardAgent.Coordonnees(ForwardAgent.Coordonnees.GetUpperBound(0) + 1)
        End If
        Dim Index As Integer = ForwardAgent.Coordonnees.GetUpperBound(0)
        ForwardAgent.Coordonnees(Index) = Coordonnee
        ReDim Preserve EtatsCoordonnees(Index)
        EtatsCoordonnees(Index) = Etat.Change

        Dim Ligne As Integer = FPS_SITE_ADDRESS_Sheet1.RowCount
        FPS_SITE_ADDRESS_Sheet1.RowCount += 1
        FPS_SITE_ADDRESS_Sheet1.Cells(Ligne, FPS_COL_FORWARDAGENT_SITE_INDEX).Value = Index
        AfficheLigneCoordonnee(Ligne, Index)

        AjouteXElementsCompteur(FPS_SITE_ADDRESS_FILTRE_Sheet1, 1)
        ChangementCoordSite = True
        Changement = True
    End Sub

    ''' <summary>
    ''' Updates site Index; contact rows showing its old name get the new one.
    ''' </summary>
    Private Sub ModifierCoordonnee(ByVal Index As Integer, ByVal Coordonnee As CCoordonnees)
        ForwardAgent.Coordonnees(Index) = Coordonnee
        EtatsCoordonnees(Index) = Etat.Change
        Dim Ligne As Integer = LigneDeIndex(FPS_SITE_ADDRESS_Sheet1, FPS_COL_FORWARDAGENT_SITE_INDEX, Index)
        If Ligne >= 0 Then
            ' The old name is read before AfficheLigneCoordonnee overwrites the cell, so it still
            ' tells which contact rows showed it.
            Dim AncienNom As Object = FPS_SITE_ADDRESS_Sheet1.Cells(Ligne, FPS_COL_FORWARDAGENT_SITE_NAME).Value
            AfficheLigneCoordonnee(Ligne, Index)
            ' Matching uses the displayed text in the contact grid only. Renaming "Lyon" to "Lyon
            ' Nord" changes every contact row showing "Lyon", including contacts of another site
            ' with the same name. ForwardAgent.Contact and EtatsContacts are not touched. When the
            ' site has no grid row, no contact row is renamed.
            If AncienNom IsNot Nothing AndAlso CStr(AncienNom) <> Coordonnee.NomSite Then
                For i As Integer = 0 To FPS_CONTACT_Sheet1.RowCount - 1
                    If FPS_CONTACT_Sheet1.Cells(i, FPS_COL_FORWARDAGENT_CONTACT_SITE).Value = CStr(AncienNom) Then
                        FPS_CONTACT_Sheet1.Cells(i, FPS_COL_FORWARDAGENT_CONTACT_SITE).Value = Coordonnee.NomSite
                    End If
                Next
            End If
        End If
        ChangementCoordSite = True
        Changement = True
    End Sub

    ''' <summary>
    ''' A site not yet saved (IDCoord 0) leaves the arrays; a saved one gets an empty NomSite and
    ''' Type, the delete flag read at save time. The caller removes the grid row.
    ''' </summary>
    Private Sub SupprimerCoordonnee(ByVal Index As Integer)
        ' An IDCoord of 0 means the site was never saved, so RetireCoordonneeTableau drops it from
        ' both arrays and renumbers the hidden index cells as for contacts.
        If ForwardAgent.Coordonnees(Index).IDCoord = 0 Then
            RetireCoordonneeTableau(Index)
        Else
            ForwardAgent.Coordonnees(Index).NomSite = Nothing
            ForwardAgent.Coordonnees(Index).Type = Nothing
            EtatsCoordonnees(Index) = Etat.Change
            ChangementCoordSite = True
            Changement = True
        End If
        ' This runs in both branches, so the site counter drops by one either way.
        AjouteXElementsCompteur(FPS_SITE_ADDRESS_FILTRE_Sheet1, -1)
    End Sub

    ''' <summary>
    ''' Uses the same shifting and Nothing-on-last-entry rules as RetireContactTableau, on the site
    ''' grid and on Coordonnees and EtatsCoordonnees.
    ''' </summary>
    Private Sub RetireCoordonneeTableau(ByVal Index As Integer)
        For i As Integer = 0 To FPS_SITE_ADDRESS_Sheet1.RowCount - 1
            If CInt(FPS_SITE_ADDRESS_Sheet1.Cells(i, FPS_COL_FORWARDAGENT_SITE_INDEX).Value) > Index Then
                FPS_SITE_ADDRESS_Sheet1.Cells(i, FPS_COL_FORWARDAGENT_SITE_INDEX).Value -= 1
            End If
        Next
        For i As Integer = Index + 1 To ForwardAgent.Coordonnees.GetUpperBound(0)
            ForwardAgent.Coordonnees(i - 1) = ForwardAgent.Coordonnees(i)
            EtatsCoordonnees(i - 1) = EtatsCoordonnees(i)
        Next
        If ForwardAgent.Coordonnees.GetUpperBound(0) > 0 Then
            ReDim Preserve ForwardAgent.Coordonnees(ForwardAgent.Coordonnees.GetUpperBound(0) - 1)
            ReDim Preserve EtatsCoordonnees(EtatsCoordonnees.GetUpperBound(0) - 1)
        Else
            ForwardAgent.Coordonnees = Nothing
            EtatsCoordonnees = Nothing
        End If
    End Sub

#End Region

    ''' <summary>
    ''' The address chosen in the site list opens as a new site of this agent (its name is not
    ''' copied); FRM_ADDRESS_Closing adds it when confirmed.
    ''' </summary>
    Private Sub DuplicateAddressToSite(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ' sender is the FRM_Liste being closed. Only the first selected ID is used and any others
        ' are ignored. With no selection, nothing opens.
        Dim liste As ArrayList = CType(sender, FRM_Liste).GetSelectedID
        If liste Is Nothing OrElse liste.Count = 0 Then Exit Sub
        ' CopieAdresse builds the new CCoordonnees from that address with type COORDONNEE_LABEL.
        Dim coord As CCoordonnees = CopieAdresse(CInt(liste(0)), COORDONNEE_LABEL, ressource.GetString("Title_ForwardAgent"))
        Dim FRM As New FRM_Address(C_OPEN_INIT, coord, K_CONTACT_NEW, TBX_CODE.Text & " - " & TBX_NAME.Text, True)
        FRM.MdiParent = Me.MdiParent
        FRM.FenetreParent = Me
        ' The Closing handler is attached before open(), and the window is tracked in
        ' FenetresEnfants only when open() returns True.
        AddHandler FRM.Closing, AddressOf FRM_ADDRESS_Closing
        If FRM.open() Then FenetresEnfants.Add(FRM)
    End Sub

#Region "Enregistrement"

    ''' <summary>
    ''' The combo loops in AfficheInfosTransitaire raise SelectedIndexChanged many times.
    ''' EnregistreForwardAgent sets ChargementEnCours around that call, so those selections do not
    ''' count as edits.
    ''' </summary>
    Private Sub TexteChange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBX_NAME.TextChanged, TBX_CODE.TextChanged, TBX_MAIN_WEBSITE.TextChanged, TBX_NOTE.TextChanged, CBX_CURRENCY.SelectedIndexChanged, CBX_DELAY_PAYMENT.SelectedIndexChanged, CBX_VAT.SelectedIndexChanged, CBX_RELIABILITY.SelectedIndexChanged, _
        CBX_MAIN_ADDRESS_COUNTRY.SelectedIndexChanged, TBX_MAIN_ADDRESS_1.TextChanged, TBX_MAIN_ADDRESS_2.TextChanged, TBX_MAIN_ADDRESS_3.TextChanged, TBX_MAIN_ZC.TextChanged, TBX_MAIN_CITY.TextChanged, TBX_MAIN_STATE.TextChanged, TBX_MAIN_PHONE.TextChanged, TBX_MAIN_FAX.TextChanged, TBX_MAIN_MAIL.TextChanged
        If Not ChargementEnCours Then Changement = True
    End Sub

    ''' <summary>
    ''' Copies the form into ForwardAgent before a save. Sites and contacts are not read here,
    ''' because the add, modify and delete methods already keep them in ForwardAgent.
    ''' </summary>
    Private Sub MiseAJourClasseForwardAgent()
        ForwardAgent.Code = TBX_CODE.Text
        ForwardAgent.Nom = TBX_NAME.Text
        ForwardAgent.SiteWeb = TBX_MAIN_WEBSITE.Text
        ForwardAgent.Commentaire = TBX_NOTE.Text
        ' Index 0 of each combo counts as no choice and is stored as 0.
        If CBX_CURRENCY.SelectedIndex > 0 Then ForwardAgent.IDDevise = CBX_CURRENCY.SelectedValue Else ForwardAgent.IDDevise = 0
        ' For all four combos, SelectedIndex -1 (nothing selected, as AfficheInfosTransitaire can
        ' leave the currency combo) also stores 0.
        If CBX_DELAY_PAYMENT.SelectedIndex > 0 Then ForwardAgent.IDDelaisPaiement = CBX_DELAY_PAYMENT.SelectedValue Else ForwardAgent.IDDelaisPaiement = 0
        If CBX_VAT.SelectedIndex > 0 Then ForwardAgent.IDTVA = CBX_VAT.SelectedValue Else ForwardAgent.IDTVA = 0
        If CBX_RELIABILITY.SelectedIndex > 0 Then ForwardAgent.IDCredibilite = CBX_RELIABILITY.SelectedValue Else ForwardAgent.IDCredibilite = 0

        ' Main address: taken as soon as one of its fields holds something (country index 0 is empty).
        If TBX_MAIN_ADDRESS_1.Text <> "" Or TBX_MAIN_ADDRESS_2.Text <> "" Or TBX_MAIN_ADDRESS_3.Text <> "" _
            Or TBX_MAIN_ZC.Text <> "" Or TBX_MAIN_CITY.Text <> "" Or TBX_MAIN_STATE.Text <> "" _
            Or CBX_MAIN_ADDRESS_COUNTRY.SelectedIndex > 0 Or TBX_MAIN_PHONE.Text <> "" Or TBX_MAIN_FAX.Text <> "" _
            Or TBX_MAIN_MAIL.Text <> "" Or ForwardAgent.CoordPrinc IsNot Nothing Then
            ' An existing CoordPrinc object is reused, so properties not set here keep their
            ' values. Once present, it is rewritten on every save even when every field is blank.
            ' If it is Nothing and every field is empty, it stays Nothing.
            If ForwardAgent.CoordPrinc Is Nothing Then ForwardAgent.CoordPrinc = New CCoordonnees
            With ForwardAgent.CoordPrinc
                .Type = COORDONNEE_PRINCIPALE
                .Adresse1 = TBX_MAIN_ADDRESS_1.Text
                .Adresse2 = TBX_MAIN_ADDRESS_2.Text
                .Adresse3 = TBX_MAIN_ADDRESS_3.Text
                .ZC = TBX_MAIN_ZC.Text
                .Ville = TBX_MAIN_CITY.Text
                .Etat = TBX_MAIN_STATE.Text
                .Tel = TBX_MAIN_PHONE.Text
                .Fax = TBX_MAIN_FAX.Text
                .Mail = TBX_MAIN_MAIL.Text
                If CBX_MAIN_ADDRESS_COUNTRY.SelectedIndex > 0 Then .IDPays = CBX_MAIN_ADDRESS_COUNTRY.SelectedValue Else .IDPays = 0
            End With
        End If
    End Sub

    ''' <summary>
    ''' Returns False when a mandatory field is missing or the save fails; the agent is then put
    ''' back as it was. Only new or changed sites and contacts are sent.
    ''' </summary>
    Private Function EnregistreForwardAgent(ByVal EnregistrementProvisoire As Boolean) As Boolean
        ' A missing field returns False before DebutAttente, so nothing is copied, sent or reset.
        InitErrorProvider()
        If Not VerifChampsObligatoires() Then Return False

        DebutAttente()
        ' The snapshot below is taken after the form is copied in. A failed save therefore
        ' restores ForwardAgent with the user's edits, not as it was loaded.
        MiseAJourClasseForwardAgent()
        Dim Sauvegarde As CForwardAgent = CopyObject(ForwardAgent)
        ' The state arrays are cloned, so the restore puts back arrays that are separate from the
        ' ones in use during the save.
        Dim EtatsCoordSave As Etat() = If(EtatsCoordonnees Is Nothing, Nothing, DirectCast(EtatsCoordonnees.Clone, Etat()))
        Dim EtatsContactsSave As Etat() = If(EtatsContacts Is Nothing, Nothing, DirectCast(EtatsContacts.Clone, Etat()))

        ' Unchanged items are left out of the copy sent to the server.
        Dim Envoi As CForwardAgent = CopyObject(ForwardAgent)
        ' Only Envoi's lists are reduced, while ForwardAgent keeps every site and contact with its
        ' state. For example, four sites with states Inchange, Change, Inchange, Change send two
        ' sites.
        Envoi.Coordonnees = FiltreChanges(ForwardAgent.Coordonnees, EtatsCoordonnees)
        Envoi.Contact = FiltreChanges(ForwardAgent.Contact, EtatsContacts)

        Dim ok As Boolean = True
        Try
            ' An ID of 0 or K_DEFAUT_ID means the agent was never saved, so save is called and
            ' returns the new ID. Otherwise modify is called. A return of -1 from either counts as
            ' a refusal and shows the Error_ExistingForwardAgent warning.
            If ForwardAgent.IDTiers = 0 OrElse ForwardAgent.IDTiers = K_DEFAUT_ID Then
                Envoi.IDTiers = 0
                Dim id As Integer = webForwardAgent.save(Envoi, User.IDUser)
                If id = -1 Then ok = False Else ForwardAgent.IDTiers = id
            Else
                If webForwardAgent.modify(Envoi, User.IDUser) = -1 Then ok = False
            End If
            If Not ok Then
                Dim FRM_Err As New FRM_InfoErreur(ressource.GetString("Title_ForwardAgent"), ressource.GetString("Error_ExistingForwardAgent"), 0, FRM_InfoErreur.MessageErreurIcone.Warning)
                FRM_Err.ShowDialog()
                FRM_Err.Dispose()
            End If
        Catch ex As Exception
            Dim FRM_Err As New FRM_Erreur(ressource.GetString("Error_SavingForwardAgent"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_ForwardAgent"), FRM_Erreur.MessageErreurIcone.Error)
            FRM_Err.ShowDialog()
            FRM_Err.Dispose()
            ok = False
        End Try

        ' Success clears every change flag. EtatsCoordonnees and EtatsContacts are left as they
        ' are.
        If ok Then
            Me.DialogResult = Windows.Forms.DialogResult.Yes
            Changement = False
            ChangementCoordPrinc = False
            ChangementCoordSite = False
            ChangementContact = False
            If EnregistrementProvisoire Then
                ' The saved data becomes the new baseline: the window switches to update mode
                ' and the tabs reload when shown again.
                ModeOuverture = C_OPEN_WRITE
                InitMenus()
                InitModeOuverture()
                TABSITEDejaActive = False
                TABCONTACTDejaActive = False
                ' ChargementEnCours is set around the reload so its combo selections do not set
                ' Changement again right after it was cleared.
                ChargementEnCours = True
                AfficheInfosTransitaire()
                ChargementEnCours = False
                TAB_ADDRESS_SelectedIndexChanged(Me, New System.EventArgs)
            End If
        Else
            ' Sauvegarde replaces ForwardAgent and the cloned states replace the current ones, so
            ' a retry starts from the same data. DialogResult No reports the failure.
            ForwardAgent = Sauvegarde
            EtatsCoordonnees = EtatsCoordSave
            EtatsContacts = EtatsContactsSave
            Me.DialogResult = Windows.Forms.DialogResult.No
        End If
        ' Both branches reach this, which closes the wait begun after validation.
        FinAttente(False)
        Return ok
    End Function

    ''' <summary>
    ''' Returns the items whose state is not Inchange, in array order. It returns Nothing, never an
    ''' empty array, when either array is Nothing or no item changed. Only the first
    ''' Math.Min(items.Length, etats.Length) positions are checked, so items without a state are
    ''' left out. Example: 3 items with states {Change, Inchange} give just item 0.
    ''' </summary>
    Private Shared Function FiltreChanges(Of T)(ByVal items As T(), ByVal etats As Etat()) As T()
        If items Is Nothing Then Return Nothing
        If etats Is Nothing Then Return Nothing
        Dim res As New List(Of T)
        For i As Integer = 0 To Math.Min(items.Length, etats.Length) - 1
            If etats(i) <> Etat.Inchange Then res.Add(items(i))
        Next
        If res.Count = 0 Then Return Nothing
        Return res.ToArray
    End Function

#End Region

End Class
