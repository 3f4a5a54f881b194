Imports System.Text
Imports DRADEREX_DBTools

''' <summary>
''' An interchange links two references through two rows, one per direction, whose relation types
''' are reciprocal as given by RELATIONTYPEINTERCHANGE.
''' </summary>
<Serializable()> _
Public Class CInterchange

    ''' <summary>
    ''' The linked reference: IDREF2 in the row saved from IDRef1, and IDREF1 in the reverse row.
    ''' </summary>
    Public IDRef As Integer
    Public PN As String
    Public IDDocScan As Integer
    ''' <summary>
    ''' Relation type of the forward row; its reciprocal is looked up for the reverse row.
    ''' </summary>
    Public IDRelation As Integer
    Public Commentaire As String

    <NonSerialized()> Private StringBuilder As StringBuilder
    <NonSerialized()> Private dbAccess As New CDBAccess
    <NonSerialized()> Private Converter As New CConvert
    <NonSerialized()> Private Tool As New CTools

    ''' <summary>
    ''' Lists the references linked from IDRef1, joining REF on IDREF2 so the rows describe the
    ''' target references.
    ''' </summary>
    Public Function getListe(ByVal IDRef1 As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, Optional ByVal DisplayAll As Boolean = False) As DataSet
        Tool.setAccesBD(dbAccess)
        getListe = dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "IDREF2", _
                                                          "FROM INTERCHANGE INNER JOIN REF ON REF.IDREF = INTERCHANGE.IDREF2", Filtre, _
                                                          "WHERE INTERCHANGE.IDREF1 = " & IDRef1, True, DisplayAll, "", "", "", ""), -1)
    End Function

    Public Sub setAccesBD(ByVal dbAccess As CDBAccess)
        Me.dbAccess = dbAccess
    End Sub

    ''' <summary>
    ''' Inserts the forward row with document and comment, then the reverse row. Example: with
    ''' IDRef1 = 10, IDRef = 20, IDRelation = 3, rows (10, 20, 3) and (20, 10, reciprocal of 3) are
    ''' written.
    ''' </summary>
    Public Sub save(ByVal IDRef1 As Integer, ByVal IDUser As Integer)
        Dim IDReciprocite As Integer
        StringBuilder = New StringBuilder
        StringBuilder.Append("INSERT INTO INTERCHANGE(IDREF1, IDREF2, IDDOCSCAN, IDRELATION, COMMENTAIRE, [USER], DATE) VALUES(")
        StringBuilder.Append(IDRef1).Append(", ")
        StringBuilder.Append(IDRef).Append(", ")
        StringBuilder.Append(IDDocScan).Append(", ")
        StringBuilder.Append(IDRelation).Append(", """)
        ' The comment is enclosed in double quotes, so its double quotes are doubled.
        StringBuilder.Append(Replace(Commentaire, """", """""")).Append(""", ")
        StringBuilder.Append(IDUser).Append(", """)
        StringBuilder.Append(Date.Now).Append(""")")
        dbAccess.executeRequeteAction(StringBuilder.ToString, -1)
        'inserer interchange dans l'autre sens 
        IDReciprocite = CInt(dbAccess.executeRequeteSelectUnique("SELECT RELATIONTYPEINTERCHANGE.IDRECIPROCITE" & _
                                                                 " FROM RELATIONTYPEINTERCHANGE" & _
                                                                 " WHERE RELATIONTYPEINTERCHANGE.IDRELATION = " & IDRelation, -1))
        ' The reverse row swaps the two references and stores only the reciprocal relation, user
        ' and date, with no document or comment.
        StringBuilder = New StringBuilder
        StringBuilder.Append("INSERT INTO INTERCHANGE(IDREF1, IDREF2, IDRELATION, [USER], DATE) VALUES(")
        StringBuilder.Append(IDRef).Append(", ")
        StringBuilder.Append(IDRef1).Append(", ")
        StringBuilder.Append(IDReciprocite).Append(", ")
        StringBuilder.Append(IDUser).Append(", """)
        StringBuilder.Append(Date.Now).Append(""")")
        dbAccess.executeRequeteAction(StringBuilder.ToString, -1)
    End Sub

    ''' <summary>
    ''' Reads the relation currently stored on the forward row. If it is unchanged, only the forward
    ''' row's document, comment, user and date are updated. Otherwise the forward row also gets the
    ''' new relation, and the reverse row is set to the new relation's reciprocal.
    ''' </summary>
    Public Sub modify(ByVal IDRef1 As Integer, ByVal IDUser As Integer)
        Dim ActualIDRelation As Integer = CInt(dbAccess.executeRequeteSelectUnique("SELECT IDRELATION FROM INTERCHANGE WHERE IDREF1 = " & IDRef1 & " AND IDREF2 =" & IDRef, -1))
        'vérifier s'il est nécessaire de modifier le champ relation dans champ intercahnge dans l'autre sens
        If ActualIDRelation = IDRelation Then
            'si pas de modification necéssaires
            StringBuilder = New StringBuilder
            StringBuilder.Append("UPDATE INTERCHANGE SET IDDOCSCAN = ").Append(IDDocScan).Append(", ")
            StringBuilder.Append("COMMENTAIRE = """).Append(Replace(Commentaire, """", """""")).Append(""", ")
            StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
            StringBuilder.Append("DATE = """).Append(Date.Now).Append(""" ")
            StringBuilder.Append("WHERE IDREF1 = ").Append(IDRef1)
            StringBuilder.Append(" AND IDREF2 = ").Append(IDRef)
            dbAccess.executeRequeteAction(StringBuilder.ToString, -1)
        Else
            'modifications nécessaires
            Dim IDReciprocite As Integer = CInt(dbAccess.executeRequeteSelectUnique("SELECT IDRECIPROCITE FROM RELATIONTYPEINTERCHANGE WHERE IDRELATION  = " & IDRelation, -1))

            ' Forward row: new relation plus the same fields as the unchanged case.
            StringBuilder = New StringBuilder
            StringBuilder.Append("UPDATE INTERCHANGE SET IDRELATION = ").Append(IDRelation).Append(", ")
            StringBuilder.Append("IDDOCSCAN = ").Append(IDDocScan).Append(", ")
            StringBuilder.Append("COMMENTAIRE = """).Append(Replace(Commentaire, """", """""")).Append(""", ")
            StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
            StringBuilder.Append("DATE = """).Append(Date.Now).Append(""" ")
            StringBuilder.Append("WHERE IDREF1 = ").Append(IDRef1)
            StringBuilder.Append(" AND IDREF2 = ").Append(IDRef)
            dbAccess.executeRequeteAction(StringBuilder.ToString, -1)
            'inserer interchange dans l'autre sens 
            StringBuilder = New StringBuilder
            ' Reverse row is found by swapping IDREF1 and IDREF2; only its relation, user and date
            ' change.
            StringBuilder.Append("UPDATE INTERCHANGE SET IDRELATION= ").Append(IDReciprocite).Append(", ")
            StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
            StringBuilder.Append("DATE = """).Append(Date.Now).Append(""" ")
            StringBuilder.Append("WHERE IDREF1 = ").Append(IDRef)
            StringBuilder.Append(" AND IDREF2 = ").Append(IDRef1)
            dbAccess.executeRequeteAction(StringBuilder.ToString, -1)
        End If
    End Sub

    ''' <summary>
    ''' Checks only the IDRef1 to IDRef2 direction. A zero result falls through to the Boolean
    ''' default False.
    ''' </summary>
    Public Function DejaPresente(ByVal IDRef1 As Integer, ByVal IDRef2 As Integer) As Boolean
        Dim Resultat As Integer = CInt(dbAccess.executeRequeteSelectUnique("SELECT 1 FROM INTERCHANGE WHERE IDREF1 = " & IDRef1 & " AND IDREF2 = " & IDRef2, -1))
        If Not Resultat = 0 Then Return True
    End Function

End Class
