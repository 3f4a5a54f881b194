Imports System.Text
Imports DRADEREX_DBTools

''' <summary>
''' Only the public data fields are part of the serialized state; the four NonSerialized helper
''' fields are left out of it.
''' </summary>
<Serializable()> Public Class CComponentKit

    ''' <summary>
    ''' Reference id of this component, used as the IDREF key by getUOM, getCaracteristiques, save,
    ''' modify and del.
    ''' </summary>
    Public IDRef As Integer
    Public PN As String
    Public Qte As Integer
    Public IDUOM As Integer
    ''' <summary>
    ''' Filled by getUOM; it keeps its previous contents when the reference has no unit rows.
    ''' </summary>
    Public UOM() As CUOM
    Public Caracteristiques() As SCaracteristiqueKit
    ''' <summary>
    ''' Position of the component within its kit; getListe sorts its rows by this column.
    ''' </summary>
    Public RANG As Integer

    <NonSerialized()> Private StringBuilder As StringBuilder
    ''' <summary>
    ''' Default instance, replaced by setAccesBD; every helper object created in this class is
    ''' handed this same instance, so all queries go through one connection object.
    ''' </summary>
    <NonSerialized()> Private dbAccess As New CDBAccess
    <NonSerialized()> Private Converter As New CConvert
    <NonSerialized()> Private Tool As New CTools

    <Serializable()> Public Structure SCaracteristiqueKit
        Public Caracteristique As CCharacteristic
        Public Valeur As String
    End Structure

    ''' <summary>
    ''' Builds a filtered SELECT through CreerRequeteFiltre, joining KIT to REF and UOM and
    ''' restricted to one kit, sorted by rang; Tool gets this class's dbAccess first so it queries
    ''' the same connection.
    ''' </summary>
    Public Function getListe(ByVal IDKit As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, Optional ByVal DisplayAll As Boolean = False) As DataSet
        Tool.setAccesBD(dbAccess)
        Return dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "KIT.IDREF", "FROM KIT INNER JOIN REF ON REF.IDREF = KIT.IDREF INNER JOIN UOM ON KIT.IDUOM = UOM.IDUOM", Filtre, "WHERE KIT.IDKIT = " & IDKit & " Order by rang ", True, DisplayAll, "", "", "", ""), -1)
    End Function

    ''' <summary>
    ''' Rebuilds UOM from the unit list of IDRef, one new CUOM per row, with DBNull columns replaced
    ''' by 0, False or "".
    ''' </summary>
    Public Sub getUOM()
        Dim UOMTmp As New CUOM
        UOMTmp.setAccesBD(dbAccess)
        Dim DS As DataSet = UOMTmp.getListe(IDRef)
        If DS.Tables(0).Rows.Count > 0 Then
            ReDim UOM(DS.Tables(0).Rows.Count - 1)
            For i As Integer = 0 To DS.Tables(0).Rows.Count - 1
                UOM(i) = New CUOM
                UOM(i).IDUOM = Converter.ConvertDBNull(DS.Tables(0).Rows(i)("IDUOM"), 0)
                UOM(i).Divisible = Converter.ConvertDBNull(DS.Tables(0).Rows(i)("DIVISIBLE"), False)
                UOM(i).UOM = Converter.ConvertDBNull(DS.Tables(0).Rows(i)("LIBELLE"), "")
                UOM(i).Valeur = Converter.ConvertDBNull(DS.Tables(0).Rows(i)("VALEUR"), False)
            Next
        End If
    End Sub

    ''' <summary>
    ''' For each characteristic of IDRef, creates a CCharacteristic sharing dbAccess, starts from
    ''' its default value VALEURDEF, loads its details, and when GetValue is True replaces the value
    ''' with the one stored in CARACTKIT for this kit and reference.
    ''' </summary>
    Public Sub getCaracteristiques(ByVal IDKit As Integer, ByVal GetValue As Boolean)
        Dim Caract As New CCharacteristic
        Caract.setAccesBD(dbAccess)
        Dim DS As DataSet = Caract.getListe(Me.IDRef)

        If DS.Tables(0).Rows.Count > 0 Then
            ReDim Caracteristiques(DS.Tables(0).Rows.Count - 1)

            For i As Integer = 0 To DS.Tables(0).Rows.Count - 1
                Caracteristiques(i).Caracteristique = New CCharacteristic
                Caracteristiques(i).Caracteristique.setAccesBD(dbAccess)
                Caracteristiques(i).Caracteristique.IDCaracteristique = Converter.ConvertDBNull(DS.Tables(0).Rows(i)("IDCARACT"), 0)
                Caracteristiques(i).Valeur = Converter.ConvertDBNull(DS.Tables(0).Rows(i)("VALEURDEF"), Nothing)
                ' GetInfos runs after IDCaracteristique and the connection are set, since it looks
                ' the characteristic up by that id.
                Caracteristiques(i).Caracteristique.GetInfos()
                If GetValue Then
                    Caracteristiques(i).Valeur = Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT VALEUR FROM CARACTKIT WHERE IDCARACT = " & Caracteristiques(i).Caracteristique.IDCaracteristique & " AND IDKIT = " & IDKit & " AND IDREF = " & IDRef, -1), Nothing)
                    ' In VB a Nothing string compares equal to "", so for list-type
                    ' characteristics both an empty and a missing value end up as Nothing.
                    If Caracteristiques(i).Caracteristique.Liste AndAlso Caracteristiques(i).Valeur = "" Then Caracteristiques(i).Valeur = Nothing
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Call before the other methods so their queries run on the caller's connection.
    ''' </summary>
    Public Sub setAccesBD(ByVal dbAccess As CDBAccess)
        Me.dbAccess = dbAccess
    End Sub

    ''' <summary>
    ''' Inserts the KIT row, then one CARACTKIT row per loaded characteristic, all keyed on IDKit
    ''' and IDRef; each statement takes its own Date.Now.
    ''' </summary>
    Public Sub save(ByVal IDKit As Integer, ByVal IDUser As Integer)
        StringBuilder = New StringBuilder
        StringBuilder.Append("INSERT INTO KIT(IDKIT, IDREF, QTE, IDUOM, RANG, [USER], DATE) VALUES(")
        StringBuilder.Append(IDKit).Append(", ")
        StringBuilder.Append(IDRef).Append(", ")
        StringBuilder.Append(Qte).Append(", ")
        StringBuilder.Append(IDUOM).Append(", ")
        StringBuilder.Append(RANG).Append(", ")
        StringBuilder.Append(IDUser).Append(", """)
        ' The date is written as its default string form wrapped in double quotes.
        StringBuilder.Append(Date.Now).Append(""")")
        dbAccess.executeRequeteAction(StringBuilder.ToString, -1)

        ' When characteristics were never loaded, only the KIT row is written.
        If Not Caracteristiques Is Nothing Then
            For i As Integer = 0 To Caracteristiques.GetUpperBound(0)
                StringBuilder = New StringBuilder
                StringBuilder.Append("INSERT INTO CARACTKIT(IDCARACT, IDKIT, IDREF, VALEUR, [USER], DATE) VALUES(")
                StringBuilder.Append(Caracteristiques(i).Caracteristique.IDCaracteristique).Append(", ")
                StringBuilder.Append(IDKit).Append(", ")
                StringBuilder.Append(IDRef).Append(", """)
                ' The value sits inside double quotes, so embedded double quotes are doubled:
                ' 12"x3 becomes 12""x3.
                StringBuilder.Append(Replace(Caracteristiques(i).Valeur, """", """""")).Append(""", ")
                StringBuilder.Append(IDUser).Append(", """)
                StringBuilder.Append(Date.Now).Append(""")")
                dbAccess.executeRequeteAction(StringBuilder.ToString, -1)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Removes this component's KIT row and its CARACTKIT rows from the given kit.
    ''' </summary>
    Public Sub del(ByVal IDKit As Integer)
        dbAccess.executeRequeteAction("DELETE FROM KIT WHERE IDKIT = " & IDKit & " AND IDREF =" & IDRef, -1)
        dbAccess.executeRequeteAction("DELETE FROM CARACTKIT WHERE IDKIT = " & IDKit & " AND IDREF = " & IDRef, -1)
    End Sub

    ''' <summary>
    ''' Updates the KIT row, then each loaded characteristic's CARACTKIT row; these are UPDATE
    ''' statements only, so a characteristic with no existing row is not written.
    ''' </summary>
    Public Sub modify(ByVal IDKit As Integer, ByVal IDUser As Integer)
        StringBuilder = New StringBuilder
        StringBuilder.Append("UPDATE KIT SET QTE = ").Append(Qte).Append(", ")
        StringBuilder.Append("IDUOM = ").Append(IDUOM).Append(", ")
        StringBuilder.Append("RANG = ").Append(RANG).Append(", ")
        StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
        StringBuilder.Append("DATE = """).Append(Date.Now).Append(""" ")
        StringBuilder.Append("WHERE IDKIT = ").Append(IDKit)
        StringBuilder.Append(" AND IDREF = ").Append(IDRef)
        dbAccess.executeRequeteAction(StringBuilder.ToString, -1)

        If Not Caracteristiques Is Nothing Then
            For i As Integer = 0 To Caracteristiques.GetUpperBound(0)
                StringBuilder = New StringBuilder
                ' Here the value is wrapped in single quotes, so single quotes are doubled
                ' instead: O'Neil becomes O''Neil.
                StringBuilder.Append("UPDATE CARACTKIT SET VALEUR = '").Append(Replace(Caracteristiques(i).Valeur, "'", "''")).Append("', ")
                StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
                StringBuilder.Append("DATE = """).Append(Date.Now).Append(""" ")
                StringBuilder.Append("WHERE IDKIT = ").Append(IDKit)
                StringBuilder.Append(" AND IDREF = ").Append(IDRef)
                StringBuilder.Append(" AND IDCARACT = ").Append(Caracteristiques(i).Caracteristique.IDCaracteristique)
                dbAccess.executeRequeteAction(StringBuilder.ToString, -1)
            Next
        End If

    End Sub

    ''' <summary>
    ''' The IDRef parameter hides the field of the same name. A nonzero result returns True;
    ''' otherwise the function ends without a Return and yields the Boolean default False.
    ''' </summary>
    Public Function DejaPresent(ByVal IDKit As Integer, ByVal IDRef As Integer) As Boolean
        Dim Resultat As Integer = CInt(dbAccess.executeRequeteSelectUnique("SELECT 1 FROM KIT WHERE IDKIT = " & IDKit & " AND IDREF = " & IDRef, -1))
        If Not Resultat = 0 Then Return True
    End Function

End Class
