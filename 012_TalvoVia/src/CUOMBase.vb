Imports System.Text
Imports AMS_DBTools
Imports AMS_DBTools.CDBAccess
Imports AMS_DBTools.CDBTools
Imports PeldeRex.CGridFilter
Imports PeldeRex.CGridSort
Imports System.Data.DataView
Imports System.Data.DataSet
Imports System.Data.DataTable
Imports System.Data.DataTableReader

''' <summary>
''' Only dbAccess is excluded from serialization; Converter and Tool are serialized with the fields.
''' </summary>
<Serializable()> _
Public Class CUOMBase

    Public IDUOM As Integer
    Public Libelle As String
    Public Unite As Integer
    Public Coef As Decimal
    Public Defaut As Boolean
    <NonSerialized()> Private dbAccess As New CDBAccess
    Private Converter As New CConvert
    Private Tool As New CTools

    Public Sub setAccesBD(ByVal dbAccess As CDBAccess)
        Me.dbAccess = dbAccess
    End Sub

    ''' <summary>
    ''' Reads the first row of the result, so an IDUOM with no row fails at Rows(0); ConvertDBNull
    ''' gets 0 as its default for every column, including LIBELLE.
    ''' </summary>
    Public Sub getInfosUOM(ByVal IDUOM As Integer)

        Dim ds As DataSet
        ds = dbAccess.executeRequeteSelect("SELECT * FROM UOM WHERE IDUOM =" & IDUOM, -1)
        Me.IDUOM = Converter.ConvertDBNull(ds.Tables(0).Rows(0).Item("IDUOM"), 0)
        Me.Libelle = Converter.ConvertDBNull(ds.Tables(0).Rows(0).Item("LIBELLE"), 0)
        Me.Unite = Converter.ConvertDBNull(ds.Tables(0).Rows(0).Item("UNITEMESURE"), 0)
        Me.Coef = Converter.ConvertDBNull(ds.Tables(0).Rows(0).Item("COEF"), 0)
        Me.Defaut = Converter.ConvertDBNull(ds.Tables(0).Rows(0).Item("DEFAUT"), 0)

    End Sub

    Public Sub modify(ByVal IDUser As Integer)

        Dim StringBuilder As New System.Text.StringBuilder
        StringBuilder.Append("UPDATE UOM SET ")
        ' Double quotes inside the label are doubled, so a label like 5" is written 5"" and stays
        ' within the literal.
        StringBuilder.Append(" LIBELLE = """).Append(Replace(Libelle, """", """"""))
        ' Defaut is written as its Boolean text between quotes, whereas save writes 1 or null.
        StringBuilder.Append(""", DEFAUT = """).Append(Defaut)
        StringBuilder.Append(""", UNITEMESURE = """).Append(Unite)
        ' Coef is appended with the current culture, so its decimal separator follows that
        ' culture.
        StringBuilder.Append(""", Coef = ").Append(Coef)
        StringBuilder.Append(", [USER] = ").Append(IDUser)
        StringBuilder.Append(", DATE = """).Append(Date.Now)
        StringBuilder.Append(""" WHERE IDUOM = ").Append(IDUOM)
        dbAccess.executeRequeteAction(StringBuilder.ToString, -1)

    End Sub

    ''' <summary>
    ''' DejaPresent checks the IDUOM held before save takes a new id, so the check concerns the
    ''' incoming value, not the id that gets inserted.
    ''' </summary>
    Public Sub save(ByVal IDUser As Integer)

        'Vérif si déjà présent
        If DejaPresent() Then
            Throw New DuplicateNameException
        Else
            'Récup Info
            Tool.setAccesBD(dbAccess)
            ' The id is replaced only after the duplicate check has passed.
            Me.IDUOM = Tool.getFirstID("UOM", "IDUOM")

            Dim StringBuilder As New System.Text.StringBuilder
            StringBuilder.Append("INSERT INTO UOM(IDUOM, LIBELLE,DEFAUT, [USER], DATE,UNITEMESURE,COEF) VALUES(").Append(IDUOM)
            StringBuilder.Append(", """).Append(Replace(Libelle, """", """"""))
            ' A False Defaut is stored as null and a True one as 1.
            If Not Defaut Then
                StringBuilder.Append(""", ").Append("null")
            Else
                StringBuilder.Append(""", ").Append("1")
            End If

            StringBuilder.Append(", ").Append(IDUser)
            StringBuilder.Append(", """).Append(Date.Now)
            ' Unite 0 means no measuring unit: UNITEMESURE and COEF are both stored as null.
            ' Otherwise, for example Unite 3 with Coef 2.5, the values end with "3", 2.5 and the
            ' close bracket.
            If Unite = 0 Then
                StringBuilder.Append(""", ").Append("null")
                StringBuilder.Append(", ").Append("null")
                StringBuilder.Append(")")
            Else
                StringBuilder.Append(""", """).Append(Unite)
                StringBuilder.Append(""", ").Append(Coef)
                StringBuilder.Append(")")
            End If

            dbAccess.executeRequeteAction(StringBuilder.ToString, -1)
        End If
    End Sub

    Private Function DejaPresent() As Boolean

        Dim StringBuilder As New System.Text.StringBuilder
        StringBuilder.Append("SELECT 1 FROM UOM WHERE IDuom =").Append(IDUOM)

        Dim count As Integer = dbAccess.executeRequeteSelectUnique(StringBuilder.ToString, -1)
        ' Any non-zero value counts as present.
        Return (count <> 0)

    End Function

End Class
