''' <summary>
''' Supplies the same invoice-print data as the REQ variant for orders stored in the rep_ tables,
''' joining rep_CMDINFACTURE to rep_CMDCLIENT through IDrep_cmdclient and rep_cmdclient.id. Each
''' override builds a query, runs it through dbAccess, and returns a copied table or fills ByRef
''' arguments. getDS_And_IS makes no query at all. getDeliveryAndInvoiceAdresses reads the delivery,
''' invoice and transitaire addresses from three rep_infos tables keyed by iddocparent.
''' </summary>
Public Class CCustomerInvoice_PrintInfos_RRQ
    Inherits CCustomerInvoice_PrintInfos

    Protected Overrides Function getDeliveryAndInvoiceAdresses(ByVal requeteIn2 As String, Optional requeteIn3 As String = "") As DataTable
        Dim request As String

        ' Unlike the REQ variant, an empty site name also falls back to the client's tiers.nom.
        ' Every join is a left join, so each order in requeteIn2 appears even without address
        ' rows, and requeteIn3 is not used.
        request = "select case when rep_infosdeliverycmdclient.nomsite = 'Main Outlet' OR rep_infosdeliverycmdclient.NOMSITE = 'Site principal' or rep_infosdeliverycmdclient.nomsite = '' then tiers.nom        Else rep_infosdeliverycmdclient.nomsite end as LNOMSITE, rep_infosdeliverycmdclient.adresse1 as LADRESSE1, rep_infosdeliverycmdclient.adresse2 as LADRESSE2, rep_infosdeliverycmdclient.adresse3 as LADRESSE3, rep_infosdeliverycmdclient.zc as LZC, rep_infosdeliverycmdclient.ville as LVILLE, LPAYS.libelle as LPAYS, rep_infosdeliverycmdclient.TEL as LTEL, rep_infosdeliverycmdclient.fax as LFAX, rep_infosdeliverycmdclient.mail as LMAIL, case when rep_infosinvoicecmdclient.nomsite = 'Main Outlet' OR rep_infosinvoicecmdclient.NOMSITE = 'Site principal' or rep_infosinvoicecmdclient.nomsite = '' then tiers.nom         Else rep_infosinvoicecmdclient.nomsite end as fNOMSITE, rep_infosinvoicecmdclient.adresse1 as fADRESSE1, rep_infosinvoicecmdclient.adresse2 as fADRESSE2, rep_infosinvoicecmdclient.adresse3 as fADRESSE3, rep_infosinvoicecmdclient.zc as fZC, rep_infosinvoicecmdclient.ville as fVILLE, fPAYS.libelle as fPAYS, rep_infosinvoicecmdclient.TEL as fTEL, rep_infosinvoicecmdclient.fax as fFAX, rep_infosinvoicecmdclient.mail as fMAIL, rep_infostransitairecmdclient.nomsite as tnomsite, rep_infostransitairecmdclient.adresse1 as tadresse1, rep_infostransitairecmdclient.adresse2 as tadresse2, rep_infostransitairecmdclient.adresse3 as tadresse3, rep_infostransitairecmdclient.zc as tzc, rep_infostransitairecmdclient.ville as tville, tpays.libelle as tpays, rep_infostransitairecmdclient.tel as ttel,  rep_infostransitairecmdclient.fax as tfax, rep_infostransitairecmdclient.mail as tmail             from rep_cmdclient" _
        & " left join rep_infosdeliverycmdclient on rep_infosdeliverycmdclient.iddocparent = rep_cmdclient.id" _
        & " left join rep_infosinvoicecmdclient on rep_infosinvoicecmdclient.iddocparent = rep_cmdclient.id" _
        & " left join rep_infostransitairecmdclient on rep_infostransitairecmdclient.iddocparent = rep_cmdclient.id" _
        & " left join tiers on tiers.idtiers = rep_cmdclient.idclient" _
        & " left join pays as lpays on lpays.idpays = rep_infosdeliverycmdclient.idpays" _
        & " left join pays as fpays on fpays.idpays = rep_infosinvoicecmdclient.idpays" _
        & " left join pays as tpays on tpays.idpays = rep_infostransitairecmdclient.idpays" _
        & " where rep_cmdclient.id in (" & requeteIn2 & ") "

        Return dbAccess.executeRequeteSelect(request, -1).Tables(0).Copy

    End Function

    ''' <summary>
    ''' Both flags are always false and idFacture is not read, so no database call is made.
    ''' </summary>
    Protected Overrides Function getDS_And_IS(idFacture() As Integer) As CTypeDeREQaFacturer
        Dim myType As New CTypeDeREQaFacturer
        myType.m_DS = False
        myType.m_IS = False
        Return myType
    End Function

    ''' <summary>
    ''' isDS is not read. The order id is exposed as idcmdclient, the same name as in the REQ query
    ''' apart from case, and the inner join on CRITICITE drops orders without a matching criticite.
    ''' </summary>
    Protected Overrides Function getInfosCMD(isDS As Boolean, requeteIn As String) As DataTable
        Dim sb As New System.Text.StringBuilder

        sb.Append("SELECT DISTINCT rep_CMDINFACTURE.IDFACTURE,rep_CMDCLIENT.ID as idcmdclient,rep_CMDCLIENT.NUMDOC AS NUMDOCCMDCLIENT,rep_CMDCLIENT.REFCLIENT, CRITICITE.LIBELLE AS CRITICITE ")
        sb.Append("FROM rep_CMDINFACTURE INNER JOIN rep_CMDCLIENT ON rep_CMDINFACTURE.IDrep_cmdclient=rep_CMDCLIENT.ID INNER JOIN CRITICITE ON rep_CMDCLIENT.IDCRITICITE = CRITICITE.IDCRITICITE ")
        sb.Append("WHERE rep_CMDINFACTURE.IDFACTURE IN (" & requeteIn & ")")


        Dim dsTemp As DataTable = dbAccess.executeRequeteSelect(sb.ToString, -1).Tables(0).Copy

        Return dsTemp

    End Function

    ''' <summary>
    ''' Reads the client straight from rep_cmdclient.idclient, with no origin-line step as in the
    ''' REQ variant. CODE and NOM are taken from the first row, so at least one row must come back.
    ''' </summary>
    Protected Overrides Sub setCodeAndClientOrigine(ByRef code As String, ByRef client As String, ByVal idFacture As Integer)
        Dim dstemp As New DataTable
        Dim requete As String = "select distinct tiers.NOM,tiers.CODE FROM REP_CMDINFACTURE " _
        & "left join rep_cmdclient on rep_cmdclient.id=rep_CMDINFACTURE.IDrep_cmdclient " _
        & "left join tiers on tiers.idtiers=rep_cmdclient.idclient " _
        & "where idfacture = " & idFacture


        dstemp = dbAccess.executeRequeteSelect(requete, -1).Tables(0).Copy()

        code = dstemp.Rows(0).Item("CODE")
        client = dstemp.Rows(0).Item("NOM")
    End Sub
End Class
