Imports System.Text

''' <summary>
''' Lists the forwarders linked to the supplier whose key is in IDTiers through COMPTETRANS. The
''' forwarder key is renamed IDTIERS so that the view offers the same IDTIERS and NOM columns as
''' CClient's TRANSIT-based list.
''' </summary>
<Serializable()> _
Public Class CFournisseur
    Inherits TalvoVia.Third.CThird

#Region "Fonctions publiques"

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Renvoie les transitaires associés au Fournisseur
    ''' </summary>
    ''' <returns>Liste de Transitaires</returns>
    ''' <history>
    ''' 	Lundi 16 mars 2009	Créé
    ''' </history>
    ''' --------------------------------------------------------------------------------
    Public Function getListeTransitaires() As DataView

        Dim ds As New DataSet
        Dim dv As DataView

        StringBuilder = New StringBuilder
        ' There is no DISTINCT, so a forwarder with several account rows for this supplier appears
        ' once per row.
        StringBuilder.Append("SELECT COMPTETRANS.IDTRANS AS IDTIERS, TIERS.NOM FROM COMPTETRANS INNER JOIN TIERS ON TIERS.IDTIERS = COMPTETRANS.IDTRANS WHERE COMPTETRANS.IDTIERS = ").Append(IDTiers)
        Tool.setAccesBD(dbAccess)
        ds = dbAccess.executeRequeteSelect(StringBuilder.ToString)

        dv = New DataView(ds.Tables(0), Nothing, Nothing, DataViewRowState.CurrentRows)

        Return dv

    End Function

#End Region

End Class
