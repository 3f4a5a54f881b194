Imports System.Data.SqlClient
Imports TalvoVia
Imports Xunit

''' <summary>
''' Stock tools, parameters and users: the windows of the Stock and Parameters menus and
''' the services they call, single station, signed in as the seeded admin, on a part in stock
''' (PN 2301, store 2 of the site 1).
''' </summary>
<Collection("Database")>
Public Class StockToolsTests

    Private ReadOnly m_db As SqlServerFixture

    Public Sub New(ByVal db As SqlServerFixture)
        m_db = db
        SPM.Module1.InitRessources()
        SPM.Module1.LitParametres()
        SPM.Module1.m_SPMRegistryKey.SetValue("URLSERVER", "MONOPOSTE")
        SPM.Module1.LitParametres()
        SPM.Module1.CreeServices()
        Assert.True(SPM.Module1.Connecte("admin", "admin"))
    End Sub

    Private Sub Execute(ByVal sql As String, ByVal ParamArray values() As Object)
        Using cn As New SqlConnection(m_db.ConnectionString)
            cn.Open()
            Dim cmd As New SqlCommand(sql, cn)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>A part received in store 2 on the receipt IdRece, one line a serial number, 2 each.</summary>
    Private Sub Recoit(ByVal IdRef As Integer, ByVal Pn As String, ByVal IdRece As Integer, ByVal ParamArray Lignes() As Object)
        Execute("INSERT INTO REF (IDREF, PN, IDUOMBASE) VALUES (@p0, @p1, 1)", IdRef, Pn)
        Execute("INSERT INTO RECE (IDRECE, NUMDOC, IDSITE, DATERECE) VALUES (@p0, @p1, 1, @p2)", IdRece, "RF-" & IdRece, New Date(2026, 3, 2))
        For i As Integer = 0 To Lignes.Length - 1 Step 2
            Execute("INSERT INTO LGNE (IDLGNE, IDREF, IDRECE, SN, IDDEPOT, IDCOND, IDUOM, QTE, QTEUOMBASE, SELECTION, DISCREPANCY, AVAILABLEFORSALE) VALUES (@p0, @p1, @p2, @p3, 2, 1, 1, 2, 2, 1, 0, 1)", Lignes(i), IdRef, IdRece, Lignes(i + 1))
        Next
    End Sub

    Private Shared Function Lit(Of T As DataSet)(ByVal Donnees As AMS_DBTools.CDatasetBinarySerializer, ByVal Dts As T) As T
        Donnees.ReadDataIntoDataSet(Dts)
        Return Dts
    End Function

    ''' <summary>Shows a window of the Stock menu as the menu does, and hands it to the test.</summary>
    Private Shared Sub AvecFenetre(ByVal Fenetre As Form, ByVal Test As Action(Of Form))
        Try
            Fenetre.Show()
            Application.DoEvents()
            Test(Fenetre)
        Finally
            Fenetre.Dispose()
        End Try
    End Sub

    Private Shared Function Controle(Of T As Control)(ByVal Fenetre As Form, ByVal Nom As String) As T
        Return CType(Fenetre.Controls.Find(Nom, True).Single(), T)
    End Function

    ' Stock analysis: the status of a line follows the receipt line's rule, so "Reserved" keeps the
    ' lines whose whole stock is reserved; a line reserved in part is still available.
    <Fact>
    Public Sub StockAnalysisKeepsTheFullyReservedLinesUnderReserved()
        Recoit(2301, "STA-2301", 2301, 23011, "SA-1", 23012, "SA-2", 23013, "SA-3")
        Execute("INSERT INTO RESESTOCK (IDLGNE, IDLGNCMDCLIENT, QTEUOMBASE, RANG) VALUES (23011, 0, 2, 1)")
        Execute("INSERT INTO RESESTOCK (IDLGNE, IDLGNCMDCLIENT, QTEUOMBASE, RANG) VALUES (23012, 0, 1, 1)")

        Dim Filtre As String = "iddepot = 2 and pn like 'STA-2301%' "
        Dim Reservees As dts_stockAnalysis = Lit(SPM_Core.Module1.rs_Store.getStockAnalysis(Filtre & " and status in ('Reserved')"), New dts_stockAnalysis)
        Dim Toutes As dts_stockAnalysis = Lit(SPM_Core.Module1.rs_Store.getStockAnalysis(Filtre), New dts_stockAnalysis)

        Assert.Equal({"SA-1"}, Reservees.TBL_STOCKANALYSIS.Cast(Of dts_stockAnalysis.TBL_STOCKANALYSISRow)().Select(Function(r) r.sn).ToArray())
        Assert.Equal({"Reserved", "Available", "Available"}, Toutes.TBL_STOCKANALYSIS.Cast(Of dts_stockAnalysis.TBL_STOCKANALYSISRow)().OrderBy(Function(r) r.sn).Select(Function(r) r.STATUS).ToArray())
    End Sub

    ' Stock analysis: the receipt-date filter, as the window writes it, keeps only the lines received
    ' after the date.
    <Fact>
    Public Sub StockAnalysisFiltersOnTheReceiptDate()
        Recoit(2310, "SAD-2310", 2310, 23101, "SAD-1")
        Execute("UPDATE RECE SET DATERECE = @p0 WHERE IDRECE = 2310", New Date(2026, 11, 2))

        Dim Lignes = Function(Apres As Date) Lit(SPM_Core.Module1.rs_Store.getStockAnalysis("iddepot = 2 and pn like 'SAD-2310%' and daterece > '" & Apres & "'"), New dts_stockAnalysis).TBL_STOCKANALYSIS.Count

        Assert.Equal(0, Lignes(New Date(2026, 11, 5)))
        Assert.Equal(1, Lignes(New Date(2026, 10, 30)))
    End Sub

    ' Serial number finder: the received lines whose serial number starts with the text typed.
    <Fact>
    Public Sub TheSerialNumberFinderListsTheLinesOfASerialNumber()
        Recoit(2302, "SNF-2302", 2302, 23021, "SNF-A1", 23022, "SNF-B1")

        Dim Lignes As DTS_SERIALNUMBERFINDER = SPM.Module1.webPN.GetListeSerialNumber("SNF-A", "", False, RSPN.eSerialNumberFinderMode.SN)

        Assert.Equal({"SNF-A1"}, Lignes.TBL_VSERIALNUMBERFINDER.Cast(Of DTS_SERIALNUMBERFINDER.TBL_VSERIALNUMBERFINDERRow)().Select(Function(r) r.SN).ToArray())
        Assert.Equal("RF-2302", Lignes.TBL_VSERIALNUMBERFINDER(0).NUMDOC)
    End Sub

    ' Search vendor from PN: the window's grid shows the vendor found, not empty cells.
    <Fact>
    Public Sub SearchVendorFromPNShowsTheVendorsInItsGrid()
        Recoit(2303, "SVF-2303", 2303, 23031, "SVF-1")
        Execute("INSERT INTO CATALOGUE (IDCAT, IDTIERS, IDREF) VALUES (2303, 4, 2303)")

        AvecFenetre(New SPM.FRM_SearchVendorFromRef, Sub(f)
                                                          Controle(Of TextBox)(f, "tbx_pn").Text = "SVF-2303"
                                                          Controle(Of Button)(f, "btn_refresh").PerformClick()
                                                          Dim Grille As DataGridView = Controle(Of DataGridView)(f, "grid")
                                                          Assert.Equal(1, Grille.Rows.Count)
                                                          Assert.Equal("SVF-2303", Grille.Rows(0).Cells("PnDataGridViewTextBoxColumn").Value)
                                                          Assert.Equal(4, CInt(Grille.Rows(0).Cells("col_idtiers").Value))
                                                      End Sub)
    End Sub

    ' Inventory: the stock of the site's stores as the inventory view asks for it.
    <Fact>
    Public Sub TheInventoryOfASiteHoldsItsStock()
        Recoit(2305, "INV-2305", 2305, 23051, "INV-1")

        Dim Stock As dts_getOutletInventory = Lit(SPM_Core.Module1.rs_Site.getStockInventoryBySite(1, False, New Date(2026, 12, 31)), New dts_getOutletInventory)

        Dim Ligne As DataRow = Stock.Tables(0).Select("PN = 'INV-2305'").Single()
        Assert.Equal(2D, CDec(Ligne("QTY")))
        Assert.Equal("STORE", Ligne("STORE"))
    End Sub

    ' Inventory: the fees of a receipt line count once in the line's total, not once per unit left
    ' (2 at 10 with 6 of fees is 26), by site and by store.
    <Fact>
    Public Sub TheInventoryTotalCountsTheFeesOfALineOnce()
        Recoit(2315, "INF-2315", 2315, 23151, "INF-1")
        Execute("UPDATE LGNE SET PRIX = 10, IDDEVISE = 2 WHERE IDLGNE = 23151")
        Execute("INSERT INTO FRAISLGNE (IDFRAISLGNE, IDLGNE, IDFRAIS, IDDEVISE, VALEUR) VALUES (23151, 23151, 1, 2, '6')")

        For Each Stock As dts_getOutletInventory In {Lit(SPM_Core.Module1.rs_Site.getStockInventoryBySite(1, False, Date.MinValue), New dts_getOutletInventory), Lit(SPM_Core.Module1.rs_Site.getStockInventoryByStore(2, Date.MinValue), New dts_getOutletInventory)}
            Assert.Equal(26D, CDec(Stock.Tables(0).Select("PN = 'INF-2315'").Single()("TOTAL")))
        Next
    End Sub

    ' Discrepancy manager: the discrepancies of the receipt lines (grid 2162), open ones and those
    ' approved by quality apart.
    <Fact>
    Public Sub TheDiscrepancyManagerFiltersOpenAndApprovedDiscrepancies()
        Recoit(2306, "DIS-2306", 2306, 23061, "DIS-1", 23062, "DIS-2")
        Execute("INSERT INTO DISCREPANCY (IDDISCREPANCY, NUMDOC, DATEDISCREPANCY, IDLGNE) VALUES (23061, 'DIS-23061', @p0, 23061)", New Date(2026, 3, 3))
        Execute("INSERT INTO DISCREPANCY (IDDISCREPANCY, NUMDOC, DATEDISCREPANCY, DATECORRECTION, IDLGNE) VALUES (23062, 'DIS-23062', @p0, @p0, 23062)", New Date(2026, 3, 4))
        Execute("INSERT INTO DISCREPANCY_QUALITY (IDDISCREPANCY, DATECLOTUREQUALITY, IDUSERQUALITY) VALUES (23062, @p0, 1)", New Date(2026, 3, 5))

        Dim Liste = Function(Ouvertes As Boolean, Approuvees As Boolean) Lit(SPM_Core.Module1.rs_PN.getDiscrepancyManager(1, New Date(2026, 3, 1), New Date(2026, 3, 31), Ouvertes, 0, 0, Approuvees), New dts_discrepancyManager) _
            .Tables("TBL_GET_DISCREPANCY").Select("pn = 'DIS-2306'", "DISCREPANCY").Select(Function(r) CStr(r("DISCREPANCY"))).ToArray()

        Assert.Equal({"DIS-23061", "DIS-23062"}, Liste(False, False))
        Assert.Equal({"DIS-23061"}, Liste(True, False))
        Assert.Equal({"DIS-23062"}, Liste(False, True))
    End Sub

    ' Package receipt: the lines of the site's purchase orders still to receive (grid 2205), by the
    ' start of the PO number, with what remains.
    <Fact>
    Public Sub PackageReceiptListsThePOLinesStillToReceive()
        Execute("INSERT INTO REF (IDREF, PN, IDUOMBASE) VALUES (2307, 'PKG-2307', 1)")
        Execute("INSERT INTO CMDFOUR (IDCMDFOUR, IDFOUR, NUMDOC, IDSITE, DATECMD) VALUES (2307, 4, 'PO-2307', 1, @p0)", New Date(2026, 3, 1))
        Execute("INSERT INTO LGNCMDFOUR (IDLGNCMDFOUR, IDCMDFOUR, IDREF, QTE, IDUOM, SELECTION) VALUES (23071, 2307, 2307, 5, 1, 1)")
        Execute("INSERT INTO LGNCMDFOUR (IDLGNCMDFOUR, IDCMDFOUR, IDREF, QTE, IDUOM, SELECTION) VALUES (23072, 2307, 2307, 1, 1, 1)")
        Execute("INSERT INTO LGNE (IDLGNE, IDREF, IDLGNCMDFOUR, IDDEPOT, QTE, QTEUOMBASE, SELECTION) VALUES (23071, 2307, 23071, 2, 2, 2, 1)")
        Execute("INSERT INTO LGNE (IDLGNE, IDREF, IDLGNCMDFOUR, IDDEPOT, QTE, QTEUOMBASE, SELECTION) VALUES (23072, 2307, 23072, 2, 1, 1, 1)")

        Dim Lignes As dts_unpacking = Lit(SPM_Core.Module1.rs_Receipt.getUnpacking(1, "PO-23"), New dts_unpacking)

        Dim Ligne As DataRow = Lignes.Tables("TBL_REMINDER").Rows.Cast(Of DataRow)().Single()
        Assert.Equal("PO-2307", Ligne("PO#"))
        Assert.Equal(3D, CDec(Ligne("QTY_OUTSTANDING")))
    End Sub

    ' Number formats: a counter changed in the window is saved and read again.
    <Fact>
    Public Sub ANumberFormatsCounterIsSavedAndReadAgain()
        Dim Compteurs As DTS_formatTypeCompteur = SPM_Core.Module1.rs_DocType.getFormatTypeCompteur()
        Dim Compteur = Compteurs.TBL_FORMATTYPECOMPTEUR.Cast(Of DTS_formatTypeCompteur.TBL_FORMATTYPECOMPTEURRow)().Single(Function(r) r.IDFORMAT = 2 AndAlso r.RANG = 1)
        Compteur.VALEUR = "41"
        Compteur.NBDIGIT = 5
        Dim Modifies As New DTS_formatTypeCompteur
        Modifies.Merge(Compteurs.GetChanges())

        SPM_Core.Module1.rs_DocType.saveNumdocFormat(New DTS_SousTypeDoc, New DTS_format, Modifies, New DTS_formatTypeCompteur, SPM.Module1.User.IDUser)

        Dim Relu = SPM_Core.Module1.rs_DocType.getFormatTypeCompteur().TBL_FORMATTYPECOMPTEUR.Cast(Of DTS_formatTypeCompteur.TBL_FORMATTYPECOMPTEURRow)().Single(Function(r) r.IDFORMAT = 2 AndAlso r.RANG = 1)
        Assert.Equal("41", Relu.VALEUR)
        Assert.Equal(5, Relu.NBDIGIT)
    End Sub

    ' Number formats: the window shows the sub-types' labels translated; a root edited there is saved
    ' without them, so the RFQ's format is still found by its sub-type and numbers in the new root.
    <Fact>
    Public Sub ANumberFormatsRootIsSavedWithoutTheTranslatedLabel()
        Dim SousTypes As DTS_SousTypeDoc = SPM_Core.Module1.rs_DocType.getSousTypeDoc()
        SPM.CDatasetTranslator.getInstance.translate(SousTypes.TBL_SOUSTYPEDOC, SousTypes.TBL_SOUSTYPEDOC.libelleColumn.ColumnName)
        SousTypes.AcceptChanges()
        Dim RFQ = SousTypes.TBL_SOUSTYPEDOC.Cast(Of DTS_SousTypeDoc.TBL_SOUSTYPEDOCRow)().Single(Function(r) r.libelle = "RFQ")
        Dim Racine As String = RFQ.racine
        RFQ.racine = "RFQ26-"
        Dim Modifies As New DTS_SousTypeDoc
        Modifies.Merge(SousTypes.GetChanges())
        Try
            SPM_Core.Module1.rs_DocType.saveNumdocFormat(Modifies, New DTS_format, New DTS_formatTypeCompteur, New DTS_formatTypeCompteur, SPM.Module1.User.IDUser)

            Dim Format As DataTable = SPM.Module1.webDocType.getFormatSubTypeDoc("ORD", "BD_RFQ", 1).Tables(0)
            Assert.StartsWith("RFQ26-", SPM.Module1.webDocType.getNextDocNumber(CInt(Format.Rows(0)("IDFORMAT")), True))
        Finally
            Execute("UPDATE SOUSTYPEDOC SET LIBELLE = 'BD_RFQ', RACINE = @p0 WHERE IDSOUSTYPEDOC = @p1", Racine, RFQ.idsoustypedoc)
        End Try
    End Sub

    ' UOMs: a new UOM takes a base unit among those the window offers (the seeded EA) and a
    ' coefficient, and reads them again.
    <Fact>
    Public Sub ANewUOMTakesABaseUnitAndACoefficient()
        Dim Bases As DataTable = SPM.Module1.webGeneralData.getListeUOM().Tables(0)
        Dim UOM As New CUOMBase
        UOM.Libelle = "BOX2311"
        UOM.Unite = CInt(Bases.Select("libelle = 'EA'").Single()("iduom"))
        UOM.Coef = 12

        Assert.Equal(0, SPM.Module1.webGeneralData.saveUOM(UOM, SPM.Module1.User.IDUser))

        Dim Lu As CUOMBase = SPM.Module1.webGeneralData.getUOM(UOM.IDUOM)
        Assert.Equal(UOM.Unite, Lu.Unite)
        Assert.Equal(12D, Lu.Coef)
    End Sub

    ' Reminders, origin "All": the reminders of the purchase orders of every site and vendor.
    <Fact>
    Public Sub TheRemindersOfAllOriginsAreListed()
        Execute("INSERT INTO CMDFOUR (IDCMDFOUR, IDFOUR, NUMDOC, IDSITE, IDSTATUT, DATECMD) VALUES (23121, 4, 'PO-23121', 1, 30, @p0), (23122, 23122, 'PO-23122', 23122, 30, @p0)", New Date(2026, 3, 1))
        Execute("INSERT INTO LGNCMDFOUR (IDLGNCMDFOUR, IDCMDFOUR, IDREF, QTE, IDUOM, SELECTION) VALUES (23121, 23121, 0, 2, 1, 1), (23122, 23122, 0, 3, 1, 1)")
        Execute("INSERT INTO REMINDER (IDLGNCMDFOUR, OK, DATERAPPEL) VALUES (23121, 0, @p0), (23122, 0, @p0)", New Date(2026, 3, 20))

        Dim Rappels As dts_reminder = Lit(SPM_Core.Module1.rs_PO.loadReminderByAll(), New dts_reminder)

        Assert.Equal({"PO-23121", "PO-23122"}, Rappels.Tables("TBL_REMINDER").Select("numdoc LIKE 'PO-2312%'", "numdoc").Select(Function(r) CStr(r("numdoc"))).ToArray())
    End Sub

    ' Exclusivity and compensation rates: saved as their windows send them, and read again.
    <Fact>
    Public Sub ExclusivityAndCompensationRatesAreSavedAndReadAgain()
        Dim Exclusivites As New DataSet
        Exclusivites.Tables.Add("exclu")
        Exclusivites.Tables(0).Columns.Add("IDTIERS_CUSTOMER", GetType(Integer))
        Exclusivites.Tables(0).Columns.Add("IDTIERS_OUTLET", GetType(Integer))
        Exclusivites.Tables(0).Rows.Add(3, 1)
        SPM_Core.Module1.rs_Site.saveCustomerExclusivite(Exclusivites)
        Assert.Equal(1, SPM_Core.Module1.rs_Site.getExclusiviteClientList().Tables(0).Select("IDTIERS_CUSTOMER = 3 AND IDTIERS_OUTLET = 1").Length)

        Execute("UPDATE INFOSSITE SET ISDISTRIBUTOR = 1 WHERE IDTIERS = 1")
        Try
            Dim Taux As New DataSet
            Taux.Tables.Add()
            Taux.Tables(0).Columns.Add("IDTIERS_DISTRIBUTOR", GetType(Integer))
            Taux.Tables(0).Columns.Add("IDTIERS_DEPOT", GetType(Integer))
            Taux.Tables(0).Columns.Add("TAUX", GetType(Decimal))
            Taux.Tables(0).Columns.Add("IDMODECOMPENSATION", GetType(Integer))
            Taux.Tables(0).Rows.Add(1, 2, 0.125D, 1)
            SPM_Core.Module1.rs_Site.saveCompensations(Taux)

            Dim Ligne As DataRow = SPM_Core.Module1.rs_Site.getCompensationRate().Tables(0).Select("idtiers = 1 AND idtiers_depot = 2").Single()
            Assert.Equal(12.5D, CDec(Ligne("taux")))
        Finally
            Execute("UPDATE INFOSSITE SET ISDISTRIBUTOR = 0 WHERE IDTIERS = 1")
            Execute("DELETE FROM COMPENSATIONRATE")
        End Try
    End Sub

    ' Users: a new group given the creation of quotations, a new user in it, who signs in with the
    ' group's rights: quotations may be created, purchase orders only viewed.
    <Fact>
    Public Sub ANewUserSignsInWithTheRightsOfHisNewGroup()
        Dim IdGroupe As Integer = SPM.Module1.webGroup.save("Stock 2309", SPM.Module1.User.IDUser)
        Dim Droits As DataSet = SPM.Module1.webGroup.getRights(IdGroupe)
        Droits.Tables("CATEGORIES").Select("LIBELLE = 'Category_Quotation'").Single()("CREER") = True
        SPM.Module1.webGroup.modifyRight(IdGroupe, Droits.GetChanges())

        Dim Utilisateur As New CUser
        Utilisateur.Nom = "Garnier"
        Utilisateur.Prenom = "Lea"
        Utilisateur.Login = "lgarnier2309"
        ' The client's digest of "admin" (db/README.md), as FRM_User stores a typed password.
        Utilisateur.Password = "8C6976E5B5410415BDE908BD4DEE15DFB167A9C873FC4BB8A81F6F2AB448A918"
        Utilisateur.IDGroupe = IdGroupe
        Utilisateur.Active = True
        Utilisateur.Sites = New Integer() {1}
        Assert.True(SPM.Module1.webUser.save(Utilisateur, SPM.Module1.User.IDUser) > 0)

        Assert.True(SPM.Module1.Connecte("lgarnier2309", "admin"))
        Assert.Equal(IdGroupe, SPM.Module1.User.IDGroupe)
        Dim Categories As DataTable = SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES")
        Dim Quotation As DataRow = Categories.Select("LIBELLE = 'Category_Quotation'").Single()
        Dim PO As DataRow = Categories.Select("LIBELLE = 'Category_PO'").Single()
        Assert.True(CBool(Quotation("CREER")) AndAlso CBool(Quotation("CONSULTER")))
        Assert.True(CBool(PO("CONSULTER")))
        Assert.False(CBool(PO("CREER")))
    End Sub

End Class
