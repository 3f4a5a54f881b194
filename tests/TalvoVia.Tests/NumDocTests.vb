Imports Xunit

<Collection("Database")>
Public Class NumDocTests

    Private ReadOnly m_db As SqlServerFixture

    Public Sub New(ByVal db As SqlServerFixture)
        m_db = db
    End Sub

    ''' <summary>
    ''' Parses the text after the last dash as the counter; for example, "ABC-0012" gives 12. A
    ''' label with no dash is parsed whole, because LastIndexOf returns -1.
    ''' </summary>
    Private Shared Function Counter(ByVal numdoc As String) As Integer
        Return Integer.Parse(numdoc.Substring(numdoc.LastIndexOf("-"c) + 1))
    End Function

    <Fact>
    Public Sub ADocumentNumberIsTakenAndReserved()
        Dim first As New CNumDoc
        Dim second As New CNumDoc

        Assert.True(first.getNewNumDoc(TypeNumDoc.Quotation, 1, 1))
        ' Two numbers taken in a row for the same type must be consecutive, and the first must
        ' already be stored in NUMDOC under its id.
        Assert.True(second.getNewNumDoc(TypeNumDoc.Quotation, 1, 1))

        Assert.Equal(first.Libelle, CStr(Scalar(m_db, "SELECT LIBELLE FROM NUMDOC WHERE IDNUMDOC = @p0", first.idNumDoc)))
        Assert.Equal(Counter(first.Libelle) + 1, Counter(second.Libelle))
    End Sub

    <Fact>
    Public Sub SavingAFormatAgainKeepsItsCounter()
        Dim rs As New RSDocType
        Dim first As String = rs.getNextDocNumber(3)

        ' modifyFormat returns 0 when it succeeds. Saving format 3 unchanged must leave its
        ' counter alone, so the next number is one past the first.
        Assert.Equal(0, rs.modifyFormat(rs.getInfosFormat(3), 1))

        Assert.Equal(Counter(first) + 1, Counter(rs.getNextDocNumber(3)))
    End Sub

End Class
