Imports Xunit

''' <summary>
''' The third-party lists that the client's customer and vendor boxes load (RSCache.getListeCacheTiers),
''' for tiers typed as the program types them (TYPETIERS by label).
''' </summary>
<Collection("Database")>
Public Class TiersCacheTests

    Private ReadOnly m_db As SqlServerFixture

    Public Sub New(ByVal db As SqlServerFixture)
        m_db = db
    End Sub

    Private Shared Function load(ByVal type As RSCache.typeCacheTiers) As DataTable
        Dim ds As New DataSet
        Dim serializer As AMS_DBTools.CDatasetBinarySerializer = New RSCache().getListeCacheTiers(Nothing, type)
        serializer.ReadSchemaIntoDataSet(ds)
        serializer.ReadDataIntoDataSet(ds)
        Return ds.Tables(0)
    End Function

    <Fact>
    Public Sub TheCustomerAndVendorListsOfTheBoxesHoldTheirTiers()
        Execute(m_db, "INSERT INTO TIERS (IDTIERS, CODE, NOM) VALUES (9301, 'CUSTA', 'Customer A')")
        Execute(m_db, "INSERT INTO INFOSCLIENT (IDINFOSCLIENT, IDTIERS) VALUES (9301, 9301)")
        Execute(m_db, "INSERT INTO TIERSTYPETIERS (IDTIERS, IDTYPETIERS) SELECT 9301, IDTYPETIERS FROM TYPETIERS WHERE LIBELLE = 'C'")
        Execute(m_db, "INSERT INTO TIERS (IDTIERS, CODE, NOM) VALUES (9302, 'VENDA', 'Vendor A')")
        Execute(m_db, "INSERT INTO INFOSFOUR (IDINFOSFOUR, IDTIERS) VALUES (9302, 9302)")
        Execute(m_db, "INSERT INTO TIERSTYPETIERS (IDTIERS, IDTYPETIERS) SELECT 9302, IDTYPETIERS FROM TYPETIERS WHERE LIBELLE = 'F'")

        ' The customer boxes ask for Customer (TextBoxTiers, frm_openTiers, DLG_TiersSelector).
        Dim customers As DataTable = load(RSCache.typeCacheTiers.Customer)
        Assert.Equal({"CUSTA"}, customers.Select("IDTIERS = 9301").Select(Function(r) CStr(r("CODE"))).ToArray())
        Assert.Empty(customers.Select("IDTIERS = 9302"))

        ' Repair shop and manufacturer boxes look their tiers up in the vendor list.
        Dim vendors As DataTable = load(RSCache.typeCacheTiers.fabricant)
        Assert.Equal({"VENDA"}, vendors.Select("IDTIERS = 9302").Select(Function(r) CStr(r("CODE"))).ToArray())
        Assert.Empty(vendors.Select("IDTIERS = 9301"))
    End Sub

End Class
