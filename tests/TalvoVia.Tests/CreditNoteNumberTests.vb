Imports Xunit

''' <summary>
''' The number of a credit note made from a customer invoice (frm_customerInvoice, BTN_CREDITNOTE).
''' </summary>
<Collection("Database")>
Public Class CreditNoteNumberTests

    Private ReadOnly m_db As SqlServerFixture

    Public Sub New(ByVal db As SqlServerFixture)
        m_db = db
    End Sub

    ' The window shows the root and digits of getRacineNumdoc and takes the number by getNextDocNumber; the next
    ' credit note shows the next digits.
    <Fact>
    Public Sub ACreditNoteOfAnInvoiceTakesTheDigitsOfItsCounter()
        Execute(m_db, "INSERT INTO FACTURE (IDFACTURE, IDTYPEFACTURE, NUMDOC, IDTIERS, IDSITE) VALUES (9301, 1, 'CI-T9301', 3, 1)")
        Dim rs As New RSDocType
        Dim idFormat As Integer = CInt(rs.getFormatSubTypeDoc("ORD", "BD_CustomerCreditNote", 1).Tables(0).Rows(0)("IDFORMAT"))

        Dim shown As RSCustomerInvoice.CInvoiceNumDoc = New RSCustomerInvoice().getRacineNumdoc(1, True, 9301)
        Dim taken As String = rs.getNextDocNumber(idFormat, False)
        Dim nextShown As RSCustomerInvoice.CInvoiceNumDoc = New RSCustomerInvoice().getRacineNumdoc(1, True, 9301)

        Assert.Matches("^CNC-\d{6}$", taken)
        Assert.Equal(shown.racine & shown.NumericField, taken)
        Assert.Equal("CNC-" & (CInt(taken.Substring(4)) + 1).ToString("000000"), nextShown.racine & nextShown.NumericField)
    End Sub

End Class
