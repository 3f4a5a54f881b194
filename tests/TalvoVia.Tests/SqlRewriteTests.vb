Imports System.Data.SqlClient
Imports Xunit

''' <summary>
''' TalvoVia's own classes whose SQL is written for SQL Server, run against the stand-in as the
''' program does; each test names the T-SQL forms its path sends.
''' </summary>
<Collection("Database")>
Public Class SqlRewriteTests

    Private ReadOnly m_db As SqlServerFixture

    Public Sub New(ByVal db As SqlServerFixture)
        m_db = db
    End Sub

    Private Shared Function Rates(ByVal ParamArray idAndRate() As Object) As DataSet
        Dim ds As New DataSet
        Dim t As DataTable = ds.Tables.Add()
        t.Columns.Add("IDDEVISE", GetType(Object))
        t.Columns.Add("TAUX", GetType(Object))
        For i As Integer = 0 To idAndRate.Length - 1 Step 2
            t.Rows.Add(idAndRate(i), idAndRate(i + 1))
        Next
        Return ds
    End Function

    ' EXEC of a db/ procedure, dbo. function (TOP 1, ISNULL, [DATE] inside it), double-quoted
    ' string literals, TOP n.
    <Fact>
    Public Sub RatesOfADayAreSavedListedAndConverted()
        Dim rs As New RSRate
        rs.save("2024-03-05", Rates(2, 1D, 1, 1.25D, 3, 0.75D), 2)

        Dim listed As DataTable = rs.GetExchangeRates(New Date(2024, 3, 5)).Tables(0)
        Dim usd As DataRow = listed.Select("IDDEVISE = 1")(0)

        Assert.Equal(1.25D, CDec(usd("TAUX")))
        Assert.Equal("EUR", CStr(usd("DEVISEREF")))
        Assert.Equal(0.6D, Math.Round(CDec(rs.GetConversionRate(1, 3, New Date(2024, 3, 5), False)), 4))
        Assert.False(rs.saisieTaux("2024-03-05"))
    End Sub

    ' A faulty statement in the middle of the save: the caller gets the SqlException and the
    ' rows written before it are rolled back.
    <Fact>
    Public Sub AFaultyRateRollsBackTheWholeDay()
        Dim rs As New RSRate

        Assert.Throws(Of SqlException)(Sub() rs.save("2024-04-09", Rates(2, 1.3D, "3 3", 0.8D), 1))

        Assert.Equal(0, CInt(Scalar(m_db, "SELECT COUNT(*) FROM TAUX WHERE DATE = @p0", New Date(2024, 4, 9))))
    End Sub

    ' TOP n with ORDER BY, and text compared without case as SQL Server's default collation does.
    <Fact>
    Public Sub NextAndPreviousPartFollowThePartNumbersWithoutCase()
        Execute(m_db, "INSERT INTO REF (IDREF, PN) VALUES (7701, 'zzq-a1')")
        Execute(m_db, "INSERT INTO REF (IDREF, PN) VALUES (7702, 'ZZQ-A2')")
        Execute(m_db, "INSERT INTO REF (IDREF, PN) VALUES (7703, 'zzq-a3')")
        Dim dba As New AMS_DBTools.CDBAccess
        dba.openBase()
        Try
            Dim pn As New CPN
            pn.setAccesBD(dba)

            Assert.Equal(7702, pn.GetNextID(7701))
            Assert.Equal(7702, pn.GetPreviousID(7703))
        Finally
            dba.closeBase()
        End Try
    End Sub

    ' GETDATE(), ISNULL, + between strings.
    <Fact>
    Public Sub AMessageReachesTheSignedInUserWithItsSender()
        AddUser(m_db, 940, "jleroy", "x")
        Execute(m_db, "UPDATE UTILISATEUR SET NOM = 'Leroy', PRENOM = 'Jeanne' WHERE IDUTILISATEUR = 940")
        Dim rs As New RSFreeRequest
        rs.registerIDSession(940, 77)
        Dim message As New CAddMessage
        message.typeDestinataire = CAddMessage.eTypeDestinataire.user
        message.idUsers.Add(940)
        message.message = "Stock count at 5 o'clock"
        rs.AddMessage(message, 940)

        Dim received As CServerMessageData = rs.getServerMessages(940, 77)

        Assert.Equal(CServerMessageData.eSessionState.Valid, received.IsSessionValide)
        Assert.Equal(1, received.Messages.Count)
        Assert.Equal("Stock count at 5 o'clock", received.Messages(0).message)
        Assert.Equal("Jeanne Leroy", received.Messages(0).sender)
        Assert.InRange(received.Messages(0).date, Date.Now.AddMinutes(-5), Date.Now.AddMinutes(5))
        Assert.InRange(CDate(Scalar(m_db, "SELECT LASTSESSIONCHECK FROM UTILISATEUR WHERE IDUTILISATEUR = 940")), Date.Now.AddMinutes(-5), Date.Now.AddMinutes(5))
        Assert.Equal(0, rs.getServerMessages(940, 77).Messages.Count)
    End Sub

    ' @@identity after an insert into an IDENTITY column.
    <Fact>
    Public Sub SavedGridFiltersKeepTheirColumns()
        ' Filters of another grid first, so that the new filters' ids do not start at 1.
        Execute(m_db, "INSERT INTO FILTREGRID (IDSPREAD, IDUSER, DEFAUT, NOM) VALUES (999, 1, 0, 'other')")
        Execute(m_db, "INSERT INTO FILTREGRID (IDSPREAD, IDUSER, DEFAUT, NOM) VALUES (999, 1, 0, 'other 2')")
        Dim dts As New PeldeRex.DTS_SpreadColonnes
        Dim open As PeldeRex.DTS_SpreadColonnes.FILTREGRIDRow = dts.FILTREGRID.AddFILTREGRIDRow(Nothing, 1, True, "Open", Nothing)
        open.IDSPREAD = 501
        Dim late As PeldeRex.DTS_SpreadColonnes.FILTREGRIDRow = dts.FILTREGRID.AddFILTREGRIDRow(Nothing, 1, False, "Late", Nothing)
        late.IDSPREAD = 501
        dts.FILTREGRIDCOLUMN.AddFILTREGRIDCOLUMNRow(open, 11, "= 'OPEN'")
        dts.FILTREGRIDCOLUMN.AddFILTREGRIDCOLUMNRow(late, 12, "< 0")
        Dim gd As New PeldeRex.CGridDescriptor(501, dts, "CMDCLIENT", "VCMDCLIENT", False, False, False, False, False)

        Call New RSPersonnalData().saveFiltres(1, New List(Of PeldeRex.CGridDescriptor) From {gd})
        Dim read As PeldeRex.DTS_SpreadColonnes = New RSPersonnalData().getFiltres(1, 501)

        Assert.Equal(2, read.FILTREGRID.Count)
        For Each filtre As PeldeRex.DTS_SpreadColonnes.FILTREGRIDRow In read.FILTREGRID
            Dim columns As DataRow() = read.FILTREGRIDCOLUMN.Select("IDFILTREGRID = " & filtre.ID)
            Assert.Equal(1, columns.Length)
            Assert.Equal(If(filtre.NOM = "Open", 11, 12), CInt(columns(0)("IDSPREADCOLUMN")))
        Next
    End Sub

    ' One user saving the filters of a grid leaves the other users' filters of that grid.
    <Fact>
    Public Sub SavingGridFiltersKeepsThoseOfOtherUsers()
        Execute(m_db, "INSERT INTO FILTREGRID (IDSPREAD, IDUSER, DEFAUT, NOM) VALUES (502, 2, 0, 'theirs')")
        Dim dts As New PeldeRex.DTS_SpreadColonnes
        Dim mine As PeldeRex.DTS_SpreadColonnes.FILTREGRIDRow = dts.FILTREGRID.AddFILTREGRIDRow(Nothing, 1, True, "mine", Nothing)
        mine.IDSPREAD = 502
        Dim gd As New PeldeRex.CGridDescriptor(502, dts, "CMDCLIENT", "VCMDCLIENT", False, False, False, False, False)

        Call New RSPersonnalData().saveFiltres(1, New List(Of PeldeRex.CGridDescriptor) From {gd})

        Assert.Equal("theirs", New RSPersonnalData().getFiltres(2, 502).FILTREGRID(0).NOM)
    End Sub

    ' Personal data: two columns of an RFQ's grid swapped, their ranks chained as the window does
    ' (rank of the row above + its weight), are saved for the user.
    <Fact>
    Public Sub SwappedGridColumnsKeepTheirNewRanks()
        Dim prefs As DataSet = New RSPersonnalData().getListeHeaders("RFQ_PN", 1)
        Dim rows As DataRowCollection = prefs.Tables(0).Rows
        Dim upper As DataRow = rows(rows.Count - 2)
        Dim lower As DataRow = rows(rows.Count - 1)
        lower("RANG") = upper("RANG")
        upper("RANG") = lower("RANG") + lower("POIDS")
        prefs.AcceptChanges()

        Call New RSPersonnalData().saveColumnsPref(1, "RFQ_PN", prefs)

        Assert.Equal(CInt(upper("RANG")), CInt(Scalar(m_db, "SELECT RANG FROM PREFSPREAD WHERE IDUTILISATEUR = 1 AND IDCOLONNE = @p0", upper("IDCOLONNE"))))
        Assert.Equal(CInt(lower("RANG")), CInt(Scalar(m_db, "SELECT RANG FROM PREFSPREAD WHERE IDUTILISATEUR = 1 AND IDCOLONNE = @p0", lower("IDCOLONNE"))))
    End Sub

    ' UPDATE ... FROM (derived table) ... WHERE joining the two.
    <Fact>
    Public Sub QuantitiesAreConvertedToTheBaseUnit()
        ' The conversion view is named by the caller; this one gives the coefficient of UOMPN.
        Execute(m_db, "CREATE VIEW TEST_LGNE_CALCULUOM AS SELECT LGNE.IDLGNE, LGNE.IDREF, LGNE.QTE, UOMPN.COEFUOM AS COEFFUOMREEL FROM LGNE INNER JOIN UOMPN ON UOMPN.IDREF = LGNE.IDREF AND UOMPN.IDUOM = LGNE.IDUOM")
        Execute(m_db, "INSERT INTO UOMPN (IDREF, IDUOM, COEFUOM) VALUES (7710, 3, 4)")
        Execute(m_db, "INSERT INTO LGNE (IDLGNE, IDREF, IDUOM, QTE, QTEUOMBASE) VALUES (77101, 7710, 3, 10, 10)")
        Execute(m_db, "INSERT INTO LGNE (IDLGNE, IDREF, IDUOM, QTE, QTEUOMBASE) VALUES (77102, 7710, 3, 6, 6)")
        Execute(m_db, "INSERT INTO LGNE (IDLGNE, IDREF, IDUOM, QTE, QTEUOMBASE) VALUES (77103, 7711, 3, 8, 8)")

        Dim converter As New CUOMConverter("LGNE", "QTE", "QTEUOMBASE", "TEST_LGNE_CALCULUOM", 7710)
        Dim dba As New AMS_DBTools.CDBAccess
        dba.openBase()
        Dim updated As Integer
        Try
            converter.setAccesBD(dba)
            updated = converter.ConvertUOMBase()
        Finally
            dba.closeBase()
        End Try

        Assert.Equal(2, updated)
        Assert.Equal(2.5D, CDec(Scalar(m_db, "SELECT QTEUOMBASE FROM LGNE WHERE IDLGNE = 77101")))
        Assert.Equal(1.5D, CDec(Scalar(m_db, "SELECT QTEUOMBASE FROM LGNE WHERE IDLGNE = 77102")))
        Assert.Equal(8D, CDec(Scalar(m_db, "SELECT QTEUOMBASE FROM LGNE WHERE IDLGNE = 77103")))
    End Sub

    ' CONVERT(type, ...) both ways, on the stored counter.
    <Fact>
    Public Sub ACancelledNumberIsGivenAgain()
        Dim cancelled As New CNumDoc
        cancelled.getNewNumDoc(TypeNumDoc.Quotation, 1, 1)
        Dim libelle As String = cancelled.Libelle

        cancelled.AnnuleResaNumDoc(TypeNumDoc.Quotation, 1)
        Dim again As New CNumDoc
        again.getNewNumDoc(TypeNumDoc.Quotation, 1, 1)

        Assert.Equal(libelle, again.Libelle)
    End Sub

End Class
