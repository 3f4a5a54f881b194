Imports System.Data.SqlClient

''' <summary>
''' Arranges and reads rows of the test database directly, with parameterized SQL.
''' </summary>
Friend Module DbHelper

    Friend Sub Execute(ByVal db As SqlServerFixture, ByVal sql As String, ByVal ParamArray values() As Object)
        Using cn As New SqlConnection(db.ConnectionString)
            cn.Open()
            Dim cmd As New SqlCommand(sql, cn)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Binds parameters the same way as Execute and returns the first column of the first row, or
    ''' Nothing when the query gives no row.
    ''' </summary>
    Friend Function Scalar(ByVal db As SqlServerFixture, ByVal sql As String, ByVal ParamArray values() As Object) As Object
        Using cn As New SqlConnection(db.ConnectionString)
            cn.Open()
            Dim cmd As New SqlCommand(sql, cn)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Friend Sub AddUser(ByVal db As SqlServerFixture, ByVal id As Integer, ByVal login As String, ByVal password As String)
        ' The login fills both NOM and LOGIN because @p1 appears twice, PRENOM is always "Test",
        ' and the user goes into group 1 as active.
        Execute(db, "INSERT INTO UTILISATEUR (IDUTILISATEUR, NOM, PRENOM, LOGIN, PASSWORD, IDGROUPE, ACTIVE) VALUES (@p0, @p1, @p2, @p1, @p3, 1, 1)", id, login, "Test", password)
    End Sub

End Module
