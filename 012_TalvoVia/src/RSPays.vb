' Serves country (PAYS) lookups and toggles country visibility. Each method opens the shared
' dbAccess connection, runs its SQL and closes it. modifyVisible works inside a transaction:
' hiding a country that Tool.DejaUtilise reports as in use leaves the row unchanged, logs each
' usage to ERREUR under a new session and returns the negated session number. Otherwise it updates
' VISIBLE, [USER] and DATE and returns 0.
Imports System.Text
Imports DRADEREX_DBTools
Public Class RSPays
    Inherits RSSPM
    Private dbAccess As New CDBAccess
    Private Tool As New CTools


    ''' <summary>
    ''' The Finally clause closes the connection even if the query throws; the Return value is
    ''' computed before it runs.
    ''' </summary>
    Public Function getLibelleById(ByVal idPays) As String

        dbAccess.openBase()
        Try
            Return dbAccess.executeRequeteSelectUnique("select libelle from pays where idpays = " & CInt(idPays), -1)
        Finally
            dbAccess.closeBase()
        End Try

    End Function
    ''' <summary>
    ''' Uses the getListeVisible filter and order, aliases IDPAYS as id, then converts the result to
    ''' Dataset_Simple's DataTable1.
    ''' </summary>
    Public Function getListeVisibleDTS_Simple() As Dataset_Simple.DataTable1DataTable

        dbAccess.openBase()
        Dim ds As DataSet = dbAccess.executeRequeteSelect("SELECT IDPAYS as id, libelle FROM PAYS WHERE VISIBLE = 1 ORDER BY LIBELLE ASC", -1)
        dbAccess.closeBase()
        Return CTools.convertToDatasetSimple_Datatable(ds)

    End Function

    Public Function getListeVisible() As DataSet

        Dim ds As New DataSet

        dbAccess.openBase()

        ds = dbAccess.executeRequeteSelect("SELECT IDPAYS, LIBELLE FROM PAYS WHERE VISIBLE = 1 ORDER BY LIBELLE ASC", -1)

        dbAccess.closeBase()

        Return ds

    End Function

    Public Function getListe() As DataSet

        Dim ds As New DataSet

        dbAccess.openBase()

        ' Unlike getListeVisible, this includes hidden countries and the VISIBLE column.
        ds = dbAccess.executeRequeteSelect("SELECT IDPAYS, LIBELLE, VISIBLE FROM PAYS ORDER BY LIBELLE ASC", -1)

        dbAccess.closeBase()

        Return ds

    End Function

    Public Function modifyVisible(ByVal IDPays As Integer, ByVal Visible As Boolean, ByVal IDUser As Integer) As Integer

        Dim ID As Integer

        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction()

        Try

            Tool.setAccesBD(dbAccess)
            Dim arr As New ArrayList

            ' Only hiding is checked for existing usage; making a country visible always updates
            ' the row.
            If Not Visible Then

                arr = Tool.DejaUtilise(IDPays, "PAYS")

                If arr.Count > 0 Then

                    ' Allocated only when usages exist; each usage message gets its own row under
                    ' this session, with its quotes doubled.
                    ID = Tool.getFirstID("ERREUR", "IDSESSION")
                    Dim i As Integer
                    For i = 0 To arr.Count - 1
                        dbAccess.executeRequeteAction("INSERT INTO ERREUR(IDSESSION, CHAMPS1, CHAMPS2) " & _
                        "VALUES(" & ID & ", " & IDPays & ", """ & Replace(CStr(arr(i)), """", """""") & """)", -1)
                    Next

                Else

                    Dim query As New StringBuilder

                    ' Convert.ToSingle turns True into 1 and False into 0, so the flag is written
                    ' as a number.
                    query.Append("UPDATE PAYS SET VISIBLE = ").Append(System.Convert.ToSingle(Visible))
                    query.Append(", [USER] = ").Append(IDUser)
                    query.Append(", DATE = """).Append(CObj(Date.Now))
                    query.Append(""" WHERE IDPAYS = ").Append(IDPays)

                    dbAccess.executeRequeteAction(query.ToString, -1)

                End If

            Else

                Dim query As New StringBuilder

                query.Append("UPDATE PAYS SET VISIBLE = ").Append(System.Convert.ToSingle(Visible))
                query.Append(", [USER] = ").Append(IDUser)
                query.Append(", DATE = """).Append(CObj(Date.Now))
                query.Append(""" WHERE IDPAYS = ").Append(IDPays)

                dbAccess.executeRequeteAction(query.ToString, -1)

            End If

            dbAccess.transaction.Commit()

        Catch ex As Exception
            dbAccess.transaction.Rollback()
            Throw ex
        Finally
            dbAccess.closeBase()
        End Try

        ' Returns 0 after an update, or for example -12 when usages were logged under session 12.
        Return (0 - ID)

    End Function

    Public Overrides Function GetServiceName() As String
        Return Me.ToString
    End Function

End Class
