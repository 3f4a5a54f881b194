Imports Xunit

''' <summary>
''' The Database collection shares one SqlServerFixture among its classes, and xUnit runs the tests
''' of one collection one after another, so the user rows and the CONST value changed here are not
''' seen halfway by another class.
''' </summary>
<Collection("Database")>
Public Class UserTests

    Private ReadOnly m_db As SqlServerFixture

    Public Sub New(ByVal db As SqlServerFixture)
        m_db = db
    End Sub

    <Fact>
    Public Sub SignInWithTheRightPasswordGivesTheUser()
        ' AddUser seeds user 901 with this login and password, and the sign-in below must find
        ' that row.
        AddUser(m_db, 901, "amartin", "s3cret")

        Dim user As CUser = New RSUser().getInfosByLogin("amartin", "s3cret", "2.6.1.4")

        Assert.Equal(901, user.IDUser)
        Assert.Equal("amartin", user.Nom)
    End Sub

    <Fact>
    Public Sub SignInWithAWrongPasswordIsRefused()
        AddUser(m_db, 902, "pdurand", "right")

        Dim user As CUser = New RSUser().getInfosByLogin("pdurand", "wrong", "2.6.1.4")

        ' A refused sign-in still returns a CUser, whose IDUser is 0.
        Assert.Equal(0, user.IDUser)
    End Sub

    <Fact>
    Public Sub AllowNewUserRefusesPastTheCapOfTheEdition()
        ' The current edition is kept so that the Finally block can put it back whatever the
        ' asserts do.
        Dim previous As Object = Scalar(m_db, "SELECT VALEUR FROM CONST WHERE NOM = 'SPM_Distribution'")
        Execute(m_db, "UPDATE CONST SET VALEUR = @p0 WHERE NOM = 'SPM_Distribution'", CInt(eSPM_Distribution.Edition_Perso).ToString())
        Try
            ' The personal edition takes at most 7 active users.
            Dim active As Integer = CInt(Scalar(m_db, "SELECT COUNT(*) FROM UTILISATEUR WHERE ACTIVE = 1"))
            ' The loop adds 6 - active users, bringing the active count to 6: with 2 active users
            ' it adds ids 910 to 913. One more user then still fits under the cap of 7, and adding
            ' user 930 reaches it.
            For id As Integer = 910 To 910 + (6 - active) - 1
                AddUser(m_db, id, "user" & id, "x")
            Next
            Assert.True(New RSUser().AllowNewUser(False))

            AddUser(m_db, 930, "user930", "x")
            Assert.False(New RSUser().AllowNewUser(False))
        Finally
            Execute(m_db, "UPDATE CONST SET VALEUR = @p0 WHERE NOM = 'SPM_Distribution'", previous)
            ' Every user added here has an id of 910 or more, so this leaves the other tests with
            ' the earlier number of active users.
            Execute(m_db, "UPDATE UTILISATEUR SET ACTIVE = 0 WHERE IDUTILISATEUR >= 910")
        End Try
    End Sub

End Class
