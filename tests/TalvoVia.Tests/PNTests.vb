Imports Xunit

''' <summary>
''' Part numbers changed through RSPN, as FRM_PN does.
''' </summary>
<Collection("Database")>
Public Class PNTests

    Private ReadOnly m_db As SqlServerFixture

    Public Sub New(ByVal db As SqlServerFixture)
        m_db = db
    End Sub

    <Fact>
    Public Sub ANewBaseUnitConvertsTheStockShippedAndInvoicedQuantities()
        ' Part 7720 after its base unit changed: 12 of unit 3 make one base unit; unit 4 has no UOMPN row.
        Execute(m_db, "INSERT INTO UOMPN (IDREF, IDUOM, VALEUR) VALUES (7720, 3, '12')")
        Execute(m_db, "INSERT INTO LGNE (IDLGNE, IDREF, IDUOM, QTE, QTEUOMBASE) VALUES (77201, 7720, 3, 24, 24)")
        Execute(m_db, "INSERT INTO LGNE (IDLGNE, IDREF, IDUOM, QTE, QTEUOMBASE) VALUES (77202, 7720, 4, 5, 0)")
        Execute(m_db, "INSERT INTO LGNS (IDLGNS, IDREF, IDUOM, QTE, QTEUOMBASE) VALUES (77201, 7720, 3, 6, 6)")
        Execute(m_db, "INSERT INTO LGNFACTURE (IDLGNFACTURE, IDREF, IDUOM, QTE, QTEUOMBASE) VALUES (77201, 7720, 3, 36, 36)")
        Dim pn As New CPN
        pn.IDRef = 7720

        ' Only IDRef is set on the part; the conversion reports success with True.
        Assert.True(New RSPN().ConvertUOMBase(pn, 1, 1))

        Assert.Equal(2D, CDec(Scalar(m_db, "SELECT QTEUOMBASE FROM LGNE WHERE IDLGNE = 77201")))
        Assert.Equal(5D, CDec(Scalar(m_db, "SELECT QTEUOMBASE FROM LGNE WHERE IDLGNE = 77202")))
        Assert.Equal(0.5D, CDec(Scalar(m_db, "SELECT QTEUOMBASE FROM LGNS WHERE IDLGNS = 77201")))
        Assert.Equal(3D, CDec(Scalar(m_db, "SELECT QTEUOMBASE FROM LGNFACTURE WHERE IDLGNFACTURE = 77201")))
    End Sub

    <Fact>
    Public Sub ThePartsVendorInvoicesAreItsVendorInvoicesOnly()
        ' FRM_PN's vendor invoice grid: part 7721 is on a vendor invoice and on a customer invoice.
        Execute(m_db, "INSERT INTO FACTURE (IDFACTURE, IDTYPEFACTURE, NUMDOC, IDTIERS) VALUES (77211, 2, 'VI77211', 4)")
        ' Type 2 is the vendor invoice and type 1 the customer invoice. Both carry a line for part
        ' 7721, so the query must filter by invoice type and not only by part.
        Execute(m_db, "INSERT INTO FACTURE (IDFACTURE, IDTYPEFACTURE, NUMDOC, IDTIERS) VALUES (77212, 1, 'CI77212', 3)")
        Execute(m_db, "INSERT INTO LGNFACTURE (IDLGNFACTURE, IDFACTURE, IDREF) VALUES (77211, 77211, 7721)")
        Execute(m_db, "INSERT INTO LGNFACTURE (IDLGNFACTURE, IDFACTURE, IDREF) VALUES (77212, 77212, 7721)")

        Dim ds As DataSet = New RSPN().getInfosVendorInvoice(7721)

        ' Assert.Equal compares the arrays element by element, so it also proves that exactly one
        ' row came back.
        Assert.Equal({"VI77211"}, ds.Tables(0).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("numdoc"))).ToArray())
    End Sub

End Class
