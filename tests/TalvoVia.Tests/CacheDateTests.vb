Imports Xunit

''' <summary>
''' The triggers of db/ that move CACHEDATE, run by the stand-in as SQLite triggers:
''' a list that the client holds (RSCache.getListeCacheTiers or getListeCacheSimple with the date it
''' kept) comes back only once a third party or an entry of that list has changed.
''' </summary>
<Collection("Database")>
Public Class CacheDateTests

    Private ReadOnly m_db As SqlServerFixture

    Public Sub New(ByVal db As SqlServerFixture)
        m_db = db
    End Sub

    <Fact>
    Public Sub ANewCustomerMovesTheDateOfTheCustomerListThatTheClientHolds()
        Dim rs As New RSCache
        Dim kept As Date
        Assert.NotNull(rs.getListeCacheTiers(kept, RSCache.typeCacheTiers.Customer))
        Assert.Null(rs.getListeCacheTiers(kept, RSCache.typeCacheTiers.Customer))

        ' The client compares the dates to the second.
        Threading.Thread.Sleep(1100)
        Execute(m_db, "INSERT INTO TIERS (IDTIERS, CODE, NOM) VALUES (9311, 'CUSTB', 'Customer B')")
        Execute(m_db, "INSERT INTO INFOSCLIENT (IDINFOSCLIENT, IDTIERS) VALUES (9311, 9311)")
        Execute(m_db, "INSERT INTO TIERSTYPETIERS (IDTIERS, IDTYPETIERS) SELECT 9311, IDTYPETIERS FROM TYPETIERS WHERE LIBELLE = 'C'")

        Dim serializer As AMS_DBTools.CDatasetBinarySerializer = rs.getListeCacheTiers(kept, RSCache.typeCacheTiers.Customer)
        Assert.NotNull(serializer)
        Dim ds As New DataSet
        serializer.ReadSchemaIntoDataSet(ds)
        serializer.ReadDataIntoDataSet(ds)
        Assert.Single(ds.Tables(0).Select("IDTIERS = 9311"))
    End Sub

    <Fact>
    Public Sub ANewConditionMovesTheDateOfTheConditionListThatTheClientHolds()
        Dim rs As New RSCache
        Dim kept As Date
        Assert.NotNull(rs.getListeCacheSimple(kept, RSCache.TypeCacheSimple.Condition))
        Assert.Null(rs.getListeCacheSimple(kept, RSCache.TypeCacheSimple.Condition))

        Threading.Thread.Sleep(1100)
        Execute(m_db, "INSERT INTO COND (IDCOND, LIBELLE) VALUES (6464, 'C6464')")

        Dim ds As DataSet = rs.getListeCacheSimple(kept, RSCache.TypeCacheSimple.Condition)
        Assert.NotNull(ds)
        Assert.Single(ds.Tables(0).Select("id = 6464"))
    End Sub

End Class
