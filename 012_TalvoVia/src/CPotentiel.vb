Imports System.Text
Imports AMS_DBTools
Imports AMS_DBTools.CDBAccess
Imports PeldeRex.CGridSort
Imports PeldeRex.CGridFilter

''' <summary>
''' Only the four public fields travel when an instance is serialized; the helper objects are
''' excluded and are not rebuilt by deserialization, so setAccesBD is how a caller hands in the
''' database access that the queries use.
''' </summary>
<Serializable()> _
Public Class CPotentiel

    ''' <summary>
    ''' save overwrites this with a new id before inserting, and del and modify use it as the only
    ''' key, so they act on the row this object was last saved as or given.
    ''' </summary>
    Public IDPot As Integer
    Public Type As Char
    Public Valeur As Decimal
    Public IDTypeActionMaintenance As Integer
    <NonSerialized()> Private StringBuilder As System.Text.StringBuilder
    <NonSerialized()> Private dbAccess As New CDBAccess
    <NonSerialized()> Private Converter As New CConvert
    <NonSerialized()> Private Tool As New CTools


    ''' <summary>
    ''' Renvoit la liste des potentiels pour un IDRef
    ''' </summary>
    ''' <param name="IDRef">IDRef</param>
    ''' <returns>
    ''' DataSet contenant les infos
    ''' </returns>
    Public Function getListe(ByVal IDRef As Integer) As DataSet

        ' A fresh builder per call keeps text from an earlier query out of this one.
        StringBuilder = New System.Text.StringBuilder

        StringBuilder.Append("SELECT IDPOTAUTO, IDTYPEACTIONMAINT, TYPE, VALEUR FROM POTAUTO WHERE POTAUTO.IDREF = ").Append(IDRef)

        ' Returns one row per potential of the reference, with columns IDPOTAUTO,
        ' IDTYPEACTIONMAINT, TYPE and VALEUR.
        Return dbAccess.executeRequeteSelect(StringBuilder.ToString, -1)

    End Function

    ''' <summary>
    ''' Replaces the CDBAccess created with the object; save passes this same access on to Tool.
    ''' </summary>
    Public Sub setAccesBD(ByVal dbAccess As CDBAccess)
        Me.dbAccess = dbAccess
    End Sub

    ''' <summary>
    ''' enregistre un potentiel pour un IDRef
    ''' </summary>
    ''' <param name="IDRef">IDRef</param>
    ''' <param name="IDUser">IDUser</param>
    Public Sub save(ByVal IDRef As Integer, ByVal IDUser As Integer)

        ' Tool has to share the connection before it is asked for the next id.
        Tool.setAccesBD(dbAccess)
        IDPot = Tool.getFirstID("POTAUTO", "IDPOTAUTO")

        StringBuilder = New System.Text.StringBuilder
        StringBuilder.Append("INSERT INTO POTAUTO(IDPOTAUTO, IDTYPEACTIONMAINT, IDREF, TYPE, VALEUR, [USER], DATE) VALUES(")
        StringBuilder.Append(IDPot).Append(", ")
        StringBuilder.Append(IDTypeActionMaintenance).Append(", ")
        ' The Char in Type is written between double quotes, so the database must accept
        ' double-quoted text literals.
        StringBuilder.Append(IDRef).Append(", """)
        StringBuilder.Append(Type).Append(""", ")
        ' The invariant culture keeps a point as the decimal separator: 12.5 is written "12.5",
        ' never "12,5", which would split into two values inside the list.
        StringBuilder.Append(Valeur.ToString(System.Globalization.CultureInfo.InvariantCulture)).Append(", ")
        StringBuilder.Append(IDUser).Append(", """)
        ' Date.Now is written as text in the current culture's default date format.
        StringBuilder.Append(Date.Now).Append(""")")
        dbAccess.executeRequeteAction(StringBuilder.ToString, -1)

    End Sub

    'supprime un potentiel
    Public Sub del()

        ' Only IDPot selects the row; IDRef plays no part here.
        dbAccess.executeRequeteAction("DELETE FROM POTAUTO WHERE IDPOTAUTO = " & IDPot, -1)

    End Sub

    'Modifie un potentiel
    Public Sub modify(ByVal IDUser As Integer)

        StringBuilder = New System.Text.StringBuilder
        StringBuilder.Append("UPDATE POTAUTO SET IDTYPEACTIONMAINT = ").Append(IDTypeActionMaintenance).Append(", ")
        StringBuilder.Append("TYPE = """).Append(Type).Append(""", ")
        StringBuilder.Append("VALEUR = ").Append(Valeur.ToString(System.Globalization.CultureInfo.InvariantCulture)).Append(", ")
        StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
        StringBuilder.Append("DATE = """).Append(Date.Now).Append(""" ")
        ' IDREF is not in the SET list, so an update never moves a potential to another reference.
        StringBuilder.Append("WHERE POTAUTO.IDPOTAUTO = ").Append(IDPot)
        dbAccess.executeRequeteAction(StringBuilder.ToString, -1)

    End Sub


End Class
