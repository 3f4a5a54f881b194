' Shows one store's general details, main address and contacts, all fetched from web services, in
' a form that also holds a filterable contact grid. MiseEnFormeSpread builds the contact grid and
' its one-row filter sheet from one column array. InitCombos then fills the lookup combos and puts
' drop-down cell types into that filter row. AfficheInfosStore reloads Store by its IDTiers and
' selects combo entries by matching IDs, so the combos must be filled first. AfficheInfosContact
' reads the filter row, replaces Store.Contact with the matching contacts, and rebuilds the grid
' rows, their EtatsContacts entries and the count shown in the filter header.
Option Strict Off
Option Explicit On
Imports System.Web.Services.Protocols
Partial Public Class FRM_Store
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument

    '----- Version ADO.net

    'Déclaration des objets
    Private Store As TalvoVia.Third.CStore 'Dataset contenant les informations sélectionnées
    Private StoreSave As TalvoVia.Third.CStore
    Private ModeOuverture As SPM_Core.Module1.ModeOuverture
    Private ChargementEnCours As Boolean
    Private ChangementContact As Boolean
    Private ChangementCoordPrinc As Boolean
    Private TABCONTACTDejaActive As Boolean
    ''' <summary>
    ''' The position in Store.Contact of each row of the contact sheet, kept while the sheet is sorted.
    ''' </summary>
    Private IndexContact() As Integer
    Private EtatsContactsSave() As Etat



    '----VISTA BUG -> DECLARER AVANT LE INITCOMPONENTS
    Private WithEvents ComboSpreadContactDefaultFiltre As CSpreadCombo
    ''' <summary>
    ''' Built in InitCombos from the department list, with -1 as the blank "no filter" value, and
    ''' used as the cell type of the department cell in filter row 0.
    ''' </summary>
    Private WithEvents ComboSpreadContactDepartmentFiltre As CSpreadCombo
    '-------------------

    'Listes des états des contats
    Private EtatsContacts() As Etat

    ''' <summary>
    ''' Contact grid sheet: row i is filled from Store.Contact(i), and its hidden index column keeps
    ''' that position once the rows are sorted.
    ''' </summary>
    Friend WithEvents FPS_CONTACT_Sheet1 As FarPoint.Win.Spread.SheetView
    ''' <summary>
    ''' Filter sheet whose row 0 holds the filter values read by getTableauFiltre; its first column
    ''' header also shows the shown/total contact count.
    ''' </summary>
    Friend WithEvents FPS_CONTACT_FILTRE_Sheet1 As FarPoint.Win.Spread.SheetView

    '***********************************************************************************************
    'Nom de la procédure : MiseEnFormeSpread
    'Date de création    : Lundi 22 septembre 2005
    'Date de modification: /
    'Description         : Mise en forme general du spread
    'Paramètres          : /
    '***********************************************************************************************
    Private Sub MiseEnFormeSpread()
        ' A VB bound of 10 gives eleven slots, indexed by the FPS_COL_STORE_CONTACT_* constants; a
        ' column constant above 10 would need a larger bound or the assignments below would throw.
        Dim Colonnes(10) As SpreadColumn

        'Colonne invisible contenant l'index du contact
        Colonnes(FPS_COL_STORE_CONTACT_INDEX).HeaderText = "INDEX"
        ' The hidden INDEX column receives each row's position in Store.Contact in
        ' AfficheInfosContact, so a row can be tied back to its contact after the user re-sorts
        ' the grid.
        Colonnes(FPS_COL_STORE_CONTACT_INDEX).Width = FPS_COLWIDTH_ID
        Colonnes(FPS_COL_STORE_CONTACT_INDEX).Visible = False
        Colonnes(FPS_COL_STORE_CONTACT_INDEX).CellType = New FarPoint.Win.Spread.CellType.NumberCellType

        'Colonne contenant le Nom du contact
        Colonnes(FPS_COL_STORE_CONTACT_LASTNAME).HeaderText = ressource.GetString("Header_LastName")
        Colonnes(FPS_COL_STORE_CONTACT_LASTNAME).Width = FPS_COLWIDTH_LASTNAME
        Colonnes(FPS_COL_STORE_CONTACT_LASTNAME).Visible = FPS_COL_STORE_CONTACT_LASTNAME_VISIBLE
        Colonnes(FPS_COL_STORE_CONTACT_LASTNAME).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        Colonnes(FPS_COL_STORE_CONTACT_LASTNAME).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        ' Display columns are locked. In this array DEFAULT is the only column set to unlocked,
        ' and INDEX is left without a Locked value.
        Colonnes(FPS_COL_STORE_CONTACT_LASTNAME).Locked = True

        'Colonne contenant le Prénom du contact
        Colonnes(FPS_COL_STORE_CONTACT_FIRSTNAME).HeaderText = ressource.GetString("Header_FirstName")
        Colonnes(FPS_COL_STORE_CONTACT_FIRSTNAME).Width = FPS_COLWIDTH_FIRSTNAME
        Colonnes(FPS_COL_STORE_CONTACT_FIRSTNAME).Visible = FPS_COL_STORE_CONTACT_FIRSTNAME_VISIBLE
        Colonnes(FPS_COL_STORE_CONTACT_FIRSTNAME).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        Colonnes(FPS_COL_STORE_CONTACT_FIRSTNAME).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Colonnes(FPS_COL_STORE_CONTACT_FIRSTNAME).Locked = True

        'Colonne contenant le téléphone du contact
        Colonnes(FPS_COL_STORE_CONTACT_PHONE).HeaderText = ressource.GetString("Header_Phone")
        Colonnes(FPS_COL_STORE_CONTACT_PHONE).Width = FPS_COLWIDTH_PHONE
        Colonnes(FPS_COL_STORE_CONTACT_PHONE).Visible = FPS_COL_STORE_CONTACT_PHONE_VISIBLE
        Colonnes(FPS_COL_STORE_CONTACT_PHONE).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        Colonnes(FPS_COL_STORE_CONTACT_PHONE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Colonnes(FPS_COL_STORE_CONTACT_PHONE).Locked = True

        'Colonne contenant le téléphone portable du contact
        Colonnes(FPS_COL_STORE_CONTACT_MOBILE).HeaderText = ressource.GetString("Header_Mobile")
        Colonnes(FPS_COL_STORE_CONTACT_MOBILE).Width = FPS_COLWIDTH_PHONE
        Colonnes(FPS_COL_STORE_CONTACT_MOBILE).Visible = FPS_COL_STORE_CONTACT_MOBILE_VISIBLE
        Colonnes(FPS_COL_STORE_CONTACT_MOBILE).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        Colonnes(FPS_COL_STORE_CONTACT_MOBILE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Colonnes(FPS_COL_STORE_CONTACT_MOBILE).Locked = True

        'Colonne contenant le fax du contact
        Colonnes(FPS_COL_STORE_CONTACT_FAX).HeaderText = ressource.GetString("Header_Fax")
        Colonnes(FPS_COL_STORE_CONTACT_FAX).Width = FPS_COLWIDTH_PHONE
        Colonnes(FPS_COL_STORE_CONTACT_FAX).Visible = FPS_COL_STORE_CONTACT_FAX_VISIBLE
        Colonnes(FPS_COL_STORE_CONTACT_FAX).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        Colonnes(FPS_COL_STORE_CONTACT_FAX).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Colonnes(FPS_COL_STORE_CONTACT_FAX).Locked = True

        'Colonne contenant l'adresse mail du contact
        Colonnes(FPS_COL_STORE_CONTACT_MAIL).HeaderText = ressource.GetString("Header_Mail") '"Adresse mail"
        Colonnes(FPS_COL_STORE_CONTACT_MAIL).Width = FPS_COLWIDTH_MAIL
        Colonnes(FPS_COL_STORE_CONTACT_MAIL).Visible = FPS_COL_STORE_CONTACT_MAIL_VISIBLE
        Colonnes(FPS_COL_STORE_CONTACT_MAIL).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        Colonnes(FPS_COL_STORE_CONTACT_MAIL).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Colonnes(FPS_COL_STORE_CONTACT_MAIL).Locked = True

        'Colonne contenant le site du contact
        Colonnes(FPS_COL_STORE_CONTACT_SITE).HeaderText = ressource.GetString("Header_Site")
        Colonnes(FPS_COL_STORE_CONTACT_SITE).Width = FPS_COLWIDTH_THIRD
        Colonnes(FPS_COL_STORE_CONTACT_SITE).Visible = FPS_COL_STORE_CONTACT_SITE_VISIBLE
        Colonnes(FPS_COL_STORE_CONTACT_SITE).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        Colonnes(FPS_COL_STORE_CONTACT_SITE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Colonnes(FPS_COL_STORE_CONTACT_SITE).Locked = True

        'Colonne contenant la valeur par défaut pour ce champ
        Colonnes(FPS_COL_STORE_CONTACT_DEFAULT).HeaderText = ressource.GetString("Header_Default")
        Colonnes(FPS_COL_STORE_CONTACT_DEFAULT).Width = FPS_COLWIDTH_DEFAULT
        Colonnes(FPS_COL_STORE_CONTACT_DEFAULT).Visible = FPS_COL_STORE_CONTACT_DEFAULT_VISIBLE
        ' The default flag is a checkbox and the only column explicitly unlocked here, so it is
        ' the one cell the user can toggle in the grid.
        Colonnes(FPS_COL_STORE_CONTACT_DEFAULT).CellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType
        Colonnes(FPS_COL_STORE_CONTACT_DEFAULT).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Colonnes(FPS_COL_STORE_CONTACT_DEFAULT).Locked = False

        'Colonne contenant la fonction du contact
        Colonnes(FPS_COL_STORE_CONTACT_FUNCTION).HeaderText = ressource.GetString("Header_Function") '"Fonction"
        Colonnes(FPS_COL_STORE_CONTACT_FUNCTION).Width = FPS_COLWIDTH_FUNCTION
        Colonnes(FPS_COL_STORE_CONTACT_FUNCTION).Visible = FPS_COL_STORE_CONTACT_FUNCTION_VISIBLE
        Colonnes(FPS_COL_STORE_CONTACT_FUNCTION).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        ' FUNCTION and DEPARTMENT set no HAlign, so they keep whatever alignment InitSpread
        ' applies.
        Colonnes(FPS_COL_STORE_CONTACT_FUNCTION).Locked = True

        'Colonne contenant le service du contact
        Colonnes(FPS_COL_STORE_CONTACT_DEPARTMENT).HeaderText = ressource.GetString("Header_Department") '"Service"
        Colonnes(FPS_COL_STORE_CONTACT_DEPARTMENT).Width = FPS_COLWIDTH_DEPARTMENT
        Colonnes(FPS_COL_STORE_CONTACT_DEPARTMENT).Visible = FPS_COL_STORE_CONTACT_DEPARTMENT_VISIBLE
        Colonnes(FPS_COL_STORE_CONTACT_DEPARTMENT).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        Colonnes(FPS_COL_STORE_CONTACT_DEPARTMENT).Locked = True
        ' Builds the contact grid from Colonnes with extended selection, so several rows can be
        ' selected at once.
        Call InitSpread(FPS_CONTACT, Colonnes, 0, FarPoint.Win.Spread.OperationMode.ExtendedSelect, 18, True)
        ' The filter spread gets the same column array so each filter cell lines up with its grid
        ' column. InitCombos later replaces the cell types for DEFAULT and DEPARTMENT in its row
        ' 0.
        Call InitSpreadFiltre(FPS_CONTACT_FILTRE, Colonnes)
    End Sub


    '***********************************************************************************************
    'Nom de la procédure : AfficheInfosStore
    'Date de création    : Lundi 29 août 2005
    'Date de modification: /
    'Description         : Affiche les informations d'un fournisseur
    'Paramètres          : /
    '***********************************************************************************************
    Private Sub AfficheInfosStore()
        ' Late-bound loop variable for walking combo items; with Option Strict Off, comparisons on
        ' SelectedValue below are also resolved at run time.
        Dim Element As Object
        Dim SoapError As SoapException
        Dim errfrm As FRM_Erreur
        Try
            ' Store is replaced by a new object fetched with its own IDTiers, so Store must
            ' already hold that ID before this call. Any unsaved values in the old object are
            ' dropped. Only a SoapException is caught. On that error the dialog shows, the method
            ' exits, and Store and the controls stay as they were.
            Store = webStore.getGeneralInfos(Store.IDTiers)
        Catch SoapError
            errfrm = New FRM_Erreur(ressource.GetString("Error_GettingStoreInfo"), _
                                    SoapError.Message + vbCr + SoapError.StackTrace, ressource.GetString("Title_Store"), FRM_Erreur.MessageErreurIcone.Error)
            errfrm.ShowDialog()
            errfrm.Dispose()
            Exit Sub
        End Try

        ' Appends to the current title rather than setting it. A title "Store" with code "S01" and
        ' name "Alpha" becomes "Store -- S01 - Alpha", and a second call would append again.
        Me.Text = Me.Text & " -- " & Store.Code & " - " & Store.Nom

        'Informations générales
        TBX_CODE.Text = Store.Code
        TBX_NAME.Text = Store.Nom
        TBX_MAIN_WEBSITE.Text = Store.SiteWeb
        TBX_NOTE.Text = Store.Commentaire
        CHB_VIRTUALSTORE.Checked = Store.m_VirtualStore
        CHB_EXTRACTION.Checked = Store.m_IncludeILSPartsbaseExtract
        CHB_INVENTORY.Checked = Store.m_IncludeAccountInventory
        tbx_owner.Text = Store.owner


        'Devise
        If Store.IDDevise <> 0 Then
            ' Selects each item in turn and stops when the combo's SelectedValue equals the stored
            ' ID. If no item matches, the last item stays selected. When the ID is 0, the first
            ' item selected by InitCombos is kept.
            For Each Element In CBX_CURRENCY.Items
                CBX_CURRENCY.SelectedItem = Element
                If CBX_CURRENCY.SelectedValue = Store.IDDevise Then
                    Exit For
                End If
            Next
        End If

        'Délai de paiement
        If Store.IDDelaisPaiement <> 0 Then
            ' Same item-by-item search as for the currency, here matching the payment delay ID.
            For Each Element In CBX_DELAY_PAYMENT.Items
                CBX_DELAY_PAYMENT.SelectedItem = Element
                If CBX_DELAY_PAYMENT.SelectedValue = Store.IDDelaisPaiement Then
                    Exit For
                End If
            Next
        End If

        'TVA
        If Store.IDTVA <> 0 Then
            ' Same search, matching the VAT ID.
            For Each Element In CBX_VAT.Items
                CBX_VAT.SelectedItem = Element
                If CBX_VAT.SelectedValue = Store.IDTVA Then
                    Exit For
                End If
            Next
        End If

        'Coordonnées principales
        If Store.CoordPrinc IsNot Nothing Then
            ' Without main coordinates the address boxes keep whatever text they already had.
            TBX_MAIN_ADDRESS_1.Text = Store.CoordPrinc.Adresse1
            TBX_MAIN_ADDRESS_2.Text = Store.CoordPrinc.Adresse2
            TBX_MAIN_ADDRESS_3.Text = Store.CoordPrinc.Adresse3
            TBX_MAIN_ZC.Text = Store.CoordPrinc.ZC
            TBX_MAIN_CITY.Text = Store.CoordPrinc.Ville
            TBX_MAIN_STATE.Text = Store.CoordPrinc.Etat
            TBX_MAIN_PHONE.Text = Store.CoordPrinc.Tel
            TBX_MAIN_FAX.Text = Store.CoordPrinc.Fax
            TBX_MAIN_MAIL.Text = Store.CoordPrinc.Mail
            ' Country is matched with the same selection loop, and only when a country ID is set.
            If Store.CoordPrinc.IDPays <> 0 Then
                For Each Element In CBX_MAIN_COUNTRY.Items
                    CBX_MAIN_COUNTRY.SelectedItem = Element
                    If CBX_MAIN_COUNTRY.SelectedValue = Store.CoordPrinc.IDPays Then
                        Exit For
                    End If
                Next
            End If
        End If

    End Sub
    ''' <summary>
    ''' DisplayAll is passed straight to the contact service together with the filter values.
    ''' </summary>
    Private Sub AfficheInfosContact(Optional ByVal DisplayAll As Boolean = False)
        Dim i As Integer
        Dim ExError As Exception
        Dim ErrForm As FRM_Erreur
        Dim ListeCFiltres() As String
        Dim TotalResults As Integer

        ' Paired with FinAttente at the end. Both service calls below catch their own errors, so
        ' execution normally reaches the closing call.
        Call DebutAttente()

        ' Filter values come from row 0 of the filter sheet and are read before either service
        ' call.
        ListeCFiltres = getTableauFiltre(FPS_CONTACT_FILTRE_Sheet1, False)
        'Compte du nb de résultats sans filtres
        Try
            ' Counts the store's contacts without filters for the "of total" part of the header.
            ' If the call fails, an error shows and TotalResults stays 0 while loading continues.
            TotalResults = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.FPS_CONTACT_STORE, New Integer() {Store.IDTiers}, False, False)
        Catch Ex As Exception
            ErrForm = New FRM_Erreur(ressource.GetString("Error_GettingContactCount"), _
                                     Ex.Message + vbCr + Ex.StackTrace, ressource.GetString("Title_Store"), FRM_Erreur.MessageErreurIcone.Error)
            ErrForm.ShowDialog()
            ErrForm.Dispose()
        End Try
        Try
            ' Catches any exception. On failure Store.Contact is not reassigned, so the contacts
            ' from the previous load are redrawn.
            Store.Contact = webStore.getInfosContact(Store.IDTiers, "STORE_CONTACT", ListeCFiltres, User.IDUser, DisplayAll)
        Catch ExError
            ErrForm = New FRM_Erreur(ressource.GetString("Error_GettingContactsList"), _
                                     ExError.Message + vbCr + ExError.StackTrace, ressource.GetString("Title_Store"), FRM_Erreur.MessageErreurIcone.Error)
            ErrForm.ShowDialog()
            ErrForm.Dispose()
        End Try

        'Affichage
        If Store.Contact IsNot Nothing Then
            ' GetUpperBound(0) is one less than the length, so three contacts give RowCount 3, and
            ' an empty array (upper bound -1) gives 0 rows.
            FPS_CONTACT_Sheet1.RowCount = Store.Contact.GetUpperBound(0) + 1
            ' EtatsContacts is resized to one entry per contact and every entry is reset to
            ' Inchange. Any change states from before the reload are discarded.
            ReDim EtatsContacts(Store.Contact.GetUpperBound(0))
            For i = 0 To Store.Contact.GetUpperBound(0)
                EtatsContacts(i) = Etat.Inchange
                ' Writes the contact's array position into the hidden column that later maps a
                ' sorted row back to Store.Contact.
                FPS_CONTACT_Sheet1.Cells(i, FPS_COL_STORE_CONTACT_INDEX).Value = i
                FPS_CONTACT_Sheet1.Cells(i, FPS_COL_STORE_CONTACT_LASTNAME).Value = Store.Contact(i).Nom
                FPS_CONTACT_Sheet1.Cells(i, FPS_COL_STORE_CONTACT_FIRSTNAME).Value = Store.Contact(i).Prenom
                FPS_CONTACT_Sheet1.Cells(i, FPS_COL_STORE_CONTACT_PHONE).Value = Store.Contact(i).Tel
                FPS_CONTACT_Sheet1.Cells(i, FPS_COL_STORE_CONTACT_MOBILE).Value = Store.Contact(i).Portable
                FPS_CONTACT_Sheet1.Cells(i, FPS_COL_STORE_CONTACT_FAX).Value = Store.Contact(i).Fax
                FPS_CONTACT_Sheet1.Cells(i, FPS_COL_STORE_CONTACT_MAIL).Value = Store.Contact(i).Mail
                FPS_CONTACT_Sheet1.Cells(i, FPS_COL_STORE_CONTACT_DEFAULT).Value = Store.Contact(i).Defaut
                FPS_CONTACT_Sheet1.Cells(i, FPS_COL_STORE_CONTACT_FUNCTION).Value = Store.Contact(i).Fonction
                FPS_CONTACT_Sheet1.Cells(i, FPS_COL_STORE_CONTACT_DEPARTMENT).Value = Store.Contact(i).Departement
                If Store.Contact(i).IDSite <> 0 Then
                    ' A contact linked to a site with an empty site name is shown as the main
                    ' site. When IDSite is 0, the site cell is cleared.
                    If Store.Contact(i).NomSite = "" Then
                        FPS_CONTACT_Sheet1.Cells(i, FPS_COL_STORE_CONTACT_SITE).Value = ressource.GetString("Various_MainSite")
                    Else
                        FPS_CONTACT_Sheet1.Cells(i, FPS_COL_STORE_CONTACT_SITE).Value = Store.Contact(i).NomSite
                    End If
                Else
                    FPS_CONTACT_Sheet1.Cells(i, FPS_COL_STORE_CONTACT_SITE).Value = Nothing
                End If
            Next
        Else
            FPS_CONTACT_Sheet1.RowCount = 0
        End If

        'Affichage du nombre de résultats
        FPS_CONTACT_FILTRE_Sheet1.ColumnHeader.Columns(0).Label = ressource.GetString("Header_Filters") & " " & ressource.GetString("Various_Counter").Replace("%1", CStr(FPS_CONTACT_Sheet1.RowCount)).Replace("%2", CStr(TotalResults))
        Call FinAttente(False)

    End Sub

    ''' <summary>
    ''' Each list loads in its own Try, so a SoapException on one list shows an error and the
    ''' remaining lists still load. Other exception types are not caught here.
    ''' </summary>
    Private Sub InitCombos()
        Dim ds As New DataSet
        Dim SoapEx As SoapException
        Dim ErrForm As FRM_Erreur
        Dim ListeItem As ArrayList

        'Pays
        Try
            ' Only the visible countries are offered. The IDPAYS and LIBELLE columns are mapped by
            ' FillStructureCombo onto items exposing ID and Libelle, which the Display and Value
            ' members name.
            ds = webPays.getListeVisible
            CBX_MAIN_COUNTRY.DisplayMember = "Libelle"
            CBX_MAIN_COUNTRY.ValueMember = "ID"
            CBX_MAIN_COUNTRY.DataSource = FillStructureCombo("IDPAYS", "LIBELLE", ds.Tables(0))
            ' Starts on the first item so that AfficheInfosStore has a selection to keep when the
            ' store has no country.
            CBX_MAIN_COUNTRY.SelectedIndex = 0
        Catch SoapEx
            ErrForm = New FRM_Erreur(ressource.GetString("Error_GettingCountriesList"), _
                                     SoapEx.Message + vbCr + SoapEx.StackTrace, ressource.GetString("Title_CountriesList"), FRM_Erreur.MessageErreurIcone.Error)
            ErrForm.ShowDialog()
            ErrForm.Dispose()
        End Try

        'Délai de paiement
        Try
            ' The payment delays, currencies and VAT rates below come from the same general-data
            ' service, chosen by TypeParametre, and are bound the same way as the countries.
            ds = webGeneralData.getListe(TalvoVia.RSGeneralData.TypeParametre.DELAIS_PAIEMENT)
            CBX_DELAY_PAYMENT.DisplayMember = "Libelle"
            CBX_DELAY_PAYMENT.ValueMember = "ID"
            CBX_DELAY_PAYMENT.DataSource = FillStructureCombo("IDDELAISPAIEMENT", "LIBELLE", ds.Tables(0))
            CBX_DELAY_PAYMENT.SelectedIndex = 0
        Catch SoapEx
            ErrForm = New FRM_Erreur(ressource.GetString("Error_GettingDelaysPaymentList"), _
                                     SoapEx.Message + vbCr + SoapEx.StackTrace, ressource.GetString("Title_DelaysPaymentList"), FRM_Erreur.MessageErreurIcone.Error)
            ErrForm.ShowDialog()
            ErrForm.Dispose()
        End Try

        'Devises
        Try
            ds = webGeneralData.getListe(TalvoVia.RSGeneralData.TypeParametre.DEVISES)
            CBX_CURRENCY.DisplayMember = "Libelle"
            CBX_CURRENCY.ValueMember = "ID"
            CBX_CURRENCY.DataSource = FillStructureCombo("IDDEVISE", "LIBELLE", ds.Tables(0))
            CBX_CURRENCY.SelectedIndex = 0
        Catch SoapEx
            ErrForm = New FRM_Erreur(ressource.GetString("Error_GettingCurrenciesList"), _
                                     SoapEx.Message + vbCr + SoapEx.StackTrace, ressource.GetString("Title_CurrenciesList"), FRM_Erreur.MessageErreurIcone.Error)
            ErrForm.ShowDialog()
            ErrForm.Dispose()
        End Try

        'TVA
        Try
            ds = webGeneralData.getListe(TalvoVia.RSGeneralData.TypeParametre.TVA)
            CBX_VAT.DisplayMember = "Libelle"
            CBX_VAT.ValueMember = "ID"
            CBX_VAT.DataSource = FillStructureCombo("IDTVA", "LIBELLE", ds.Tables(0))
            CBX_VAT.SelectedIndex = 0
        Catch SoapEx
            ErrForm = New FRM_Erreur(ressource.GetString("Error_GettingVATList"), _
                                     SoapEx.Message + vbCr + SoapEx.StackTrace, ressource.GetString("Title_VATList"), FRM_Erreur.MessageErreurIcone.Error)
            ErrForm.ShowDialog()
            ErrForm.Dispose()
        End Try

        'Combo Departement
        Try
            ' The department filter combo uses -1 as its empty entry, so the filter cell starts at
            ' -1, meaning no department filter.
            ComboSpreadContactDepartmentFiltre = New CSpreadCombo(FillStructureCombo("IDDEPARTEMENT", "LIBELLE", webGeneralData.getListe(TalvoVia.RSGeneralData.TypeParametre.DEPARTEMENT).Tables(0)), -1L)
            FPS_CONTACT_FILTRE_Sheet1.Cells(0, FPS_COL_STORE_CONTACT_DEPARTMENT).CellType = ComboSpreadContactDepartmentFiltre
            FPS_CONTACT_FILTRE_Sheet1.Cells(0, FPS_COL_STORE_CONTACT_DEPARTMENT).Value = -1
        Catch SoapEx
            ErrForm = New FRM_Erreur(ressource.GetString("Error_GettingDepartmentsList"), _
                                     SoapEx.Message + vbCr + SoapEx.StackTrace, ressource.GetString("Title_DepartmentsList"), FRM_Erreur.MessageErreurIcone.Error)
            ErrForm.ShowDialog()
            ErrForm.Dispose()
        End Try

        'Combo default contact filtre
        ds = Nothing

        ' Default-flag filter choices: blank (-1) for no filter, "N" (0) and "Y" (1). The values
        ' are Long to match the -1L passed as the combo's empty value.
        ListeItem = New ArrayList
        ListeItem.AddRange(New ListItem() {New ListItem("", -1L), _
                                           New ListItem("N", 0L), _
                                           New ListItem("Y", 1L)})
        ComboSpreadContactDefaultFiltre = New CSpreadCombo(ListeItem, -1L)
        FPS_CONTACT_FILTRE_Sheet1.Cells(0, FPS_COL_STORE_CONTACT_DEFAULT).CellType = ComboSpreadContactDefaultFiltre
        ' -1 selects the blank entry, so the contact list starts unfiltered on the default flag.
        FPS_CONTACT_FILTRE_Sheet1.Cells(0, FPS_COL_STORE_CONTACT_DEFAULT).Value = -1
        ListeItem = Nothing

    End Sub


End Class
