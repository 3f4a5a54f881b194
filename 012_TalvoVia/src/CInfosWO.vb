' Holds a work order's four dates. load reads them from the wo table, and save writes them back
' and clears flagModified. sqlDate turns an unset date (Date.MinValue) into SQL NULL, so empty
' dates stay empty across a load and save.
Imports AMS_DBTools
Imports AMS_RemotingProvider

<Serializable()> Public Class CInfosWO

    Public dateWO As Date
    Public dateDeadLine As Date
    Public dateManuf As Date
    Public dateExp As Date
    Public flagModified As Boolean = False


    Public Sub load(ByVal idwo As Integer, ByRef dbAccess As CDBAccess)
        Dim conv As New CConvert
        Dim requete As String
        Dim dsRes As DataSet
        Dim drow As DataRow

        requete = "select dateWO, dateDeadLine, dateManuf, dateExp from wo where idwo = " & idwo & ""
        dsRes = dbAccess.executeRequeteSelect(requete, -1)
        ' If no wo row matches, the dates keep their current values.
        If dsRes.Tables(0).Rows.Count > 0 Then
            drow = dsRes.Tables(0).Rows(0)

            ' The fallback is Nothing; for a Date that means Date.MinValue, which sqlDate later
            ' writes back as NULL.
            Me.dateWO = conv.ConvertDBNull(drow("dateWO"), Nothing)
            Me.dateDeadLine = conv.ConvertDBNull(drow("dateDeadline"), Nothing)
            Me.dateManuf = conv.ConvertDBNull(drow("dateManuf"), Nothing)
            Me.dateExp = conv.ConvertDBNull(drow("dateExp"), Nothing)
            drow = Nothing
        End If
    End Sub


    Public Sub save(ByVal idwo As Integer, ByRef dbAccess As CDBAccess)
        'save to WO table
        Dim requete As String

        requete = "update wo set dateWO = " & sqlDate(Me.dateWO) & ", dateDeadLine = " & sqlDate(Me.dateDeadLine) & ", dateManuf = " & sqlDate(Me.dateManuf) & ", dateExp = " & sqlDate(Me.dateExp) & " where idwo = " & idwo
        dbAccess.executeRequeteAction(requete, -1)
        Me.flagModified = False
    End Sub

    Private Function sqlDate(ByVal d As Date) As String
        If d = Date.MinValue Then Return "NULL"
        ' The ISO-style pattern with a literal T and the invariant culture keeps the text
        ' independent of the server's regional date settings.
        Return "'" & d.ToString("yyyy-MM-dd'T'HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'"
    End Function


End Class
