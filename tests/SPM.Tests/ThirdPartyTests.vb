Imports System.Data.SqlClient
Imports System.Reflection
Imports Xunit

''' <summary>
''' Sites, stores, part numbers, kits and the third-party boxes, through their windows as the
''' menus open them, in the main window of a single-station start against the SQL Server stand-in.
''' </summary>
<Collection("Database")>
Public Class ThirdPartyTests
    Implements IDisposable

    ''' <summary>
    ''' Connection details of the shared database fixture; in this class only Scalar reads it,
    ''' through its ConnectionString.
    ''' </summary>
    Private ReadOnly m_db As SqlServerFixture

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this whole start runs before every test, in
    ''' this order: resources, parameters, services, an admin login and the main window. The
    ''' Collection attribute puts the class in the Database collection, whose tests xUnit does not
    ''' run in parallel with each other.
    ''' </summary>
    Public Sub New(ByVal db As SqlServerFixture)
        m_db = db
        SPM.Module1.InitRessources()
        SPM.Module1.LitParametres()
        ' The server value is written to the registry and the parameters are read a second time,
        ' so that the parameters hold it before CreeServices builds the services.
        SPM.Module1.m_SPMRegistryKey.SetValue("URLSERVER", "DEV")
        SPM.Module1.LitParametres()
        SPM.Module1.CreeServices()
        ' If the admin/admin login is refused, the test fails here, before any window exists.
        Assert.True(SPM.Module1.Connecte("admin", "admin"))
        ' Every window the tests open is made an MDI child of this main window, and its menus are
        ' clicked directly, so it must exist and be shown first.
        SPM.Module1.CreeFenetrePrincipale()
        SPM.Module1.m_MDI.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Disposing the main window also disposes the MDI child windows a test left open, so the
        ' next test starts without them.
        SPM.Module1.m_MDI.Dispose()
    End Sub

    Private Function Scalar(ByVal sql As String, ByVal ParamArray values() As Object) As Object
        Using cn As New SqlConnection(m_db.ConnectionString)
            cn.Open()
            Dim cmd As New SqlCommand(sql, cn)
            For i As Integer = 0 To values.Length - 1
                ' AddWithValue takes the SQL type from the runtime type of each value, so an
                ' Integer id binds as int and a String code as nvarchar.
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ' The windows keep their controls and routines Friend/Private: read and called by name.
    Private Shared Function Champ(ByVal o As Object, ByVal nom As String) As Object
        ' Starts at the runtime type and climbs BaseType, because GetField and GetProperty with
        ' NonPublic do not return private members declared on a base class. A field wins over a
        ' property of the same name at each level. IgnoreCase lets a test's name differ in case
        ' from the declaration.
        Dim t As Type = o.GetType()
        Do
            Dim f As FieldInfo = t.GetField(nom, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.IgnoreCase)
            If f IsNot Nothing Then Return f.GetValue(o)
            Dim p As PropertyInfo = t.GetProperty(nom, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.IgnoreCase)
            If p IsNot Nothing Then Return p.GetValue(o, Nothing)
            t = t.BaseType
        Loop
    End Function

    Private Shared Function Appelle(ByVal o As Object, ByVal nom As String, ByVal ParamArray args() As Object) As Object
        ' Looks only on the runtime type, without case folding or argument types, so the name must
        ' match exactly and be unambiguous; an overloaded name makes GetMethod throw
        ' AmbiguousMatchException. Arguments pass in order, and an exception inside the method
        ' comes back wrapped in TargetInvocationException. The result is the method's return value
        ' as Object, or Nothing for a Sub.
        Return o.GetType().GetMethod(nom, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(o, args)
    End Function

    ''' <summary>
    ''' Opens a window of type T the way the menus would. The mode and the id are set by late-bound
    ''' property assignment before Show, so they are in place when the form loads. The tests pass id
    ''' 0 with Creation and an existing id with Modification.
    ''' </summary>
    Private Shared Function Ouvre(Of T As {Form, New})(ByVal mode As SPM_Core.Module1.ModeOuverture, ByVal id As Integer) As T
        Dim f As New T
        CallByName(f, "Mode", CallType.Let, CInt(mode))
        ' Part-number windows take their id in IDPN; every other window opened this way takes it
        ' in IDTiers.
        CallByName(f, If(TypeOf f Is SPM.FRM_PN, "IDPN", "IDTiers"), CallType.Let, id)
        ' The window is made an MDI child of the main window and then shown. DoEvents lets the
        ' messages queued while it shows and loads run before the test reads its controls.
        f.MdiParent = SPM.Module1.m_MDI
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>A pick in a list that a window opened: rows selected, then its Select button.</summary>
    Private Shared Sub Choisit(ByVal ParamArray lignes() As Integer)
        ' The list is taken as the last FRM_Liste among the main window's MDI children, which the
        ' tests expect to be the one the click before just opened.
        Dim liste As SPM.FRM_Liste = SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.FRM_Liste)().Last()
        Dim feuille As FarPoint.Win.Spread.SheetView = CType(Champ(liste, "FPS_LISTE_Sheet1"), FarPoint.Win.Spread.SheetView)
        ' The first row given becomes the active cell, so at least one row is needed: an empty
        ' call fails on lignes(0). Each row is then added to the selection over its first two
        ' columns (row l, column 0, one row, two columns). For example, Choisit(1) selects the
        ' list's second row.
        feuille.SetActiveCell(lignes(0), 1)
        For Each l In lignes
            feuille.AddSelection(l, 0, 1, 2)
        Next
        ' PerformClick runs the Select button's Click handler as a user click would, and DoEvents
        ' lets what that click posted run before the caller reads the result.
        CType(Champ(liste, "BTN_SELECT"), Button).PerformClick()
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub ASiteIsSavedAndReopenedWithItsCombosFilled()
        ' In Creation mode with id 0, the site has no row until EnregistreSite saves it.
        Dim site = Ouvre(Of SPM.FRM_Site)(SPM_Core.Module1.ModeOuverture.Creation, 0)
        CType(Champ(site, "TBX_CODE"), TextBox).Text = "SITEB"
        CType(Champ(site, "TBX_NAME"), TextBox).Text = "Site B"
        Dim devise As ComboBox = CType(Champ(site, "CBX_CURRENCY"), ComboBox)
        ' More than two currencies are required so that index 2 can be chosen. Its SelectedValue
        ' is kept so the reopen can be compared by value.
        Assert.True(devise.Items.Count > 2)
        devise.SelectedIndex = 2
        Dim idDevise As Integer = CInt(devise.SelectedValue)
        ' The save is called by reflection, and its Boolean result must be True.
        Assert.True(CBool(Appelle(site, "EnregistreSite", True)))
        site.Close()

        ' The new id is read back by the code SITEB, so that code must match the row this save
        ' made.
        Dim id As Integer = CInt(Scalar("SELECT IDTIERS FROM TIERS WHERE CODE = 'SITEB'"))
        ' Saving a site must also write exactly one INFOSSITE_PRINT row for it.
        Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM INFOSSITE_PRINT WHERE IDTIERS = @p0", id)))
        ' Reopened in Modification mode with that id, the window must read back the name and
        ' select the same currency by value. It must also fill the main-country combo with more
        ' than one entry.
        site = Ouvre(Of SPM.FRM_Site)(SPM_Core.Module1.ModeOuverture.Modification, id)
        Assert.Equal("Site B", CType(Champ(site, "TBX_NAME"), TextBox).Text)
        Assert.Equal(idDevise, CInt(CType(Champ(site, "CBX_CURRENCY"), ComboBox).SelectedValue))
        Assert.True(CType(Champ(site, "CBX_MAIN_COUNTRY"), ComboBox).Items.Count > 1)
        site.Close()
    End Sub

    <Fact>
    Public Sub AContactWithoutAMailIsListedWithTheOthers()
        ' Contact 9301 has a NULL MAIL, which is the case under test; it is attached to tiers 1
        ' and site 1.
        Scalar("INSERT INTO CONTACT (IDCONTACT, IDTIERS, IDSITE, NOM, PRENOM, MAIL) VALUES (9301, 1, 1, 'NOMAIL', 'Ann', NULL)")
        ' The Contacts menu of the main window opens the contact list as an MDI child, which is
        ' then found as the last FRM_Liste.
        CType(Champ(SPM.Module1.m_MDI, "MNU_CONTACTS"), MenuItem).PerformClick()
        Application.DoEvents()
        Dim liste As SPM.FRM_Liste = SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.FRM_Liste)().Last()
        Dim feuille As FarPoint.Win.Spread.SheetView = CType(Champ(liste, "FPS_LISTE_Sheet1"), FarPoint.Win.Spread.SheetView)
        ' The id cell of every row is read through CInt, and 9301 must be among them; other
        ' contacts in the database stay in the list too.
        Assert.Contains(9301, Enumerable.Range(0, feuille.RowCount).Select(Function(r) CInt(feuille.Cells(r, SPM.Constantes.FPS_COL_LISTECONTACT_IDCONTACT).Value)))
    End Sub

    <Fact>
    Public Sub TwoNewStoresOfASiteAreBothListedAndLinkedToIt()
        Dim site = Ouvre(Of SPM.FRM_Site)(SPM_Core.Module1.ModeOuverture.Creation, 0)
        CType(Champ(site, "TBX_CODE"), TextBox).Text = "SITES2"
        CType(Champ(site, "TBX_NAME"), TextBox).Text = "Site of two stores"
        ' Stores tab > New, each store saved in its window (which then stands in modification) and closed.
        For Each code In {"STS2-1", "STS2-2"}
            ' The store-new entry of the site's stores menu opens an FRM_Store window, taken as
            ' the last one among the MDI children.
            CType(Champ(site, "CTXMNU_STORE_NEW"), MenuItem).PerformClick()
            Application.DoEvents()
            Dim store As SPM.FRM_Store = SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.FRM_Store)().Last()
            CType(Champ(store, "TBX_CODE"), TextBox).Text = code
            CType(Champ(store, "TBX_NAME"), TextBox).Text = "Store " & code
            ' Each store is saved in its own window. Closing that window and pumping messages lets
            ' the site window take the new store into its stores grid before the next store is
            ' made.
            Assert.True(CBool(Appelle(store, "EnregistreStore", True)))
            store.Close()
            Application.DoEvents()
        Next
        Dim stores As FarPoint.Win.Spread.SheetView = CType(Champ(site, "FPS_STORES_Sheet1"), FarPoint.Win.Spread.SheetView)
        ' Assert.Equal compares the array with the names read row by row, so the grid must hold
        ' exactly these two rows, in this order.
        Assert.Equal({"Store STS2-1", "Store STS2-2"}, Enumerable.Range(0, stores.RowCount).Select(Function(r) CStr(stores.Cells(r, SPM.Constantes.FPS_COL_SITE_STORE_NAME).Value)))
        ' The site is saved only after its stores. RELATIONTIERS must then hold two rows of type D
        ' whose IDTIERS1 is the site, one for each store.
        Assert.True(CBool(Appelle(site, "EnregistreSite", True)))
        site.Close()
        Assert.Equal(2L, CLng(Scalar("SELECT COUNT(*) FROM RELATIONTIERS INNER JOIN TIERS ON TIERS.IDTIERS = RELATIONTIERS.IDTIERS1 WHERE TIERS.CODE = 'SITES2' AND RELATIONTIERS.TYPE = 'D'")))
    End Sub

    <Fact>
    Public Sub AStoreIsSavedAndReopenedWithItsCombosFilled()
        Dim store = Ouvre(Of SPM.FRM_Store)(SPM_Core.Module1.ModeOuverture.Creation, 0)
        CType(Champ(store, "TBX_CODE"), TextBox).Text = "STOREB"
        CType(Champ(store, "TBX_NAME"), TextBox).Text = "Store B"
        ' Index 1 of the VAT combo is chosen, and its SelectedValue is kept for the comparison
        ' after the reopen.
        CType(Champ(store, "CBX_VAT"), ComboBox).SelectedIndex = 1
        Dim idTva As Integer = CInt(CType(Champ(store, "CBX_VAT"), ComboBox).SelectedValue)
        ' Changement must be True after the edits, showing that the window tracked them before the
        ' save.
        Assert.True(CBool(Champ(store, "Changement")))
        ' The store is saved with False as its argument, then found again by the code STOREB and
        ' reopened with that id.
        Assert.True(CBool(Appelle(store, "EnregistreStore", False)))
        store.Close()

        Dim id As Integer = CInt(Scalar("SELECT IDTIERS FROM TIERS WHERE CODE = 'STOREB'"))
        store = Ouvre(Of SPM.FRM_Store)(SPM_Core.Module1.ModeOuverture.Modification, id)
        Assert.Equal("Store B", CType(Champ(store, "TBX_NAME"), TextBox).Text)
        Assert.Equal(idTva, CInt(CType(Champ(store, "CBX_VAT"), ComboBox).SelectedValue))
        store.Close()
    End Sub

    <Fact>
    Public Sub TwoContactsOfAStoreEditedOneAfterTheOtherAreBothSaved()
        ' The store is made through its window, so its id comes from that save.
        Dim store = Ouvre(Of SPM.FRM_Store)(SPM_Core.Module1.ModeOuverture.Creation, 0)
        CType(Champ(store, "TBX_CODE"), TextBox).Text = "STOREC"
        CType(Champ(store, "TBX_NAME"), TextBox).Text = "Store C"
        Assert.True(CBool(Appelle(store, "EnregistreStore", False)))
        store.Close()
        Dim id As Integer = CInt(Scalar("SELECT IDTIERS FROM TIERS WHERE CODE = 'STOREC'"))
        ' The two contacts are written by SQL with the fixed ids 9311 and 9312. Both are bound to
        ' the store by @p0, which appears twice in the statement but binds once.
        Scalar("INSERT INTO CONTACT (IDCONTACT, IDTIERS, IDSITE, NOM, PRENOM) VALUES (9311, @p0, 0, 'FIRST', 'Ann'), (9312, @p0, 0, 'SECOND', 'Bea')", id)

        ' On the contacts tab each contact is changed in its window, which saves it at once.
        store = Ouvre(Of SPM.FRM_Store)(SPM_Core.Module1.ModeOuverture.Modification, id)
        ' The contacts tab is selected, and messages are pumped so the window handles the tab
        ' change before its contacts are read.
        CType(Champ(store, "TAB_SITE"), TabControl).SelectedTab = CType(Champ(store, "TAB_CONTACT"), TabPage)
        Application.DoEvents()
        For Each nom In {"FIRST", "SECOND"}
            ' The window's Store.Contact array is read again on each pass, so the second edit
            ' works on the array as it stands after the first ModifierContact. The contact is
            ' found by Nom; a missing name gives index -1, and contacts(-1) throws.
            Dim contacts() As TalvoVia.Third.CContact = CType(Champ(Champ(store, "Store"), "Contact"), TalvoVia.Third.CContact())
            Dim i As Integer = Array.FindIndex(contacts, Function(c) c.Nom = nom)
            contacts(i).Prenom = "Changed"
            ' ModifierContact takes the index and the edited contact. The store window is later
            ' closed with no save of its own, so the count of 2 below shows that both edits
            ' reached CONTACT.
            Appelle(store, "ModifierContact", i, contacts(i))
        Next
        store.Close()
        Assert.Equal(2L, CLng(Scalar("SELECT COUNT(*) FROM CONTACT WHERE IDCONTACT IN (9311, 9312) AND PRENOM = 'Changed'")))
    End Sub

    <Fact>
    Public Sub APartNumberIsSavedWithTheDescriptionPickedAndItsEmptyCodeRefused()
        Dim pn = Ouvre(Of SPM.FRM_PN)(SPM_Core.Module1.ModeOuverture.Creation, 0)
        ' The description button opens a description list, and Choisit(1) picks its second row,
        ' which must be the SEAL description.
        CType(Champ(pn, "BTN_DESCRIPTION"), Button).PerformClick()
        Application.DoEvents()
        Choisit(1)
        Assert.Equal("SEAL", CType(Champ(pn, "TBX_DESCRIPTION"), TextBox).Text)
        Dim erreurs As ErrorProvider = CType(Champ(pn, "ErrorProvider"), ErrorProvider)
        ' With the part number still empty, the mandatory-field check must fail and flag TBX_PN in
        ' the ErrorProvider. It must leave BTN_DESCRIPTION without an error, since a description
        ' was picked. GetError returns an empty string for a control that has no error.
        Assert.False(CBool(Appelle(pn, "VerifChampsObligatoires")))
        Assert.NotEqual("", erreurs.GetError(CType(Champ(pn, "TBX_PN"), Control)))
        Assert.Equal("", erreurs.GetError(CType(Champ(pn, "BTN_DESCRIPTION"), Control)))

        CType(Champ(pn, "TBX_PN"), TextBox).Text = "PNT-200"
        ' Once a part number is typed, the save succeeds.
        Assert.True(CBool(Appelle(pn, "EnregistrePN", False)))
        pn.Close()
        Dim id As Integer = CInt(Scalar("SELECT IDREF FROM REF WHERE PN = 'PNT-200'"))
        ' The row found by PN must carry description id 2, the id behind the row that was picked.
        Assert.Equal(2, CInt(Scalar("SELECT IDDESCRIPTION FROM REF WHERE IDREF = @p0", id)))

        ' Stock > PN > Open reaches the PN branches of the open dialog and opens the part.
        SPM.Module1.m_MDI.openDoc(TalvoVia.TypeDocument.PurchaseNoticeReturned, id, SPM_Core.Module1.ModeOuverture.Modification)
        Application.DoEvents()
        ' openDoc opens a new FRM_PN for the id, taken as the last one. It must show the saved
        ' part number and the description read back.
        Dim rouvert As SPM.FRM_PN = SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.FRM_PN)().Last()
        Assert.Equal("PNT-200", CType(Champ(rouvert, "TBX_PN"), TextBox).Text)
        Assert.Equal("SEAL", CType(Champ(rouvert, "TBX_DESCRIPTION"), TextBox).Text)
        rouvert.Close()
    End Sub

    <Fact>
    Public Sub AKitIsBuiltFromTwoPartsAndListedByTheKitBuilder()
        Dim ids As New List(Of Integer)
        For Each code In {"KTA-1", "KTB-2"}
            ' The next id is MAX(IDREF) + 1, or 1 on an empty table. Each row is inserted before
            ' the next id is read, so the two parts get consecutive ids: with a largest IDREF of
            ' 40 they would be 41 and 42.
            ids.Add(CInt(Scalar("SELECT ISNULL(MAX(IDREF), 0) + 1 FROM REF")))
            Scalar("INSERT INTO REF (IDREF, PN, IDDESCRIPTION, KIT, IDUOMBASE) VALUES (@p0, @p1, 1, 0, 1)", ids.Last(), code)
        Next
        Dim pn = Ouvre(Of SPM.FRM_PN)(SPM_Core.Module1.ModeOuverture.Creation, 0)
        CType(Champ(pn, "TBX_PN"), TextBox).Text = "KTK-3"
        CType(Champ(pn, "BTN_DESCRIPTION"), Button).PerformClick()
        Application.DoEvents()
        Choisit(2)
        CType(Champ(pn, "CHB_KIT"), CheckBox).Checked = True
        ' The kit-add menu opens a part list. Its rows are matched by their first cell, the part
        ' id, so the picks do not depend on where the two new parts sort.
        CType(Champ(pn, "CTXMNU_KIT_ADD"), MenuItem).PerformClick()
        Application.DoEvents()
        Dim liste As SPM.FRM_Liste = SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.FRM_Liste)().Last()
        Dim feuille As FarPoint.Win.Spread.SheetView = CType(Champ(liste, "FPS_LISTE_Sheet1"), FarPoint.Win.Spread.SheetView)
        Dim lignes As New List(Of Integer)
        For r As Integer = 0 To feuille.RowCount - 1
            If ids.Contains(CInt(feuille.Cells(r, 0).Value)) Then lignes.Add(r)
        Next
        Choisit(lignes.ToArray())
        Dim kit As FarPoint.Win.Spread.SheetView = CType(Champ(pn, "FPS_KIT_Sheet1"), FarPoint.Win.Spread.SheetView)
        Assert.Equal(2, kit.RowCount)
        For r As Integer = 0 To 1
            ' The quantity and unit columns come from the form's SAVE_FPS_COL_PN_KIT_QTY and
            ' SAVE_FPS_COL_PN_KIT_UOM fields, not fixed numbers. The rows get quantities 1 and 2,
            ' both in unit 1.
            kit.Cells(r, CInt(Champ(pn, "SAVE_FPS_COL_PN_KIT_QTY"))).Value = r + 1
            kit.Cells(r, CInt(Champ(pn, "SAVE_FPS_COL_PN_KIT_UOM"))).Value = 1
        Next
        Assert.True(CBool(Appelle(pn, "EnregistrePN", False)))
        pn.Close()

        Dim idKit As Integer = CInt(Scalar("SELECT IDREF FROM REF WHERE PN = 'KTK-3'"))
        ' The kit's lines in unit 1 sum to 1 + 2 = 3, so both lines were saved with their
        ' quantities and unit.
        Assert.Equal(3D, CDec(Scalar("SELECT SUM(QTE) FROM KIT WHERE IDKIT = @p0 AND IDUOM = 1", idKit)))
        ' Tools > Kit builder lists it.
        Dim kits As DataTable = SPM.Module1.webPN.getListe("LIST_PNKit", -1, Nothing, SPM.Module1.User.IDUser, False, False, False).Tables(0)
        ' DataTable.Select with the id filter must give exactly one row: the kit appears once in
        ' the kit list read for the signed-in user.
        Assert.Single(kits.Select("IDREF = " & idKit))
    End Sub

    ''' <summary>Parts made by SQL, their ids in the order of their codes.</summary>
    Private Function NouveauxPN(ByVal ParamArray codes() As String) As List(Of Integer)
        ' Uses the same id scheme as the kit test: MAX(IDREF) + 1 is read, then inserted, one code
        ' at a time. The ids are therefore consecutive and in the order of the codes; for example,
        ' two codes after a largest IDREF of 40 give 41 and 42.
        Dim ids As New List(Of Integer)
        For Each code In codes
            ids.Add(CInt(Scalar("SELECT ISNULL(MAX(IDREF), 0) + 1 FROM REF")))
            Scalar("INSERT INTO REF (IDREF, PN, IDDESCRIPTION, KIT, IDUOMBASE) VALUES (@p0, @p1, 1, 0, 1)", ids.Last(), code)
        Next
        Return ids
    End Function

    ''' <summary>The rows of the last list opened whose first cell (the id) is one of ids.</summary>
    Private Shared Function LignesDe(ByVal ids As List(Of Integer)) As Integer()
        Dim liste As SPM.FRM_Liste = SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.FRM_Liste)().Last()
        Dim feuille As FarPoint.Win.Spread.SheetView = CType(Champ(liste, "FPS_LISTE_Sheet1"), FarPoint.Win.Spread.SheetView)
        ' Rows are scanned in sheet order. An empty cell converts to 0 through CInt, so it matches
        ' no new part id. The result feeds Choisit, which needs at least one row.
        Return Enumerable.Range(0, feuille.RowCount).Where(Function(r) ids.Contains(CInt(feuille.Cells(r, 0).Value))).ToArray()
    End Function

    <Fact>
    Public Sub APartsVolumetricWeightsAreWorkedOutInCentimetresFromMillimetresAndInches()
        ' A 10 x 10 x 10 in part of 1 kg in a 600 x 400 x 500 mm box of 1 kg (units by their place in the combos).
        Dim ids As List(Of Integer) = NouveauxPN("VWT-1")
        ' The dimensions, weights and unit indexes are written straight into the part's row. The
        ' window then works out the volumetric weights while it loads the part in Modification
        ' mode.
        Scalar("UPDATE REF SET LONGUEUR = 10, LARGEUR = 10, HAUTEUR = 10, IDUNITEDIM = 5, POIDS = 1, IDUNITEPOIDS = 2, LONGUEURBOITE = 600, LARGEURBOITE = 400, HAUTEURBOITE = 500, IDUNITEDIMBOITE = 0, POIDSBOITE = 1, IDUNITEPOIDSBOITE = 2 WHERE IDREF = @p0", ids(0))
        Dim pn = Ouvre(Of SPM.FRM_PN)(SPM_Core.Module1.ModeOuverture.Modification, ids(0))
        ' 25.4 cm cubed / 6000 and 60 x 40 x 50 cm / 6000.
        Assert.Equal(Format(2.731D, "#0.000"), CType(Champ(pn, "TBX_VOLWEIGHT"), TextBox).Text)
        Assert.Equal(Format(20D, "#0.000"), CType(Champ(pn, "TBX_BOX_VOLWEIGHT"), TextBox).Text)
        pn.Close()
    End Sub

    <Fact>
    Public Sub ASavedPartMadeAKitOfTwoPartsIsSavedAndSavedAgain()
        Dim ids As List(Of Integer) = NouveauxPN("KSA-1", "KSB-2", "KSK-3")
        ' The third part, ids(2), is opened as an existing part and made a kit of the first two.
        Dim pn = Ouvre(Of SPM.FRM_PN)(SPM_Core.Module1.ModeOuverture.Modification, ids(2))
        CType(Champ(pn, "CHB_KIT"), CheckBox).Checked = True
        CType(Champ(pn, "CTXMNU_KIT_ADD"), MenuItem).PerformClick()
        Application.DoEvents()
        Choisit(LignesDe(ids))
        Dim kit As FarPoint.Win.Spread.SheetView = CType(Champ(pn, "FPS_KIT_Sheet1"), FarPoint.Win.Spread.SheetView)
        Dim qte As Integer = CInt(Champ(pn, "SAVE_FPS_COL_PN_KIT_QTY"))
        Assert.Equal(2, kit.RowCount)
        For r As Integer = 0 To 1
            ' With quantities 2 and 3, the kit's lines sum to 5 after the first save.
            kit.Cells(r, qte).Value = r + 2
            kit.Cells(r, CInt(Champ(pn, "SAVE_FPS_COL_PN_KIT_UOM"))).Value = 1
        Next
        ' The part exists: its save is a modification, as is the second save of the same window.
        Assert.True(CBool(Appelle(pn, "EnregistrePN", False)))
        Assert.Equal(5D, CDec(Scalar("SELECT SUM(QTE) FROM KIT WHERE IDKIT = @p0", ids(2))))
        ' The second line goes from 3 to 6 in the same window. After the second save the sum must
        ' be 2 + 6 = 8, so that save replaces the kit's lines; adding to them would give 13.
        kit.Cells(1, qte).Value = 6
        Assert.True(CBool(Appelle(pn, "EnregistrePN", False)))
        pn.Close()
        Assert.Equal(8D, CDec(Scalar("SELECT SUM(QTE) FROM KIT WHERE IDKIT = @p0", ids(2))))
    End Sub

    <Fact>
    Public Sub APartsEditKeptByCancellingTheWarningOfNextIsSavedOnThatPart()
        Dim ids As List(Of Integer) = NouveauxPN("NXC-1", "NXC-2")
        Dim pn = Ouvre(Of SPM.FRM_PN)(SPM_Core.Module1.ModeOuverture.Modification, ids(0))
        ' The ETOPS box is ticked as an unsaved change on the first part.
        CType(Champ(pn, "CHB_ETOPS"), CheckBox).Checked = True
        ' Next, with its unsaved-changes warning cancelled, then the save: every dialog is answered Cancel.
        Using Garde As New System.Windows.Forms.Timer With {.Interval = 500}
            AddHandler Garde.Tick, Sub()
                                       For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                           f.DialogResult = DialogResult.Cancel
                                       Next
                                   End Sub
            Garde.Start()
            ' Next brings up the unsaved-changes warning. Once it is cancelled, the window must
            ' still stand on the first part, checked by the IDRef of its PN object.
            CType(Champ(pn, "BTN_NEXTITEM"), Button).PerformClick()
            Application.DoEvents()
            Assert.Equal(ids(0), CType(Champ(pn, "PN"), TalvoVia.CPN).IDRef)
            ' The save's result is not asserted, and any dialog it raises is also cancelled; the
            ' ETOPS value read from REF afterwards must be true.
            Appelle(pn, "EnregistrePN", False)
        End Using
        pn.Close()
        Assert.True(CBool(Scalar("SELECT ETOPS FROM REF WHERE IDREF = @p0", ids(0))))
    End Sub

    <Fact>
    Public Sub TwoPartsAddedToAVendorsPriceListAreSavedWithTheirPricesAndShownOnReopen()
        ' Parts stocked nowhere: the list declares them in the default store of the user's site.
        Dim ids As List(Of Integer) = NouveauxPN("PLT-X", "PLT-Y")
        ' Vendor 4 is opened in Modification mode, and the price queries below read its catalogue
        ' through CATALOGUE.IDTIERS = 4.
        Dim vendeur = Ouvre(Of SPM.FRM_VENDOR)(SPM_Core.Module1.ModeOuverture.Modification, 4)
        CType(Champ(vendeur, "CTXMNU_PRICELIST_ADD"), MenuItem).PerformClick()
        Application.DoEvents()
        Dim Boites As New List(Of String)
        ' At each tick, every modal form is recorded as the texts of its controls joined by " / ".
        ' Then the first Button in its Controls collection is clicked.
        Using Garde As New Timer With {.Interval = 500}
            ' The question on the parts not located (the one box expected) is answered OK.
            AddHandler Garde.Tick, Sub()
                                       For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                           Boites.Add(String.Join(" / ", f.Controls.Cast(Of Control)().Select(Function(c) c.Text)))
                                           f.Controls.OfType(Of Button)().First().PerformClick()
                                       Next
                                   End Sub
            Garde.Start()
            ' The pick is made inside the Using block, so the timer is still running when the
            ' question appears.
            Choisit(LignesDe(ids))
        End Using
        ' Exactly one box must have come, and the texts of its controls must be exactly OK and
        ' Cancel, in that order.
        Assert.Equal({"OK / Cancel"}, Boites.ToArray())
        Dim prix As FarPoint.Win.Spread.SheetView = CType(Champ(vendeur, "FPS_PRICELIST_Sheet1"), FarPoint.Win.Spread.SheetView)
        Assert.Equal(2, prix.RowCount)
        For r As Integer = 0 To 1
            ' Every row gets condition 1 and currency 2. The unit price is chosen by the row's
            ' part number: 12.5 for PLT-X and 7.25 for the other part.
            prix.Cells(r, SPM.Constantes.FPS_COL_VENDOR_PRICELIST_COND).Value = 1
            prix.Cells(r, SPM.Constantes.FPS_COL_VENDOR_PRICELIST_CURRENCY).Value = 2
            prix.Cells(r, SPM.Constantes.FPS_COL_VENDOR_PRICELIST_UNIT_PRICE).Value = If(CStr(prix.Cells(r, SPM.Constantes.FPS_COL_VENDOR_PRICELIST_PN).Value) = "PLT-X", 12.5D, 7.25D)
        Next
        Assert.True(CBool(Appelle(vendeur, "EnregistreVendor", True)))
        vendeur.Close()
        ' The price is read through the catalogue row that links vendor 4 to the part;
        ' ExecuteScalar gives the PRIX of the first row.
        Const PrixLu As String = "SELECT PRIX FROM PRIXCAT INNER JOIN CATALOGUE ON CATALOGUE.IDCAT = PRIXCAT.IDCAT WHERE CATALOGUE.IDTIERS = 4 AND CATALOGUE.IDREF = @p0"
        Assert.Equal(12.5D, CDec(Scalar(PrixLu, ids(0))))
        Assert.Equal(7.25D, CDec(Scalar(PrixLu, ids(1))))

        ' Reopened, the price list tab reads the lines and their prices.
        vendeur = Ouvre(Of SPM.FRM_VENDOR)(SPM_Core.Module1.ModeOuverture.Modification, 4)
        ' The price list tab is loaded explicitly with AfficheInfosCatalogue before its grid is
        ' read.
        Appelle(vendeur, "AfficheInfosCatalogue", False)
        prix = CType(Champ(vendeur, "FPS_PRICELIST_Sheet1"), FarPoint.Win.Spread.SheetView)
        ' ToDictionary keys the rows by part number and throws if a part appears twice. Vendor 4's
        ' other lines are in the grid too, but only the two keys are checked.
        Dim lus = Enumerable.Range(0, prix.RowCount).ToDictionary(Function(r) CStr(prix.Cells(r, SPM.Constantes.FPS_COL_VENDOR_PRICELIST_PN).Value),
                                                                   Function(r) CDec(prix.Cells(r, SPM.Constantes.FPS_COL_VENDOR_PRICELIST_UNIT_PRICE).Value))
        Assert.Equal(12.5D, lus("PLT-X"))
        Assert.Equal(7.25D, lus("PLT-Y"))
        vendeur.Close()
    End Sub

    <Fact>
    Public Sub ACertificationFilterRefreshOffersToSaveTheCertificationEditsFirst()
        ' A category, a code in it and a certification with that code on IDINFOSFOUR 1, whose
        ' comment is Saved. The three statements run as one batch through Scalar.
        Scalar("INSERT INTO CERTIFFOURCAT (IDCERTIFFOURCAT, LIBELLE) VALUES (9681, 'CERTCAT'); INSERT INTO CERTIFFOURCODE (IDCERTIFFOURCODE, IDCERTIFFOURCAT, LIBELLE) VALUES (9682, 9681, 'CERTCODE'); INSERT INTO FOURCERTIF (IDINFOSFOUR, IDCERTIFFOURCODE, COMMENTAIRE) VALUES (1, 9682, 'Saved')")
        Dim vendeur = Ouvre(Of SPM.FRM_VENDOR)(SPM_Core.Module1.ModeOuverture.Modification, 4)
        ' The certification grid is filled before it is searched.
        Appelle(vendeur, "AfficheInfosCertification", False)
        Dim certifs As FarPoint.Win.Spread.SheetView = CType(Champ(vendeur, "FPS_CERTIFICATION_Sheet1"), FarPoint.Win.Spread.SheetView)
        ' Single finds the one row whose code cell is CERTCODE, and throws if there is none or
        ' more than one.
        Dim ligne As Integer = Enumerable.Range(0, certifs.RowCount).Single(Function(r) CStr(certifs.Cells(r, SPM.Constantes.FPS_COL_VENDOR_CERTIFICATION_CERTIFCODE).Value) = "CERTCODE")
        certifs.Cells(ligne, SPM.Constantes.FPS_COL_VENDOR_CERTIFICATION_COMMENT).Value = "Typed"
        ' The pause after a filter change ends: the save question comes first, and No keeps the grid.
        Dim Boites As New List(Of String)
        Using Garde As New Timer With {.Interval = 500}
            ' For each modal form, this handler records the button texts and clicks the button
            ' whose text, with its & accelerator removed, is No; First throws if the form has no
            ' such button.
            AddHandler Garde.Tick, Sub()
                                       For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                           Dim Boutons = f.Controls.OfType(Of Button)().ToList()
                                           Boites.Add(String.Join(" / ", Boutons.Select(Function(b) b.Text)))
                                           Boutons.First(Function(b) b.Text.Replace("&", "") = "No").PerformClick()
                                       Next
                                   End Sub
            Garde.Start()
            ' The filter timer's Tick handler is called directly, with no sender, instead of
            ' waiting for the form's own timer. Its save question must come up once and is
            ' answered No.
            Appelle(vendeur, "Timer_Certification_Tick", Nothing, EventArgs.Empty)
        End Using
        Assert.Single(Boites)
        ' After No, the typed comment stays in its cell: the grid was not reloaded over it.
        Assert.Equal("Typed", CStr(certifs.Cells(ligne, SPM.Constantes.FPS_COL_VENDOR_CERTIFICATION_COMMENT).Value))
        ' The window is disposed rather than closed, because Dispose raises no closing events
        ' while the grid is still edited.
        vendeur.Dispose()
    End Sub

    <Fact>
    Public Sub ACustomerSavedAfterTheQuotationBoxLoadedIsPickedInIt()
        ' The cache that the customer boxes (TextBoxTiers) read, loaded before the customer exists.
        Dim cache = SPM_Core.CacheTools.Tiers.CCacheTiers.GetInstance(SPM_Core.CacheTools.Tiers.CCacheTiers.typeReload.OnlyOnLoad, TalvoVia.RSCache.typeCacheTiers.Customer)
        ' The cache compares the dates to the second.
        Threading.Thread.Sleep(1100)
        ' The customer is written by SQL: a TIERS row at MAX(IDTIERS) + 1, an INFOSCLIENT row with
        ' the same id, and a TIERSTYPETIERS row for the type whose LIBELLE is C.
        Dim id As Integer = CInt(Scalar("SELECT ISNULL(MAX(IDTIERS), 0) + 1 FROM TIERS"))
        Scalar("INSERT INTO TIERS (IDTIERS, CODE, NOM) VALUES (@p0, 'CUSTPICK', 'Customer pick')", id)
        Scalar("INSERT INTO INFOSCLIENT (IDINFOSCLIENT, IDTIERS) VALUES (@p0, @p0)", id)
        Scalar("INSERT INTO TIERSTYPETIERS (IDTIERS, IDTYPETIERS) SELECT @p0, IDTYPETIERS FROM TYPETIERS WHERE LIBELLE = 'C'", id)
        ' As FRM_CUSTOMER's save does.
        SPM_Core.CacheTools.Tiers.CCacheTiers.CheckDateNextTime(TalvoVia.RSCache.typeCacheTiers.Customers)

        ' idTiers and nom start as "0" and "" and must come back filled, so SearchFromCode writes
        ' them back through its arguments. With UniqueExclusive, the expected return is -1. The
        ' cache was loaded before the insert, so finding the new customer shows it read the table
        ' again after CheckDateNextTime.
        Dim code As String = "CUSTPICK", idTiers As String = "0", nom As String = ""
        Assert.Equal(-1, cache.SearchFromCode(code, idTiers, nom, SPM_Core.CacheTools.Tiers.CCacheTiers.typeSearch.UniqueExclusive))
        Assert.Equal(id.ToString, idTiers)
        Assert.Equal("Customer pick", nom)
    End Sub

    <Fact>
    Public Sub ANewCustomerWithATextDiscountIsRefusedWithoutAnError()
        Dim client = Ouvre(Of SPM.FRM_CUSTOMER)(SPM_Core.Module1.ModeOuverture.Creation, 0)
        CType(Champ(client, "TBX_CODE"), TextBox).Text = "DISCTEXT"
        CType(Champ(client, "TBX_NAME"), TextBox).Text = "Discount text"
        ' With a text discount, the public EnregistreCustomer must return False, not throw. It
        ' must leave no TIERS row with the code.
        CType(Champ(client, "TBX_DISCOUNT"), TextBox).Text = "abc"
        Assert.False(client.EnregistreCustomer(False))
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM TIERS WHERE CODE = 'DISCTEXT'")))
        ' The window is disposed without Close, so no closing events run on the unsaved window.
        client.Dispose()
    End Sub

    <Fact>
    Public Sub AForwarderWhoseCurrencyIsNotListedShowsNoCurrency()
        ' The forwarder is made by SQL with id 9671 in TIERS, INFOSTRANS and TIERSTYPETIERS, with
        ' currency 999 on its TIERS row.
        Scalar("INSERT INTO TIERS (IDTIERS, CODE, NOM, IDDEVISE) VALUES (9671, 'FWDCUR', 'Forwarder currency', 999); INSERT INTO INFOSTRANS (IDINFOSTRANS, IDTIERS) VALUES (9671, 9671); INSERT INTO TIERSTYPETIERS (IDTIERS, IDTYPETIERS) VALUES (9671, 5)")
        Dim transitaire = Ouvre(Of SPM.FRM_ForwardAgent)(SPM_Core.Module1.ModeOuverture.Modification, 9671)
        ' Currency 999 is not in the list: the box shows its blank entry, not the last currency.
        Assert.Equal("", CType(Champ(transitaire, "CBX_CURRENCY"), ComboBox).Text)
        transitaire.Dispose()
    End Sub

End Class
