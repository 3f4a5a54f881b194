Imports Xunit

''' <summary>
''' The lists that the program's start loads (CDonneeStandard through RSCache) and the recent
''' documents of its main window, against the seeded database.
''' </summary>
<Collection("Database")>
Public Class StartDataTests

    Private ReadOnly m_db As SqlServerFixture

    Public Sub New(ByVal db As SqlServerFixture)
        m_db = db
    End Sub

    <Fact>
    Public Sub TheListsOfTheStartComeBackFilled()
        Dim rs As New RSCache
        ' Statuses are asked for by the codes of their documents (STATUT.TYPEDOC).
        For Each type In {RSCache.TypeStatut.PO, RSCache.TypeStatut.Quot, RSCache.TypeStatut.Req, RSCache.TypeStatut.RFQ}
            Assert.NotEmpty(rs.getListeStatus(type).Tables(0).Rows)
        Next
        Assert.NotEmpty(rs.getListeStatut().TBL_STATUT.Rows)
        Assert.NotEmpty(rs.getListeTypeFactureRRQ().TBL_CONST_TYPEFACTURE.Rows)
        Assert.NotEmpty(rs.getListeTypeFactureRO().TBL_CONST_TYPEFACTURE.Rows)
        Assert.NotEmpty(rs.getListeSimple(RSCache.TypeListeSimple.WEIGHTUNIT).Tables(0).Rows)

        ' getDepot names the view's columns by position: the seeded store is the default one of site 1.
        Dim dateCache As Object = Nothing
        Dim depot As DataRow = rs.getDepot(dateCache).Tables(0).Rows(0)
        Assert.Equal(2, CInt(depot("idTiers_Depot")))
        Assert.Equal(1, CInt(depot("idTiers_Site")))
        Assert.True(CBool(depot("defaut")))
    End Sub

    <Fact>
    Public Sub TheRecentDocumentsOfAUserAreSavedAndReadBack()
        Dim rs As New RSUser
        Dim docs As New DTS_LastDocuments
        Dim row As DTS_LastDocuments.TBL_LASTDOCUMENTSRow = docs.TBL_LASTDOCUMENTS.NewTBL_LASTDOCUMENTSRow
        row.IDUSER = 1
        row.NUMDOC = "QTN000042"
        row.IDSOUSTYPEDOC = 1
        row.DATEUPDATE = New Date(2024, 3, 5, 10, 30, 0)
        docs.TBL_LASTDOCUMENTS.AddTBL_LASTDOCUMENTSRow(row)

        rs.saveLastDocuments(1, docs)

        Dim back As DTS_LastDocuments.TBL_LASTDOCUMENTSRow = rs.getLastDocuments(1).TBL_LASTDOCUMENTS(0)
        Assert.Equal("QTN000042", back.NUMDOC)
        Assert.Equal(1, back.IDSOUSTYPEDOC)
        Assert.Equal(New Date(2024, 3, 5, 10, 30, 0), back.DATEUPDATE)
    End Sub

End Class
