Imports System.Text
Imports AMS_DBTools
Imports AMS_DBTools.CDBAccess


<Serializable()> _
Public Class CUOMConverter

    'Crée cette class pour pourvoir mutualiser l'update des UOM 

    Public Table As String
    ''' <summary>
    ''' These three names go straight into the SQL text as column and view names, so each must name
    ''' a real column or view.
    ''' </summary>
    Public ChampQte As String
    Public ChampQteUOMBase As String
    Public VueErreur As String
    Public IDRef As Integer

    <NonSerialized()> Private dbAccess As New CDBAccess
    <NonSerialized()> Private StringBuilder As System.Text.StringBuilder

    ''' <summary>
    ''' Tab becomes Table, Qte becomes ChampQte, UOM becomes the base-quantity column
    ''' ChampQteUOMBase, Vue becomes VueErreur and ID becomes IDRef.
    ''' </summary>
    Public Sub New(ByVal Tab As String, ByVal Qte As String, ByVal UOM As String, ByVal Vue As String, ByVal ID As Integer)
        Table = Tab
        ChampQte = Qte
        ChampQteUOMBase = UOM
        VueErreur = Vue
        IDRef = ID
    End Sub

    Public Sub setAccesBD(ByVal dbAccess As CDBAccess)
        Me.dbAccess = dbAccess
    End Sub

    ''' <summary>
    ''' Rewrites the base-unit quantity from the view's rows for IDRef and returns whatever
    ''' executeRequeteAction returns.
    ''' </summary>
    Public Function ConvertUOMBase() As Integer
        ' Usual tables divide the view's quantity by COEFFUOMREEL and join on the column named ID
        ' plus the table name; for example, with Table X the join is X.IDX = CORRECTION.IDX, and a
        ' quantity of 12 with a coefficient of 4 stores 3.
        If Table <> "RESESTOCK" Then
            StringBuilder = New System.Text.StringBuilder
            StringBuilder.Append("UPDATE ").Append(Table).Append(" SET ").Append(ChampQteUOMBase)
            StringBuilder.Append(" = CORRECTION.").Append(ChampQte)
            StringBuilder.Append(" / CORRECTION.COEFFUOMREEL FROM (select * from ").Append(VueErreur)
            StringBuilder.Append(" WHERE IDREF=").Append(IDRef).Append(")as CORRECTION")
            StringBuilder.Append(" WHERE ").Append(Table).Append(".IDREF=").Append(IDRef)
            StringBuilder.Append(" AND ").Append(Table).Append(".ID").Append(Table).Append("=CORRECTION.ID").Append(Table)
        Else
            ' RESESTOCK divides the view's own base quantity and joins on IDLGNE; only the view is
            ' limited to IDRef, not the table.
            StringBuilder = New System.Text.StringBuilder
            StringBuilder.Append("UPDATE ").Append(Table).Append(" SET ").Append(ChampQteUOMBase)
            StringBuilder.Append(" = CORRECTION.").Append(ChampQteUOMBase)
            StringBuilder.Append(" / CORRECTION.COEFFUOMREEL FROM (select * from ").Append(VueErreur)
            StringBuilder.Append(" WHERE IDREF=").Append(IDRef).Append(")as CORRECTION")
            StringBuilder.Append(" WHERE ").Append(Table).Append(".IDLGNE=CORRECTION.IDLGNE")
        End If
        Return dbAccess.executeRequeteAction(StringBuilder.ToString, -1)
    End Function

End Class
