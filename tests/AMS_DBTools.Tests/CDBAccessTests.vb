Imports System.Data.SqlClient

''' <summary>
''' CDBAccess against the SQL Server stand-in, used the way the RS*/C* classes of TalvoVia use it.
''' </summary>
<Collection("Database")>
Public Class CDBAccessTests

    ''' <summary>
    ''' The count runs on a CDBAccess of its own. It sees only what the test's connection committed
    ''' before closing.
    ''' </summary>
    Private Shared Function compte(ByVal nom As String) As Integer
        Dim dba As New CDBAccess
        dba.openBase()
        Try
            ' The name goes inside a double-quoted literal unescaped, so it must not contain a
            ' double quote.
            Return CInt(dba.executeRequeteSelectUnique("SELECT COUNT(*) FROM CONST WHERE NOM = """ & nom & """", -1))
        Finally
            dba.closeBase()
        End Try
    End Function

    <Fact>
    Public Sub Select_FillsTheRowsOfTheQuery()
        Dim dba As New CDBAccess
        dba.openBase()
        Dim ds As DataSet = dba.executeRequeteSelect("SELECT NOM, VALEUR FROM CONST WHERE NOM = 'SPM_Distribution'")
        dba.closeBase()

        Assert.Equal(1, ds.Tables(0).Rows.Count)
        ' The cell comes back as an Object, which Assert.Equal compares with the string "1".
        Assert.Equal("1", ds.Tables(0).Rows(0)("VALEUR"))
    End Sub

    <Fact>
    Public Sub SelectUnique_NullValue_StaysDBNull()
        Dim dba As New CDBAccess
        dba.openBase()
        ' MAX over no matching rows still yields one row holding NULL. The result is therefore
        ' DBNull.Value, not the Nothing that means no row at all.
        Dim valeur As Object = dba.executeRequeteSelectUnique("SELECT MAX(VALEUR) FROM CONST WHERE NOM = 'AUCUNE'", -1)
        dba.closeBase()

        Assert.Same(DBNull.Value, valeur)
    End Sub

    <Fact>
    Public Sub Action_InTransactionRolledBack_LeavesNothing()
        ' RSReceipt.saveReceiptEntry: transaction set on the shared access, rolled back on error.
        Dim dba As New CDBAccess
        dba.openBase()
        ' The transaction is begun on the connection and stored in the property. creeCommande then
        ' places the INSERT inside it.
        dba.transaction = dba.connection.BeginTransaction()
        ' The insert reports 1 row even though the rollback later undoes it.
        Dim lignes As Integer = dba.executeRequeteAction("INSERT INTO CONST (NOM, VALEUR) VALUES (""TEST_ROLLBACK"", ""x"")")
        dba.RollBackTransaction()
        dba.closeBase()
        ' The second close checks that closeBase on a closed connection does nothing.
        dba.closeBase()

        Assert.Equal(1, lignes)
        Assert.Equal(0, compte("TEST_ROLLBACK"))
    End Sub

    <Fact>
    Public Sub Action_InTransactionCommitted_IsKept()
        ' CSExchangeRateAutoUpdate.update: BeginTransaction / CommitTransaction on the access.
        Dim dba As New CDBAccess
        dba.openBase()
        dba.BeginTransaction()
        dba.executeRequeteAction("INSERT INTO CONST (NOM, VALEUR) VALUES (""TEST_COMMIT"", ""x"")", -1)
        dba.CommitTransaction()
        dba.closeBase()

        ' A count of 1 on a separate connection shows the commit kept the row.
        Assert.Equal(1, compte("TEST_COMMIT"))
    End Sub

    <Fact>
    Public Sub Action_FaultyStatement_ReachesTheCallerAsSqlException()
        Dim dba As New CDBAccess
        dba.openBase()
        Try
            Assert.Throws(Of SqlException)(Sub() dba.executeRequeteAction("UPDATE TABLE_ABSENTE SET X = 1", -1))
        Finally
            dba.closeBase()
        End Try
    End Sub

    <Fact>
    Public Sub Qt_KeepsADoubleQuoteInsideADoubleQuotedLiteral()
        ' The value holds a double quote. qt turns it into 12""A inside the literal, and the
        ' read-back must equal the original 12"A.
        Dim valeur As String = "12""A"
        Dim dba As New CDBAccess
        dba.openBase()
        dba.executeRequeteAction("INSERT INTO CONST (NOM, VALEUR) VALUES (""TEST_QT"", """ & CDBAccess.qt(valeur) & """)", -1)
        Dim relu As Object = dba.executeRequeteSelectUnique("SELECT VALEUR FROM CONST WHERE NOM = ""TEST_QT""", -1)
        dba.closeBase()

        Assert.Equal(valeur, relu)
    End Sub

End Class
