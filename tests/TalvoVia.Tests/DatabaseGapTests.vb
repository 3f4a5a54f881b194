Imports Xunit

''' <summary>
''' What the database of db/ must hold for the saves, rights, numbers, procedures and SQL that the
''' windows send through TalvoVia's services.
''' </summary>
<Collection("Database")>
Public Class DatabaseGapTests

    Private ReadOnly m_db As SqlServerFixture

    Public Sub New(ByVal db As SqlServerFixture)
        m_db = db
    End Sub

    ' CTable.save and modify write [USER] and DATE beside the columns of each list.
    <Fact>
    Public Sub GeneralDataAndGroupsSaveAndShowAgain()
        Dim rs As New RSGeneralData
        Dim types As RSGeneralData.TypeParametre() = { _
            RSGeneralData.TypeParametre.ATAChapter, RSGeneralData.TypeParametre.Certification, RSGeneralData.TypeParametre.CertifType, _
            RSGeneralData.TypeParametre.Cond, RSGeneralData.TypeParametre.Cost, RSGeneralData.TypeParametre.CustomTariffHeading, _
            RSGeneralData.TypeParametre.DelayPayment, RSGeneralData.TypeParametre.Description, RSGeneralData.TypeParametre.Documentation, _
            RSGeneralData.TypeParametre.Trace, RSGeneralData.TypeParametre.Effectivity, RSGeneralData.TypeParametre.Family, _
            RSGeneralData.TypeParametre.ImportLicence, RSGeneralData.TypeParametre.Localisation, RSGeneralData.TypeParametre.Maintenance, _
            RSGeneralData.TypeParametre.MilitarySpec, RSGeneralData.TypeParametre.ModePayment, RSGeneralData.TypeParametre.NATOSpec, _
            RSGeneralData.TypeParametre.OtherSpec, RSGeneralData.TypeParametre.Reliability, RSGeneralData.TypeParametre.Job, _
            RSGeneralData.TypeParametre.VAT, RSGeneralData.TypeParametre.Department, RSGeneralData.TypeParametre.TypeAlternate}
        For Each t In types
            Dim id As Integer = rs.save(t, "New " & t.ToString(), 1)
            Assert.Equal(0, rs.modify(t, id, "Kept " & t.ToString(), 1))
            Dim liste As DataTable = rs.getListe(t).Tables(0)
            Assert.True(liste.Select(liste.Columns(0).ColumnName & " = " & id & " AND " & liste.Columns(1).ColumnName & " = 'Kept " & t.ToString() & "'").Length = 1, t.ToString())
        Next
        For Each t In {RSGeneralData.TypeParametre.Incoterm, RSGeneralData.TypeParametre.Cond, RSGeneralData.TypeParametre.Commentaire, RSGeneralData.TypeParametre.VendorCategory}
            Assert.True(rs.saveDoubleElement(t, "D" & CInt(t), "Second " & t.ToString(), 1) > 0, t.ToString())
        Next

        Dim groups As New RSGroup
        Dim idGroup As Integer = groups.save("Buyers", 1)
        groups.modify(idGroup, "Senior buyers", 1)

        Assert.Equal(1, groups.getListe().Tables(0).Select("IDGROUPE = " & idGroup & " AND LIBELLE = 'Senior buyers'").Length)
    End Sub

    ' The quotation window takes its number as CNumdocTool.getNumdoc does: the site's format, then the next number.
    <Fact>
    Public Sub ASecondQuotationGetsTheNumberAfterTheFirst()
        Dim rs As New RSDocType
        Dim idFormat As Integer = CInt(rs.getFormatSubTypeDoc("ORD", "BD_Quotation", 1).Tables(0).Rows(0)(0))

        Dim first As String = rs.getNextDocNumber(idFormat, False)
        Dim second As String = rs.getNextDocNumber(idFormat, False)

        Assert.Matches("^QTN-\d{6}$", first)
        Assert.Equal("QTN-" & (CInt(first.Substring(4)) + 1).ToString("000000"), second)
    End Sub

    ' The customer invoice window shows its root and counter (getRacineNumdoc); its save takes getNextDocNumber: the same number.
    <Fact>
    Public Sub AnInvoiceNumberReadsTheSameInTheWindowAndOnSave()
        Dim shown As RSCustomerInvoice.CInvoiceNumDoc = New RSCustomerInvoice().getRacineNumdoc(1, False, 0)
        Dim rs As New RSDocType
        Dim idFormat As Integer = CInt(rs.getFormatSubTypeDoc("ORD", "BD_CustomerInvoice", 1).Tables(0).Rows(0)(0))

        Assert.Equal("CI-", shown.racine)
        Assert.Equal(shown.racine & shown.NumericField, rs.getNextDocNumber(idFormat, True))
    End Sub

    ' (SELECT ...) UNION (SELECT ...): the base unit of the part and its other units.
    <Fact>
    Public Sub APartListsItsUnitsOfMeasure()
        Execute(m_db, "INSERT INTO REF (IDREF, PN, IDUOMBASE, UNITCANBESPLIT) VALUES (9191, 'UOM-PN', 1, 0)")
        Execute(m_db, "INSERT INTO UOM (IDUOM, LIBELLE, COEF) VALUES (9192, 'BOX', 12)")
        Execute(m_db, "INSERT INTO UOMPN (IDREF, IDUOM, VALEUR, DIVISIBLE) VALUES (9191, 9192, '12', 1)")
        Dim dba As New AMS_DBTools.CDBAccess
        dba.openBase()
        Try
            Dim pn As New CPN
            pn.setAccesBD(dba)
            pn.IDRef = 9191

            Dim uoms As DataTable = pn.GetListeUOM().Tables(0)

            Assert.Equal(2, uoms.Rows.Count)
            Assert.Equal("12", CStr(uoms.Select("IDUOM = 9192")(0)("VALEUR")))
        Finally
            dba.closeBase()
        End Try
    End Sub

    ' INSERT INTO PREFSPREAD(...) (SELECT ...): a new user gets the default columns of every grid.
    <Fact>
    Public Sub ANewUserSavesWithTheDefaultGridColumns()
        Dim user As New CUser
        user.Nom = "Moreau"
        user.Prenom = "Luc"
        user.Login = "lmoreau"
        user.Password = "x"
        user.IDGroupe = 1
        user.Sites = New Integer() {1}

        Dim id As Integer = New RSUser().save(user, 1)

        Assert.Equal("lmoreau", CStr(Scalar(m_db, "SELECT LOGIN FROM UTILISATEUR WHERE IDUTILISATEUR = @p0", id)))
        Assert.Equal(CInt(Scalar(m_db, "SELECT COUNT(*) FROM SPREADCOLONNE LEFT JOIN SPREAD ON SPREAD.IDSPREAD = SPREADCOLONNE.IDSPREAD WHERE SPREAD.NEW IS NULL")), _
                     CInt(Scalar(m_db, "SELECT COUNT(*) FROM PREFSPREAD WHERE IDUTILISATEUR = @p0", id)))
    End Sub

    ' Module_UserRights looks a right up by name (and category): a right without a row grants nothing.
    <Fact>
    Public Sub TheAdminGroupHoldsTheRightsTheWindowsCheck()
        Dim rights As DataSet = New RSGroup().getRights(1)
        Dim checked As String(,) = { _
            {"Category_Parameters", "Right_CustomerExclusivityManager"}, {"Category_Parameters", "Right_CompensationRateManager"}, _
            {"Category_Parameters", "Right_DocType"}, {"Category_PN", "Right_Pictures"}, {"Category_PO", "Right_Reminder"}, _
            {"Category_Customer", "Right_Lock"}, {"Category_StockInformation", "Right_BinNumber"}, {"Category_StockInformation", "Right_ILS"}}
        For i As Integer = 0 To checked.GetLength(0) - 1
            Dim category As DataRow = rights.Tables("CATEGORIES").Select("LIBELLE = '" & checked(i, 0) & "'").Single()
            Dim right As DataRow = category.GetChildRows("Categories").Single(Function(r) CStr(r("LIBELLE")) = checked(i, 1))
            Assert.True(CBool(right("MODIFIER")) AndAlso CBool(right("CREER")) AndAlso CBool(category("CONSULTER")), checked(i, 1))
        Next
    End Sub

    ' The procedure GET_SEARCH_VENDOR_FROM_PN: the vendors whose catalogue holds a part number like the one typed.
    <Fact>
    Public Sub SearchVendorFromPNFindsTheVendorsOfAPart()
        Execute(m_db, "INSERT INTO REF (IDREF, PN) VALUES (9193, 'SVP-100-A')")
        Execute(m_db, "INSERT INTO CATALOGUE (IDCAT, IDTIERS, IDREF) VALUES (9193, 4, 9193)")
        Dim dts As New DTS_SearchVendorFromPN

        Call New RSPN().getVendorFromPN("SVP-100").ReadDataIntoDataSet(dts)

        Dim found As DTS_SearchVendorFromPN.GET_SEARCH_VENDOR_FROM_PNRow = dts.GET_SEARCH_VENDOR_FROM_PN.Rows.Cast(Of DTS_SearchVendorFromPN.GET_SEARCH_VENDOR_FROM_PNRow)().Single()
        Assert.Equal("SVP-100-A", found.pn)
        Assert.Equal(4, found.idtiers)
    End Sub

    ' The view VDETAILBINNUMBER: a bin holding stock is used and shows its PN and store; an empty bin lists only with the unused ones.
    <Fact>
    Public Sub BinNumbersListWithTheirUse()
        Execute(m_db, "INSERT INTO REF (IDREF, PN) VALUES (9194, 'BIN-PN')")
        Execute(m_db, "INSERT INTO LOCALISATION (IDLOCALISATION, LIBELLE) VALUES (9194, 'ZB-01')")
        Execute(m_db, "INSERT INTO LOCALISATION (IDLOCALISATION, LIBELLE) VALUES (9195, 'ZB-02')")
        Execute(m_db, "INSERT INTO STOCK (IDDEPOT, IDREF, IDLOCALISATION, QTESTOCK, QTECMD) VALUES (2, 9194, 9194, 3, 0)")
        Dim used As New DTS_VDETAILBINNUMBER
        Dim all As New DTS_VDETAILBINNUMBER

        Call New RSStore().getBinNumber("ZB-", False).ReadDataIntoDataSet(used)
        Call New RSStore().getBinNumber("ZB-", True).ReadDataIntoDataSet(all)

        Dim bin As DTS_VDETAILBINNUMBER.VDETAILBINNUMBERRow = used.VDETAILBINNUMBER.Rows.Cast(Of DTS_VDETAILBINNUMBER.VDETAILBINNUMBERRow)().Single()
        Assert.Equal("BIN-PN", bin.PN)
        Assert.Equal(CStr(Scalar(m_db, "SELECT NOM FROM TIERS WHERE IDTIERS = 2")), bin.LIBELLE_DEPOT)
        Assert.Equal(2, all.VDETAILBINNUMBER.Rows.Count)
    End Sub

    ' The statistics procedures of the vendor analysis: one count per vendor and month of the year.
    <Fact>
    Public Sub VendorAnalysisCountsThePurchaseOrdersOfEachMonth()
        Execute(m_db, "INSERT INTO CMDFOUR (IDCMDFOUR, IDFOUR, IDSITE, DATECMD) VALUES (9196, 4, 1, @p0)", New Date(2019, 3, 4))
        Execute(m_db, "INSERT INTO CMDFOUR (IDCMDFOUR, IDFOUR, IDSITE, DATECMD) VALUES (9197, 4, 1, @p0)", New Date(2019, 3, 20))
        Dim dts As New DTS_POPerVendor

        Call New RSFreeRequest().getPOPerVendor(2019, 1).ReadDataIntoDataSet(dts)

        Dim vendor As DataRow = dts.STAT_POPERFOUR.Rows.Cast(Of DataRow).Single()
        Assert.Equal(2, CInt(vendor("03")))
        Assert.Equal(2, CInt(vendor("TOTAL")))
    End Sub

    ' Grid 2116 and its view: the customer credit notes of the accounting lists.
    <Fact>
    Public Sub CustomerCreditNotesAreListed()
        Execute(m_db, "INSERT INTO FACTURE (IDFACTURE, IDTYPEFACTURE, NUMDOC, IDTIERS, IDSTATUT) VALUES (9198, 3, 'CNC-T1', 3, 61)")
        Dim dts As New dts_listeCNC

        Call New RSCustomerInvoice().getListeCNC(PeldeRex.eModeLoading.All).datasetBinary.ReadDataIntoDataSet(dts)

        Assert.Equal("CNC-T1", dts.TBL_VLIST_CNC.Rows.Cast(Of dts_listeCNC.TBL_VLIST_CNCRow)().Single().NUMDOC)
    End Sub

    ' A grid save (CDataSetAdapter) writes its TOSAVE columns and [USER], [DATE]: the justification of a late PO line.
    <Fact>
    Public Sub ALatePOLineKeepsItsJustification()
        Dim dts As New dts_stat_supplier_delay
        Dim row As dts_stat_supplier_delay.TBL_lgncmdfour_delayRow = dts.TBL_lgncmdfour_delay.NewTBL_lgncmdfour_delayRow()
        row.idlgncmdfour = 9199
        row.DELAY_JUSTIFIED = True
        row.COMMENT = "Strike at the carrier"
        dts.TBL_lgncmdfour_delay.AddTBL_lgncmdfour_delayRow(row)

        Call New RSVendor().saveSupplierLeadtimeAnalysis(1, dts)

        Assert.Equal("Strike at the carrier", CStr(Scalar(m_db, "SELECT COMMENT FROM LGNCMDFOUR_DELAY WHERE IDLGNCMDFOUR = 9199")))
    End Sub

    ' FRM_POStatus saves a customer's column choices again over the row that it saved before.
    <Fact>
    Public Sub ThePOStatusColumnsOfACustomerSaveAgainWithThePaymentReceived()
        Dim rs As New RSRequisition
        Dim colonnes As New CPOStatusColonnes
        colonnes.m_idTiers = 6458
        colonnes.m_paiementRcvd = True
        rs.savePOStatusOptions(colonnes)

        colonnes.m_paiementRcvd = False
        rs.savePOStatusOptions(colonnes)

        Assert.False(rs.loadPOStatusOptions(6458).m_paiementRcvd)
    End Sub

    ' Grid 3541 and its view, read by the vendor certifications window: a certificate that expires in 30 days has 30 days left.
    <Fact>
    Public Sub AVendorCertificateCountsTheDaysLeftBeforeItExpires()
        Execute(m_db, "INSERT INTO INFOSFOUR (IDINFOSFOUR, IDTIERS) VALUES (9201, 9201)")
        Execute(m_db, "INSERT INTO FOURCERTIF (IDINFOSFOUR, IDCERTIFFOURCODE, DATEFIN) VALUES (9201, 1, @p0)", Date.Today.AddDays(30))
        Dim dts As New dts_vendorCertifications

        Call New RSVendor().getVendorCertifications().ReadDataIntoDataSet(dts)

        Assert.Equal(30, dts.TBL_INFOSFOUR.Single(Function(r) r.IDTIERS = 9201).NBJOUR_BEFORE_EXPIRY)
    End Sub

    ' Grid 2160 and its procedure: the invoicing status lists an invoice with its sales and costs.
    <Fact>
    Public Sub TheInvoicingStatusListsAnInvoiceWithItsAmounts()
        Execute(m_db, "INSERT INTO FACTURE (IDFACTURE, IDTYPEFACTURE, NUMDOC, IDTIERS, IDSITE, IDDEVISE, DATEDEBUTECH) VALUES (9200, 1, 'CI-T1', 3, 1, 2, @p0)", New Date(2018, 5, 2))
        Execute(m_db, "INSERT INTO LGNFACTURE (IDLGNFACTURE, IDFACTURE, QTE, PRIXREMISE, IDDEVISE) VALUES (9200, 9200, 2, 50, 2)")
        Execute(m_db, "INSERT INTO FRAISFACTURE (IDFRAISFACTURE, IDFACTURE, IDDEVISE, VALEUR) VALUES (9200, 9200, 2, 10)")
        Dim dts As New dts_etatFacturation

        Call New RSCustomerInvoice().getEtatFacturation(1, New Date(2018, 5, 1), New Date(2018, 5, 31), 0).ReadDataIntoDataSet(dts)

        Dim invoice As dts_etatFacturation.TBL_GET_ETAT_FACTURATIONRow = dts.TBL_GET_ETAT_FACTURATION.Rows.Cast(Of dts_etatFacturation.TBL_GET_ETAT_FACTURATIONRow)().Single()
        Assert.Equal("CI-T1", invoice.INVOICE)
        Assert.Equal(100D, invoice.PRIX_PN_SALES)
        Assert.Equal(110D, invoice.TOTAL)
    End Sub

End Class
