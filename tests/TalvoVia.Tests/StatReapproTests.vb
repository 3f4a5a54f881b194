Imports Xunit

''' <summary>
''' Restocking statistics (FRM_Stat_Reappro): RSFreeRequest.getStat_Reappro runs the procedure
''' STAT_REAPPRO through the grid 2068 with the vendor either as price-list vendor or as vendor in use.
''' </summary>
<Collection("Database")>
Public Class StatReapproTests

    Private ReadOnly m_db As SqlServerFixture

    Public Sub New(ByVal db As SqlServerFixture)
        m_db = db
    End Sub

    ' Two parts shipped from store 78 on a customer's order in the period; only the first was
    ' ordered from vendor 7890 in the period.
    <Fact>
    Public Sub VendorInUseKeepsThePartsOrderedFromHimInThePeriod()
        Execute(m_db, "INSERT INTO EXP (IDEXP, DATEEXP) VALUES (7801, @p0)", New Date(2024, 6, 10))
        Execute(m_db, "INSERT INTO CMDFOUR (IDCMDFOUR, IDFOUR, DATECMD) VALUES (7801, 7890, @p0)", New Date(2024, 6, 3))
        Execute(m_db, "INSERT INTO LGNCMDFOUR (IDLGNCMDFOUR, IDCMDFOUR, IDREF, QTE, SELECTION) VALUES (7801, 7801, 7801, 5, 1)")
        For Each id As Integer In {7801, 7802}
            Execute(m_db, "INSERT INTO REF (IDREF, PN) VALUES (@p0, @p1)", id, "ZZR-" & id)
            Execute(m_db, "INSERT INTO LGNE (IDLGNE, IDREF, IDDEPOT, QTE, QTEUOMBASE, SELECTION, DISCREPANCY) VALUES (@p0, @p0, 78, 5, 5, 1, 0)", id)
            Execute(m_db, "INSERT INTO LGNS (IDLGNS, IDREF, QTE, QTEUOMBASE, SELECTION) VALUES (@p0, @p0, 5, 5, 1)", id)
            Execute(m_db, "INSERT INTO ES (IDLGNE, IDLGNS) VALUES (@p0, @p0)", id)
            Execute(m_db, "INSERT INTO LGNCMDCLIENT (IDLGNCMDCLIENT, IDCMDCLIENT, IDREF, QTE, PRIXUNITV, SELECTION) VALUES (@p0, 7801, @p0, 5, 10, 1)", id)
            Execute(m_db, "INSERT INTO LGNEXPCLIENT (IDLGNEXPCLIENT, IDEXP, IDLGNS, IDLGNCMDCLIENT) VALUES (@p0, 7801, @p0, @p0)", id)
        Next

        Dim rs As New RSFreeRequest
        Dim dts As New DTS_Stat_Reappro
        rs.getStat_Reappro("06-01-24", 78, 1, 0, 0, 7890, True, 0).ReadDataIntoDataSet(dts)

        Assert.Equal({"ZZR-7801"}, dts.TBL_STAT_REAPPRO.Cast(Of DTS_Stat_Reappro.TBL_STAT_REAPPRORow)().Select(Function(r) r.PN).ToArray())
    End Sub

    ' Two parts shipped from store 79 in the period, each on the order of another customer (the
    ' order lines 7811 and 7812 of the orders 7821 and 7822): the customer filter keeps his part.
    <Fact>
    Public Sub CustomerFilterKeepsThePartsShippedOnHisOrders()
        Execute(m_db, "INSERT INTO EXP (IDEXP, DATEEXP) VALUES (7811, @p0)", New Date(2024, 6, 10))
        For Each id As Integer In {7811, 7812}
            Execute(m_db, "INSERT INTO CMDCLIENT (IDCMDCLIENT, IDCLIENT) VALUES (@p0, @p1)", id + 10, id + 80)
            Execute(m_db, "INSERT INTO REF (IDREF, PN) VALUES (@p0, @p1)", id, "ZZR-" & id)
            Execute(m_db, "INSERT INTO LGNE (IDLGNE, IDREF, IDDEPOT, QTE, QTEUOMBASE, SELECTION, DISCREPANCY) VALUES (@p0, @p0, 79, 5, 5, 1, 0)", id)
            Execute(m_db, "INSERT INTO LGNS (IDLGNS, IDREF, QTE, QTEUOMBASE, SELECTION) VALUES (@p0, @p0, 5, 5, 1)", id)
            Execute(m_db, "INSERT INTO ES (IDLGNE, IDLGNS) VALUES (@p0, @p0)", id)
            Execute(m_db, "INSERT INTO LGNCMDCLIENT (IDLGNCMDCLIENT, IDCMDCLIENT, IDREF, QTE, PRIXUNITV, SELECTION) VALUES (@p0, @p1, @p0, 5, 10, 1)", id, id + 10)
            Execute(m_db, "INSERT INTO LGNEXPCLIENT (IDLGNEXPCLIENT, IDEXP, IDLGNS, IDLGNCMDCLIENT) VALUES (@p0, 7811, @p0, @p0)", id)
        Next

        Dim rs As New RSFreeRequest
        Dim dts As New DTS_Stat_Reappro
        rs.getStat_Reappro("06-01-24", 79, 1, 7891, 0, 0, False, 0).ReadDataIntoDataSet(dts)

        Assert.Equal({"ZZR-7811"}, dts.TBL_STAT_REAPPRO.Cast(Of DTS_Stat_Reappro.TBL_STAT_REAPPRORow)().Select(Function(r) r.PN).ToArray())
    End Sub

End Class
