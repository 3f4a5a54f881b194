Imports System.Text

<Serializable()> _
Public Class CTransitaire
    Inherits TalvoVia.Third.CThird

#Region "Fonctions publiques"

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Renvoie les modes de transport associés au client
    ''' </summary>
    ''' <returns>DataView</returns>
    ''' <history>
    ''' 	mardi 31 octobre 2006	Créé
    ''' </history>
    ''' --------------------------------------------------------------------------------
    Public Function getListeModeTransport() As DataView

        Dim ds As New DataSet
        Dim dv As DataView

        StringBuilder = New StringBuilder
        StringBuilder.Append("SELECT MODETRANSPORT.IDMODETRANSPORT, MODETRANSPORT.LIBELLE FROM MODETRANSPORT WHERE MODETRANSPORT.IDMODETRANSPORT NOT IN (SELECT COMODETRANS.IDMODETRANSPORT FROM COMODETRANS WHERE COMODETRANS.IDTRANS = ").Append(IDTiers).Append(")")

        Tool.setAccesBD(dbAccess)
        ds = dbAccess.executeRequeteSelect(StringBuilder.ToString)

        dv = New DataView(ds.Tables(0), Nothing, Nothing, DataViewRowState.CurrentRows)

        Return dv

    End Function

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Renvoie les paramètres associés à un fichier
    ''' </summary>
    ''' <param name="IDType">Type de fichier</param>
    ''' <returns>DataView</returns>
    ''' <history>
    ''' 	vendredi 20 juin 2008	Créé
    ''' </history>
    ''' --------------------------------------------------------------------------------
    Public Function getListeParamFile(ByVal IDType As Integer) As DataView

        Dim ds As New DataSet
        Dim dv As DataView

        StringBuilder = New StringBuilder
        StringBuilder.Append("SELECT PARAMFICHIERTRANS.IDPARAMTRANS, PARAMFICHIERTRANS.LIBELLE FROM PARAMFICHIERTRANS WHERE PARAMFICHIERTRANS.IDPARAMTRANS NOT IN (SELECT COPARAMTRANS.IDPARAMTRANS FROM COPARAMTRANS WHERE COPARAMTRANS.IDTIERS = ").Append(IDTiers).Append(" AND COPARAMTRANS.IDTYPEPARAM = ").Append(IDType).Append(")")
        StringBuilder.Append(" AND PARAMFICHIERTRANS.IDTYPE = ").Append(IDType)
        Tool.setAccesBD(dbAccess)
        ds = dbAccess.executeRequeteSelect(StringBuilder.ToString)

        dv = New DataView(ds.Tables(0), Nothing, Nothing, DataViewRowState.CurrentRows)

        Return dv

    End Function

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Renvoie les clients associés au transit
    ''' </summary>
    ''' <returns>Liste de Clients</returns>
    ''' <history>
    ''' 	Lundi 16 mars 2009	Créé
    ''' </history>
    ''' --------------------------------------------------------------------------------
    Public Function getListeClients() As DataView

        Dim ds As New DataSet
        Dim dv As DataView

        StringBuilder = New StringBuilder
        StringBuilder.Append("SELECT TIERS.IDTIERS, TIERS.NOM FROM TRANSIT INNER JOIN TIERS ON TIERS.IDTIERS = TRANSIT.IDTIERS WHERE TRANSIT.IDDESTINATAIRE = ").Append(IDTiers)
        Tool.setAccesBD(dbAccess)
        ds = dbAccess.executeRequeteSelect(StringBuilder.ToString)

        dv = New DataView(ds.Tables(0), Nothing, Nothing, DataViewRowState.CurrentRows)

        Return dv

    End Function

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Renvoie les transits pour un client
    ''' </summary>
    ''' <returns>Liste d'ID et de libellés de transit</returns>
    ''' <history>
    ''' 	Mardi 23 Juin 2009	Créé
    ''' </history>
    ''' --------------------------------------------------------------------------------
    Public Function getListeTransits(ByVal IDCLIENT As Integer) As DataView

        Dim ds As New DataSet
        Dim dv As DataView

        StringBuilder = New StringBuilder
        StringBuilder.Append("SELECT COMPTETRANS.IDCOMPTETRANS, TIERS.NOM & ' - ' & COMPTE.LIBELLE AS LIBELLE FROM (COMPTETRANS LEFT JOIN TIERS ON COMPTETRANS.IDTRANS = TIERS.IDTIERS) LEFT JOIN COMPTE ON COMPTETRANS.IDCOMPTE = COMPTE.IDCOMPTE WHERE COMPTETRANS.IDTIERS = ").Append(IDCLIENT).Append(" AND COMPTETRANS.IDTRANS = ").Append(IDTiers)
        Tool.setAccesBD(dbAccess)
        ds = dbAccess.executeRequeteSelect(StringBuilder.ToString)

        dv = New DataView(ds.Tables(0), Nothing, Nothing, DataViewRowState.CurrentRows)

        Return dv

    End Function

#End Region

End Class
