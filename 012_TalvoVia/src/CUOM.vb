Imports System.Text
Imports AMS_DBTools
Imports AMS_DBTools.CDBAccess
Imports AMS_DBTools.CDBTools

''' <summary>
''' Only the eight public fields are serialized; the helpers are excluded, and setAccesBD supplies
''' the database access afterwards.
''' </summary>
<Serializable()> _
Public Class CUOM

    Public IDUOM As Integer
    Public UOM As String
    Public Valeur As Decimal
    Public Divisible As Boolean

    Public unite As String
    Public coef As Decimal
    ''' <summary>
    ''' COEFBASE, COEFUOM and Valeur must all be non-zero for save and modify to run.
    ''' </summary>
    Public COEFBASE As Decimal
    Public COEFUOM As Decimal

    <NonSerialized()> Private StringBuilder As System.Text.StringBuilder
    <NonSerialized()> Private dbAccess As New CDBAccess
    <NonSerialized()> Private Converter As New CConvert
    <NonSerialized()> Private Tool As New CTools


    ''' <summary>
    ''' Renvoit la liste des UOM pour un IDRef
    ''' </summary>
    ''' <param name="IDRef">IDRef</param>
    ''' <returns>
    ''' DataSet contenant les infos
    ''' </returns>
    Public Overloads Function getListe(ByVal IDRef As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, Optional ByVal DisplayAll As Boolean = False) As DataSet

        ' Tool gets the same access before it builds the filtered query text.
        Tool.setAccesBD(dbAccess)
        ' The column list, FROM clause and the WHERE on IDREF are passed to CreerRequeteFiltre
        ' together with Spread, IDUser and Filtre, and the resulting query is run as is.
        Return dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "UOMPN.IDUOM,uom.unitemesure,uom.coef", _
                                                                     "FROM UOMPN INNER JOIN UOM ON UOMPN.IDUOM = UOM.IDUOM", Filtre, "WHERE UOMPN.IDREF = " & IDRef, True, DisplayAll, "", "", "", ""), -1)


    End Function

    Public Overloads Function getListe(ByVal IDRef As Integer) As DataSet

        ' The first half gives the reference's base unit with a fixed VALEUR of 1 and DIVISIBLE
        ' taken from REF.UNITCANBESPLIT, 0 when null; the second half adds the units linked in
        ' UOMPN. UNION drops identical rows, and without ORDER BY the row order is not fixed.
        Return Me.dbAccess.executeRequeteSelect("(SELECT UOM.IDUOM, 1 AS VALEUR, ISNULL(REF.UNITCANBESPLIT, 0) AS DIVISIBLE, UOM.LIBELLE FROM REF INNER JOIN UOM ON REF.IDUOMBASE = UOM.IDUOM WHERE REF.IDREF = " & IDRef & ") UNION (SELECT UOMPN.IDUOM, UOMPN.VALEUR, UOMPN.DIVISIBLE, UOM.LIBELLE FROM UOMPN INNER JOIN UOM ON UOMPN.IDUOM = UOM.IDUOM WHERE UOMPN.IDREF = " & IDRef & ")", -1)

    End Function

    Public Sub setAccesBD(ByVal dbAccess As CDBAccess)
        Me.dbAccess = dbAccess
    End Sub

    ''' <summary>
    ''' enregistre un UOM pour un IDRef
    ''' </summary>
    ''' <param name="IDRef">IDRef</param>
    ''' <param name="IDUser">IDUser</param>
    Public Sub save(ByVal IDRef As Integer, ByVal IDUser As Integer)

        ' All three values are checked before any SQL is built; for example COEFBASE = 0 throws
        ' and nothing is inserted.
        If COEFBASE = 0 Or COEFUOM = 0 Or Valeur = 0 Then
            Throw New Exception("Invalide UOM values")
        End If

        StringBuilder = New System.Text.StringBuilder
        StringBuilder.Append("INSERT INTO UOMPN(IDREF, IDUOM, VALEUR,COEFBASE,COEFUOM, DIVISIBLE, [USER], DATE) VALUES(")
        StringBuilder.Append(IDRef).Append(", ")
        StringBuilder.Append(IDUOM).Append(", ")
        StringBuilder.Append(Valeur.ToString(System.Globalization.CultureInfo.InvariantCulture)).Append(", ")
        StringBuilder.Append(COEFBASE.ToString(System.Globalization.CultureInfo.InvariantCulture)).Append(", ")
        StringBuilder.Append(COEFUOM.ToString(System.Globalization.CultureInfo.InvariantCulture)).Append(", ")
        ' Convert.ToSingle turns True into 1 and False into 0, so DIVISIBLE is stored as a number.
        StringBuilder.Append(Convert.ToSingle(Divisible)).Append(", ")
        StringBuilder.Append(IDUser).Append(", """)
        StringBuilder.Append(Date.Now).Append(""")")
        dbAccess.executeRequeteAction(StringBuilder.ToString, -1)

    End Sub

    ''' <summary>
    ''' supprime un UOM pour un IDRef
    ''' </summary>
    Public Sub del(ByVal IDRef As Integer)
        ' A UOMPN row is identified by the pair of unit and reference, so only that pair's link is
        ' removed.
        dbAccess.executeRequeteAction("DELETE FROM UOMPN WHERE IDUOM = " & Me.IDUOM & " AND IDREF =" & IDRef, -1)
    End Sub

    ''' <summary>
    ''' Modifie un UOM
    ''' </summary>
    Public Sub modify(ByVal IDRef As Integer, ByVal IDUser As Integer)

        ' Same rule as save: a zero coefficient or value throws before the update.
        If COEFBASE = 0 Or COEFUOM = 0 Or Valeur = 0 Then
            Throw New Exception("Invalide UOM values")
        End If

        StringBuilder = New System.Text.StringBuilder
        StringBuilder.Append("UPDATE UOMPN SET VALEUR = ").Append(Valeur.ToString(System.Globalization.CultureInfo.InvariantCulture)).Append(", ")
        StringBuilder.Append("DIVISIBLE = ").Append(Convert.ToSingle(Divisible)).Append(", ")
        StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
        StringBuilder.Append("COEFBASE = ").Append(COEFBASE.ToString(System.Globalization.CultureInfo.InvariantCulture)).Append(", ")
        StringBuilder.Append("COEFUOM = ").Append(COEFUOM.ToString(System.Globalization.CultureInfo.InvariantCulture)).Append(", ")
        StringBuilder.Append("DATE = """).Append(Date.Now).Append(""" ")
        ' The row is found by IDUOM and IDREF, so neither of them is changed by this update.
        StringBuilder.Append("WHERE IDUOM = ").Append(IDUOM)
        StringBuilder.Append(" AND IDREF = ").Append(IDRef)
        dbAccess.executeRequeteAction(StringBuilder.ToString, -1)

    End Sub

    ''' <summary>
    ''' The parameters shadow the IDUOM field, so the object's own unit is not used here.
    ''' </summary>
    Public Function DejaPresent(ByVal IDRef As Integer, ByVal IDUOM As Integer) As Boolean

        Dim count As Integer = dbAccess.executeRequeteSelectUnique("SELECT 1 FROM UOMPN WHERE IDUOM = " & IDUOM & " AND IDREF = " & IDRef, -1)
        ' True only when the single returned value is 1, which the SELECT 1 yields when the pair
        ' already exists in UOMPN.
        Return count = 1

    End Function

    ''' <summary>
    ''' Renvoit la liste des UOM 
    ''' </summary>
    ''' <returns>DataSet contenant les infos</returns>
    Public Function getListeUOM(ByVal IDRef As Integer) As DataSet

        Tool.setAccesBD(dbAccess)
        ' Returns full UOM rows for the units linked to the reference; unlike the two-argument
        ' getListe, the base unit only appears when it also has a UOMPN row.
        Return dbAccess.executeRequeteSelect("SELECT * FROM UOM WHERE IDUOM IN (SELECT UOMPN.IDUOM FROM UOMPN WHERE UOMPN.IDREF = " & IDRef & ")", -1)

    End Function

    Friend Function getListeAllUOM() As DataSet

        Tool.setAccesBD(dbAccess)
        ' Returns every unit in UOM, whatever it is linked to.
        Return dbAccess.executeRequeteSelect("SELECT * FROM UOM ", -1)

    End Function

    Friend Function isUOMExiste(ByVal UOM As String) As Integer

        Tool.setAccesBD(dbAccess)
        ' Single quotes in the label are doubled so the text stays within the literal; isnull
        ' turns a null IDUOM into 0.
        Return dbAccess.executeRequeteSelectUnique("SELECT isnull(iduom,0) FROM UOM where LIBELLE = '" & Replace(UOM, "'", "''") & "'", -1)

    End Function

End Class
