''' <summary>
''' Gathers the data printed on an invoice built from CMDINFACTURE and CMDCLIENT orders by
''' overriding hooks of CCustomerInvoice_PrintInfos. Each hook builds a SQL string, runs it through
''' dbAccess, and either returns a copied table or fills ByRef arguments. getDS_And_IS reads the
''' intersite and dropship flags, plus the origin code and name, for one invoice. getInfosCMD uses
''' the origin order's number, reference and criticite when its flag is set.
''' getDeliveryAndInvoiceAdresses combines the two private query builders with the SPM_Distribution
''' constant to decide which billing or delivery address ends up in the first row.
''' </summary>
Public Class CCustomerInvoice_PrintInfos_REQ
    Inherits CCustomerInvoice_PrintInfos

    Protected Overrides Function getDS_And_IS(idFacture() As Integer) As CTypeDeREQaFacturer

        Dim c As New CConvert
        Dim dsRes As DataSet
        Dim sb As New System.Text.StringBuilder

        ' Only idFacture(0) is used, so for {42, 43} the flags and origin come from invoice 42
        ' alone. The left join keeps the CMDINFACTURE row even when the origin view has no match,
        ' which leaves those columns null.
        sb.Append("select top 1 o.intersite,o.dropship,o.code_origine,o.nom_origine from CMDINFACTURE cmd left join vcmdclient_origine o on o.idcmdclient=cmd.IDCMD where" _
        & "(cmd.IDFacture = " & idFacture(0) & ")")
        dsRes = dbAccess.executeRequeteSelect(sb.ToString, -1)
        Dim myType As New CTypeDeREQaFacturer
        ' With no matching invoice row, myType is returned as New CTypeDeREQaFacturer leaves it.
        If dsRes.Tables(0).Rows.Count > 0 Then
            myType.m_IS = c.ConvertDBNull(dsRes.Tables(0).Rows(0)("INTERSITE"), 0)
            myType.m_DS = c.ConvertDBNull(dsRes.Tables(0).Rows(0)("DROPSHIP"), 0)
            myType.m_CodeOrigine = c.ConvertDBNull(dsRes.Tables(0).Rows(0)("code_origine"), 0)
            myType.m_NomOrigine = c.ConvertDBNull(dsRes.Tables(0).Rows(0)("nom_origine"), 0)
        End If
        Return myType

    End Function
    ''' <summary>
    ''' Follows each invoiced order line back through lgncmdclient.idlgnorigine to the origin line's
    ''' order and that order's client, then hands that client's CODE and NOM back through the ByRef
    ''' arguments.
    ''' </summary>
    Protected Overrides Sub setCodeAndClientOrigine(ByRef code As String, ByRef client As String, ByVal idFacture As Integer)
        Dim dstemp As New DataTable
        Dim requete As String = "select distinct tiers.NOM,tiers.CODE FROM CMDINFACTURE " _
        & "left join lgncmdclient on lgncmdclient.idcmdclient=CMDINFACTURE.IDCMD " _
        & "left join lgncmdclient as lgncmdclientorigine on lgncmdclientorigine.idlgncmdclient=lgncmdclient.idlgnorigine " _
        & "left join cmdclient on cmdclient.idcmdclient=lgncmdclientorigine.idcmdclient " _
        & "left join tiers on tiers.idtiers=cmdclient.idclient " _
        & "where idfacture = " & idFacture

        dstemp = dbAccess.executeRequeteSelect(requete, -1).Tables(0).Copy()

        ' Expects at least one row; when several distinct clients match, only the first row
        ' returned is used.
        code = dstemp.Rows(0).Item("CODE")
        client = dstemp.Rows(0).Item("NOM")
    End Sub
    Protected Overrides Function getInfosCMD(isIS As Boolean, requeteIn As String) As DataTable
        Dim sb As New System.Text.StringBuilder
        Dim cmdCli As New CConvert
        ' When isIS is set, every row gets the same IDCMDCLIENT, namely the idcmd of one
        ' CMDINFACTURE row among requeteIn. The order number, client reference and criticite then
        ' come from the origin view, aliased so that both branches return the same column names.
        If isIS Then

            Dim tmpIDClient As Integer = CInt(dbAccess.executeRequeteSelectUnique("SELECT top 1 idcmd FROM CMDINFACTURE WHERE CMDINFACTURE.IDFACTURE IN (" & requeteIn & ")", -1))
            sb.Append("SELECT DISTINCT CMDINFACTURE.IDFACTURE," & tmpIDClient & " as IDCMDCLIENT,o.numdoc_origine AS NUMDOCCMDCLIENT,o.refclient_origine as REFCLIENT, o.criticite_origine AS CRITICITE ")
            sb.Append("FROM CMDINFACTURE ")
            sb.Append("INNER JOIN CMDCLIENT ON CMDINFACTURE.IDCMD=CMDCLIENT.IDCMDCLIENT ")
            ' CRITICITE is inner-joined in both branches, so an order whose IDCRITICITE has no
            ' match is left out, even though this branch reads criticite from the view.
            sb.Append("INNER JOIN CRITICITE ON CMDCLIENT.IDCRITICITE = CRITICITE.IDCRITICITE ")
            sb.Append("left join vcmdclient_origine o on o.idcmdclient=CMDCLIENT.idcmdclient ")
            sb.Append("WHERE CMDINFACTURE.IDFACTURE IN (" & requeteIn & ")")
        Else
            sb.Append("SELECT DISTINCT CMDINFACTURE.IDFACTURE,CMDCLIENT.IDCMDCLIENT,CMDCLIENT.NUMDOC AS NUMDOCCMDCLIENT,CMDCLIENT.REFCLIENT, CRITICITE.LIBELLE AS CRITICITE ")
            sb.Append("FROM CMDINFACTURE INNER JOIN CMDCLIENT ON CMDINFACTURE.IDCMD=CMDCLIENT.IDCMDCLIENT INNER JOIN CRITICITE ON CMDCLIENT.IDCRITICITE = CRITICITE.IDCRITICITE ")
            sb.Append("WHERE CMDINFACTURE.IDFACTURE IN (" & requeteIn & ")")
        End If
        Dim dsTemp As DataTable = dbAccess.executeRequeteSelect(sb.ToString, -1).Tables(0).Copy

        Return dsTemp

    End Function

    ''' <summary>
    ''' Builds one query returning the delivery (L), billing (F) and T-prefixed address columns for
    ''' each order id in requeteIn2, a comma-separated list spliced into IN. A site named 'Main
    ''' Outlet' or 'Site principal' is printed as the client's TIERS.NOM. Country labels come from
    ''' left joins, so a missing PAYS row gives a null label, while the inner joins drop orders
    ''' without a CMDCLIENT or TIERS match.
    ''' </summary>
    Private Function getCustomerBillToAndShipToRequest(ByVal requeteIn2 As String) As String
        Dim request As String
        request = "SELECT CASE WHEN INFOSCMDCLIENT.LNOMSITE = 'Main Outlet' OR INFOSCMDCLIENT.LNOMSITE = 'Site principal' THEN TIERS.NOM ELSE INFOSCMDCLIENT.LNOMSITE END AS LNOMSITE, LADRESSE1, LADRESSE2, LADRESSE3, LZC, LVILLE, LPAYS.LIBELLE AS LPAYS, LTEL, LFAX, LMAIL, CASE WHEN INFOSCMDCLIENT.FNOMSITE = 'Main Outlet' OR INFOSCMDCLIENT.FNOMSITE = 'Site principal' THEN TIERS.NOM ELSE INFOSCMDCLIENT.FNOMSITE END AS FNOMSITE, FADRESSE1, FADRESSE2, FADRESSE3, FZC, FVILLE, FPAYS.LIBELLE AS FPAYS, FTEL, FFAX, FMAIL, TNOMSITE, TADRESSE1, TADRESSE2, TADRESSE3, TZC, TVILLE, TPAYS.LIBELLE AS TPAYS, TTEL, TFAX, TMAIL " _
        & "FROM INFOSCMDCLIENT LEFT JOIN " _
        & "PAYS AS LPAYS ON INFOSCMDCLIENT.LIDPAYS = LPAYS.IDPAYS LEFT JOIN " _
        & "PAYS AS FPAYS ON INFOSCMDCLIENT.FIDPAYS = FPAYS.IDPAYS LEFT JOIN " _
        & "PAYS AS TPAYS ON INFOSCMDCLIENT.TIDPAYS = TPAYS.IDPAYS INNER JOIN " _
        & "CMDCLIENT ON INFOSCMDCLIENT.IDCMDCLIENT = CMDCLIENT.IDCMDCLIENT INNER JOIN " _
        & "TIERS ON CMDCLIENT.IDCLIENT = TIERS.IDTIERS " _
        & "WHERE CMDCLIENT.IDCMDCLIENT IN (" & requeteIn2 & ")"
        Return request
    End Function
    ''' <summary>
    ''' Same as the builder above but returns only the L-prefixed columns, with the same site-name
    ''' substitution, for the orders listed in cmdclient.
    ''' </summary>
    Private Function getCustomerShipToRequest(ByVal cmdclient As String) As String
        Dim request As String
        request = "SELECT CASE WHEN INFOSCMDCLIENT.LNOMSITE = 'Main Outlet' OR INFOSCMDCLIENT.LNOMSITE = 'Site principal' THEN TIERS.NOM ELSE INFOSCMDCLIENT.LNOMSITE END AS LNOMSITE, LADRESSE1, LADRESSE2, LADRESSE3, LZC, LVILLE, LPAYS.LIBELLE AS LPAYS, LTEL, LFAX, LMAIL " _
        & "FROM INFOSCMDCLIENT LEFT JOIN " _
        & "PAYS AS LPAYS ON INFOSCMDCLIENT.LIDPAYS = LPAYS.IDPAYS " _
        & "INNER JOIN CMDCLIENT ON INFOSCMDCLIENT.IDCMDCLIENT = CMDCLIENT.IDCMDCLIENT INNER JOIN TIERS ON CMDCLIENT.IDCLIENT = TIERS.IDTIERS " _
        & "WHERE CMDCLIENT.IDCMDCLIENT IN (" & cmdclient & ")"
        Return request
    End Function

    ''' <summary>
    ''' Returns the address table for the orders in requeteIn2. Each column override writes only row
    ''' 0, so with several orders the other rows keep their own addresses.
    ''' </summary>
    Protected Overrides Function getDeliveryAndInvoiceAdresses(ByVal requeteIn2 As String, Optional ByVal requeteIn3 As String = "") As DataTable
        Dim dtAdresses As DataTable
        Dim sb As New System.Text.StringBuilder
        Dim request As String = ""
        Dim request2 As String = ""
        Dim dtAdressesFactu As DataTable
        Dim IfELRIVIO As Boolean

        ' ELRIVIO distribution replaces the billing address unless the orders belong to site 1.
        IfELRIVIO = (dbAccess.executeRequeteSelectUnique("select valeur from const where nom = 'SPM_Distribution'", -1) = eSPM_Distribution.ELRIVIO)
        If IfELRIVIO Then
            Dim DTFact As DataSet
            Dim tmp As DataTable
            ' Grouping by idSite yields one row per distinct site. Orders {10, 11} on site 4 give
            ' one row holding 4, while a mix of sites 1 and 4 gives two rows and stops at the next
            ' check.
            request = "select idSite from cmdclient where idcmdclient in (" & requeteIn2 & ") group by idSite"
            DTFact = dbAccess.executeRequeteSelect(request, -1)
            If DTFact.Tables(0).Rows.Count <> 1 Then Throw New Exception("CCustomerInvoice_PrintInfos_REQ.getDeliveryAndInvoiceAddresses : SPM de ELRIVIO ne gere pas le cas ou on a a la fois de commande ELRIVIO et distributeur")
            ' Site 1 keeps the billing address stored on the order.
            If DTFact.Tables(0).Rows(0).Item(0) = 1 Then
                request = getCustomerBillToAndShipToRequest(requeteIn2)
                dtAdresses = dbAccess.executeRequeteSelect(request.ToString, -1).Tables(0).Copy
            Else
                request = getCustomerBillToAndShipToRequest(requeteIn2)
                dtAdresses = dbAccess.executeRequeteSelect(request.ToString, -1).Tables(0).Copy
                ' The site id is used as coord.idtiers, selecting that tiers' coordinate row with
                ' defaut = 1 and idtype = 3. The aliases match the F column names, so the values
                ' can be copied across one to one.
                request = "select tiers.nom as FNOMSITE " _
                        & ",coord.adresse1 as FADRESSE1 " _
                        & ",coord.adresse2 as FADRESSE2 " _
                        & ",coord.adresse3 as FADRESSE3 " _
                        & ",coord.zc as FZC " _
                        & ",coord.ville as FVILLE " _
                        & ",pays.libelle as FPAYS " _
                        & ",coord.tel as FTEL " _
                        & ",coord.fax as FFAX " _
                        & ",coord.mail as FMAIL " _
                        & " from coord" _
                        & " left join pays on pays.idpays = coord.idpays" _
                        & " left join tiers on tiers.idtiers = coord.idtiers" _
                        & " where coord.defaut = 1 and coord.idtype = 3" _
                        & " And coord.idtiers = " & DTFact.Tables(0).Rows(0).Item(0) & ""
                tmp = dbAccess.executeRequeteSelect(request, -1).Tables(0).Copy
                ' If that tiers has no such coordinate row, the order's own billing address is
                ' left in place.
                If tmp.Rows.Count > 0 Then
                    dtAdresses.Rows(0).Item("FNOMSITE") = tmp.Rows(0)("FNOMSITE")
                    dtAdresses.Rows(0).Item("FADRESSE1") = tmp.Rows(0)("FADRESSE1")
                    dtAdresses.Rows(0).Item("FADRESSE2") = tmp.Rows(0)("FADRESSE2")
                    dtAdresses.Rows(0).Item("FADRESSE3") = tmp.Rows(0)("FADRESSE3")
                    dtAdresses.Rows(0).Item("FZC") = tmp.Rows(0)("FZC")
                    dtAdresses.Rows(0).Item("FVILLE") = tmp.Rows(0)("FVILLE")
                    dtAdresses.Rows(0).Item("FPAYS") = tmp.Rows(0)("FPAYS")
                    dtAdresses.Rows(0).Item("FTEL") = tmp.Rows(0)("FTEL")
                    dtAdresses.Rows(0).Item("FFAX") = tmp.Rows(0)("FFAX")
                    dtAdresses.Rows(0).Item("FMAIL") = tmp.Rows(0)("FMAIL")
                End If
            End If
        Else
            request = getCustomerBillToAndShipToRequest(requeteIn2)
            dtAdresses = dbAccess.executeRequeteSelect(request.ToString, -1).Tables(0).Copy
            ' requeteIn3 is ignored in the ELRIVIO branch. Here a non-empty list replaces the
            ' delivery (L) columns of row 0 with the first row returned for those orders, and that
            ' query must return at least one row.
            If requeteIn3 <> "" Then
                request2 = getCustomerShipToRequest(requeteIn3)
                dtAdressesFactu = dbAccess.executeRequeteSelect(request2, -1).Tables(0).Copy
                dtAdresses.Rows(0).Item("LNOMSITE") = dtAdressesFactu.Rows(0)("LNOMSITE")
                dtAdresses.Rows(0).Item("LADRESSE1") = dtAdressesFactu.Rows(0)("LADRESSE1")
                dtAdresses.Rows(0).Item("LADRESSE2") = dtAdressesFactu.Rows(0)("LADRESSE2")
                dtAdresses.Rows(0).Item("LADRESSE3") = dtAdressesFactu.Rows(0)("LADRESSE3")
                dtAdresses.Rows(0).Item("LZC") = dtAdressesFactu.Rows(0)("LZC")
                dtAdresses.Rows(0).Item("LVILLE") = dtAdressesFactu.Rows(0)("LVILLE")
                dtAdresses.Rows(0).Item("LPAYS") = dtAdressesFactu.Rows(0)("LPAYS")
                dtAdresses.Rows(0).Item("LTEL") = dtAdressesFactu.Rows(0)("LTEL")
                dtAdresses.Rows(0).Item("LFAX") = dtAdressesFactu.Rows(0)("LFAX")
                dtAdresses.Rows(0).Item("LMAIL") = dtAdressesFactu.Rows(0)("LMAIL")
            End If
        End If
        Return dtAdresses
    End Function

End Class
