Imports Xunit

''' <summary>
''' Exchange rates (typed by hand, imported from the rates feed) and the statistics of the Tools menu,
''' through the services that their windows call, against the seeded database (EUR is currency 2).
''' </summary>
<Collection("Database")>
Public Class RatesStatsTests

    Private ReadOnly m_db As SqlServerFixture

    Public Sub New(ByVal db As SqlServerFixture)
        m_db = db
    End Sub

    <Fact>
    Public Sub ARateTypedForADayIsSavedShownAgainAndUsedToConvert()
        Dim rs As New RSRate
        Dim day As New Date(2031, 3, 4)
        Dim rates As DataSet = rs.GetExchangeRates(day)
        ' Sets currency 1's rate for the day. GetChanges passes save only the modified rows,
        ' together with the day written as month/day/year.
        Dim usd As DataRow = rates.Tables(0).Select("IDDEVISE = 1")(0)
        usd("TAUX") = 1.25D
        rs.save(day.ToString("MM/dd/yyyy"), rates.GetChanges, 2)

        Assert.Equal(1.25D, CDec(rs.GetExchangeRates(day).Tables(0).Select("IDDEVISE = 1")(0)("TAUX")))
        ' The rate stays in force on the days after, and converts one euro into 1.25 dollars.
        Assert.Equal(1.25D, CDec(rs.GetExchangeRates(day.AddDays(3)).Tables(0).Select("IDDEVISE = 1")(0)("TAUX")))
        ' Converting from currency 2 (EUR) to currency 1 gives the stored 1.25.
        Assert.Equal(1.25D, CDec(rs.GetConversionRate(2, 1, day, False)))
    End Sub

    <Fact>
    Public Sub ADayBeforeAnyRateListsTheCurrenciesWithARateThatTakesDecimals()
        Dim rates As DataSet = New RSRate().GetExchangeRates(New Date(2001, 1, 1))
        ' Before any stored rate, each currency still has a row with a DBNull rate. The column
        ' must hold 1.25 unchanged, so it is not an integer column.
        Assert.True(rates.Tables(0).Rows.Count >= 3)
        Assert.True(TypeOf rates.Tables(0).Rows(0)("TAUX") Is DBNull)
        rates.Tables(0).Rows(0)("TAUX") = 1.25D
        Assert.Equal(1.25D, CDec(rates.Tables(0).Rows(0)("TAUX")))
    End Sub

    <Fact>
    Public Sub AMissingCompensationRateComesBackAsADecimalThatTakesAFraction()
        ' Makes site 1 a distributor for this test only; the Finally block sets it back so that
        ' other tests in the collection see the seeded state.
        Execute(m_db, "UPDATE INFOSSITE SET ISDISTRIBUTOR = 1 WHERE IDTIERS = 1")
        Try
            Dim rates As DataTable = New RSSite().getCompensationRate().Tables(0)
            ' A missing rate comes back as 0 in a Decimal column, not as DBNull.
            Assert.Equal(0D, CDec(rates.Rows(0)("TAUX")))
            Assert.Equal(GetType(Decimal), rates.Columns("TAUX").DataType)
        Finally
            Execute(m_db, "UPDATE INFOSSITE SET ISDISTRIBUTOR = 0 WHERE IDTIERS = 1")
        End Try
    End Sub

    <Fact>
    Public Sub ACompensationSaveThatFailsKeepsTheStoredRates()
        ' A stored rate of 0.1 for distributor 1 and depot 2 must survive the failed save below.
        Execute(m_db, "INSERT INTO COMPENSATIONRATE VALUES (1, 2, 0.1, 1)")
        Try
            ' The window sends a distributor that has no store with no depot.
            Dim rates As New DataSet
            rates.Tables.Add()
            ' Columns.Add(name) with no type creates String columns, so every value in these rows
            ' travels as text.
            For Each name As String In {"IDTIERS_DISTRIBUTOR", "IDTIERS_DEPOT", "TAUX", "IDMODECOMPENSATION"}
                rates.Tables(0).Columns.Add(name)
            Next
            rates.Tables(0).Rows.Add(1, 2, 0.125D, 1)
            rates.Tables(0).Rows.Add(1, DBNull.Value, 0D, DBNull.Value)
            Dim rs As New RSSite
            ' The second row has no depot, so saveCompensations throws. The later check finds 0.1
            ' still stored, which shows the first row's 0.125 was not kept either.
            Assert.ThrowsAny(Of Exception)(Sub() rs.saveCompensations(rates))

            Assert.Equal(0.1D, CDec(Scalar(m_db, "SELECT TAUX FROM COMPENSATIONRATE WHERE IDTIERS_DISTRIBUTOR = 1 AND IDTIERS_DEPOT = 2")))
        Finally
            ' Deletes every compensation rate, not only the one inserted above.
            Execute(m_db, "DELETE FROM COMPENSATIONRATE")
        End Try
    End Sub

    <Fact>
    Public Sub TheRatesFeedIsStoredPerEuroForEachDayItGives()
        Dim db As New AMS_DBTools.CDBAccess
        ' The connection is opened before CRate is given it and closed after the update, because
        ' CRate works through the CDBAccess it receives and not through the fixture.
        db.openBase()
        Dim rate As New CRate
        rate.setDbAccess(db)
        rate.UpdateCompensationRates(eRecuperationMode.Mode90jEuro)
        db.closeBase()

        ' Each rate is stored against currency 2 as IDDEVISEREF, with one row per currency and
        ' date: 1.0875 for currency 1 on one day, 0.8431 for currency 3 on another.
        Assert.Equal(1.0875D, CDec(Scalar(m_db, "SELECT TAUX FROM TAUX WHERE IDDEVISE = 1 AND IDDEVISEREF = 2 AND [DATE] = @p0", New Date(2026, 12, 11))))
        Assert.Equal(0.8431D, CDec(Scalar(m_db, "SELECT TAUX FROM TAUX WHERE IDDEVISE = 3 AND IDDEVISEREF = 2 AND [DATE] = @p0", New Date(2026, 12, 9))))
        ' A currency of the feed that SPM doesn't know (JPY) is left out.
        Assert.Equal(2, CInt(Scalar(m_db, "SELECT COUNT(*) FROM TAUX WHERE [DATE] = @p0", New Date(2026, 12, 10))))
    End Sub

    <Fact>
    Public Sub TheProcessAndSalesStatisticsCountTheRequisitionsOfEachMonth()
        Execute(m_db, "INSERT INTO CMDCLIENT (IDCMDCLIENT, IDCLIENT, IDSITE, DATECMD, NUMDOC) VALUES (701, 3, 1, @p0, 'REQ-S1')", New Date(2029, 5, 10))
        Execute(m_db, "INSERT INTO LGNCMDCLIENT (IDLGNCMDCLIENT, IDCMDCLIENT, SELECTION, QTE) VALUES (701, 701, 1, 1)")
        ' The order dated 10 May is counted in row 4, next to rows 0 to 3 for the earlier months.
        ' Rows 12 to 14 stay at zero for it.
        Dim stat As DataTable = New RSFreeRequest().ExecuteRequest("EXEC CALCULSTATISTIQUES 2029,0,0,0").Tables(0)
        Assert.Equal(15, stat.Rows.Count)
        Assert.Equal(1, CInt(stat.Rows(4)("NBREQ")))
        For i As Integer = 12 To 14
            Assert.Equal(0, CInt(stat.Rows(i)("NBREQ")))
        Next

        ' Sales analysis: the column names, the sites, then per site its code and a count per month.
        Dim sales As DataSet = New RSFreeRequest().ExecuteRequest("EXEC CALCULSTATISTIQUES_NBREQ_SITE_MOIS 2029,0")
        ' Table 0 holds 13 column names, and table 2 holds 13 rows per site. Row 0 is the site
        ' code "HQ", January follows at row 1, so row 5 is May and holds the one requisition.
        Assert.Equal(13, sales.Tables(0).Rows.Count)
        Assert.Equal(13 * sales.Tables(1).Rows.Count, sales.Tables(2).Rows.Count)
        Assert.Equal("HQ", CStr(sales.Tables(2).Rows(0)(0)))
        Assert.Equal("1", CStr(sales.Tables(2).Rows(5)(0)))
    End Sub

    ' The Sales analysis window (frm_salesAnalysis): a quote of operator ZOP turned into two validated
    ' orders, and an order without quote still waiting for validation.
    <Fact>
    Public Sub TheSalesAnalysisCountsAQuoteTurnedIntoTwoOrdersOnceAndLeavesAnUnvalidatedOrderOut()
        ' Quote 3701 has one selected line. Orders 3701 and 3702 get status 13 and order 3703 gets
        ' status 11, and only the lines of 3701 and 3702 are then tied to the quote's line.
        Execute(m_db, "INSERT INTO DEVISCLIENT (IDDEVISCLIENT, IDCLIENT, IDSITE, DATEDEVIS, IDSTATUT, OPERATEUR) VALUES (3701, 3, 1, @p0, 4, 'ZOP')", New Date(2037, 3, 5))
        Execute(m_db, "INSERT INTO LGNDEVISCLIENT (IDLGNDEVISCLIENT, IDDEVISCLIENT, SELECTION) VALUES (3701, 3701, 1)")
        For Each id As Integer In {3701, 3702, 3703}
            Execute(m_db, "INSERT INTO CMDCLIENT (IDCMDCLIENT, IDCLIENT, IDSITE, DATECMD, IDSTATUT) VALUES (@p0, 3, 1, @p1, @p2)", id, New Date(2037, 3, 10), If(id = 3703, 11, 13))
            Execute(m_db, "INSERT INTO LGNCMDCLIENT (IDLGNCMDCLIENT, IDCMDCLIENT, SELECTION) VALUES (@p0, @p0, 1)", id)
        Next
        Execute(m_db, "UPDATE LGNCMDCLIENT SET IDLGNDEVISCLIENT = 3701 WHERE IDLGNCMDCLIENT IN (3701, 3702)")

        ' Analysis by quote operator (0) or by customer (2): OPERATEUR=TOTAL of each row.
        Dim totals = Function(decoupage As Integer, content As eContent) As String()
                         Dim dts As New dts_stat_SalesAnalysis
                         Call New RSRequisition().getStat_SalesAnalysis(2037, 0, CType(decoupage, eDecoupage), content).ReadDataIntoDataSet(dts)
                         Return dts.TBL_STAT_SALES_ANALYSIS.Cast(Of dts_stat_SalesAnalysis.TBL_STAT_SALES_ANALYSISRow)().Select(Function(r) r.OPERATEUR & "=" & r.TOTAL).ToArray()
                     End Function
        ' The quote turned into two orders still counts as one transformed quote, giving 100 and
        ' not 200; the two validated orders give 2 items, and order 3703 is left out.
        Assert.Equal({"ZOP=100"}, totals(0, eContent.TransformationRate))
        Assert.Equal({"CUST1 - Customer one=100"}, totals(2, eContent.TransformationRate))
        Assert.Equal({"ZOP=2"}, totals(0, eContent.RequisitionItems))
        Assert.Equal({"CUST1 - Customer one=2"}, totals(2, eContent.RequisitionItems))
    End Sub

End Class
