Imports System.Text

''' <summary>
''' Returns, for the client whose key is in IDTiers, one row per forwarder account link in
''' COMPTETRANS, giving the forwarder's name and the account label, packed in a new DataSet. This
''' hides CClient's getListeTransitaires, which returns a DataView instead.
''' </summary>
<Serializable()> _
Public Class CClientDossier
    Inherits TalvoVia.CClient

#Region "Fonctions publiques"

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Renvoie les transitaires associés au Client
    ''' </summary>
    ''' <returns>Liste de transitaires</returns>
    ''' <history>
    ''' 	Vendredi 25 septembre 2009	Créé
    ''' </history>
    ''' --------------------------------------------------------------------------------
    Public Function getListeTransitaires() As DataSet

        Dim ds As New DataSet
        Dim dv As DataView

        StringBuilder = New StringBuilder
        ' The LEFT JOIN on COMPTE keeps links that have no matching account; IDCOMPTE and CLIBELLE
        ' are then null for those rows.
        StringBuilder.Append("SELECT COMPTETRANS.IDCOMPTETRANS, COMPTE.IDCOMPTE, TIERS.NOM AS TNOM, COMPTE.LIBELLE AS CLIBELLE FROM COMPTETRANS INNER JOIN TIERS ON COMPTETRANS.IDTRANS = TIERS.IDTIERS LEFT JOIN COMPTE ON COMPTETRANS.IDCOMPTE = COMPTE.IDCOMPTE WHERE COMPTETRANS.IDTIERS = ").Append(IDTiers)
        Tool.setAccesBD(dbAccess)

        dv = New DataView(dbAccess.executeRequeteSelect(StringBuilder.ToString).Tables(0))
        ' A DataTable can belong to only one DataSet, so the query's table is copied before it is
        ' added to the returned one.
        ds.Tables.Add(dv.Table.Copy())

        Return ds

    End Function

#End Region

End Class
