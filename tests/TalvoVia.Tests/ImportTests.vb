Imports Xunit

''' <summary>
''' The import wizards' services (Tools > PN import, Price list import), against the seeded database.
''' </summary>
<Collection("Database")>
Public Class ImportTests

    Private ReadOnly m_db As SqlServerFixture

    Public Sub New(ByVal db As SqlServerFixture)
        m_db = db
    End Sub

    <Fact>
    Public Sub APriceListImportedIntoAnEmptyCatalogueGivesTheVendorItsPrices()
        ' Prices are emptied before the catalogue because PRIXCAT rows point at catalogue rows
        ' through IDCAT. Starting from an empty catalogue makes the import count the price as
        ' added.
        Execute(m_db, "DELETE FROM PRIXCAT")
        Execute(m_db, "DELETE FROM CATALOGUE")
        Execute(m_db, "INSERT INTO REF (IDREF, PN) VALUES (7601, 'PLI-1')")
        Dim prices As New dts_priceList
        Dim row As dts_priceList.TBL_PriceRow = prices.TBL_Price.NewTBL_PriceRow
        row.PN = "PLI-1" : row.IDREF = 7601 : row.IDCOND = 1 : row.IDUOM = 1 : row.IDDevise = 2
        row.MINVALUE = 1 : row.TARIF = 100.5 : row.DELAIS = 10 : row.DATEPRICE = New Date(2026, 12, 1)
        prices.TBL_Price.AddTBL_PriceRow(row)

        ' The price list goes to vendor 4 wrapped in a binary serializer. The result counts one
        ' added price, and the new catalogue row for ref 7601 belongs to third party 4 at price
        ' 100.5.
        Dim result As CPriceList_Result = New RSVendor().updatePriceList(4, New AMS_DBTools.CDatasetBinarySerializer(prices), False, 1, New CCert)

        Assert.Equal(1, result.Added)
        Assert.Equal(4, CInt(Scalar(m_db, "SELECT IDTIERS FROM CATALOGUE WHERE IDREF = 7601")))
        Assert.Equal(100.5D, CDec(Scalar(m_db, "SELECT PRIX FROM PRIXCAT INNER JOIN CATALOGUE ON CATALOGUE.IDCAT = PRIXCAT.IDCAT WHERE IDREF = 7601")))
    End Sub

    <Fact>
    Public Sub APartNumberIsValidOnlyWithTheAllowedCharacters()
        ' One CImportPN comes back per input, in input order. "pn-a 1/2.b" passes and is returned
        ' in upper case, so dash, space, slash and dot are accepted, while "PN#1" is rejected.
        Dim checks As List(Of CImportPN) = New RSPN().IsPnValid(New ArrayList From {"pn-a 1/2.b", "PN#1"})
        Assert.True(checks(0).PNISValid)
        Assert.Equal("PN-A 1/2.B", checks(0).PN)
        Assert.False(checks(1).PNISValid)
    End Sub

End Class
