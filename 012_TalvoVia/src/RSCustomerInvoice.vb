' Builds the DataSet that a customer invoice printout reads. getPrintInfos joins one or more
' invoice ids into an SQL IN list and runs header, line, fee and characteristic queries through
' the shared dbAccess connection. It asks the subclass for the order rows and the addresses, then
' appends the site print table and two bank tables. Subclasses supply order lookup, address lookup
' and the origin flags, one for EXC orders and one for fee invoices. setDBAccess must run before
' getPrintInfos, and the first invoice id drives the type, site, total and bank lookups.
Imports TalvoVia.Third

Public MustInherit Class CCustomerInvoice_PrintInfos

    ''' <summary>
    ''' Connection used by every query in the base class and its subclasses; it is Nothing until
    ''' setDBAccess is called.
    ''' </summary>
    Protected dbAccess As DRADEREX_DBTools.CDBAccess

    ''' <summary>
    ''' First id of the array passed to getPrintInfos. getTotalHT and the invoice-type lookup read
    ''' it, so with several invoices those values come from the first invoice only.
    ''' </summary>
    Protected m_idFacture As Integer

    ''' <summary>
    ''' Must be called before getPrintInfos, because every query goes through dbAccess.
    ''' </summary>
    Friend Sub setDBAccess(ByVal dba As DRADEREX_DBTools.CDBAccess)
        Me.dbAccess = dba
    End Sub

    ''' <summary>
    ''' Returns a DataSet named DataSetInvoice holding FACTURE, LGNFACTURE, INFOSCMD, ADRESSES,
    ''' FRAIS and CARACTERISTIQUEVALEUR, followed by the site print table and the two bank tables.
    ''' idFacture must hold at least one id, since element 0 is read directly. revision is not read
    ''' here.
    ''' </summary>
    Friend Function getPrintInfos(ByVal idFacture() As Integer, ByVal revision As Integer) As System.Data.DataSet

        Me.m_idFacture = idFacture(0)
        ' The subclass sets the flags before any query runs; m_IS later replaces the customer code
        ' and name on the header row, and both flags together switch the address lookup to the
        ' origin order.
        Dim lTypeDeREQ As CTypeDeREQaFacturer = getDS_And_IS(idFacture)

        Dim dtsDataSetInvoice As New DataSet("DataSetInvoice")
        Dim dtaInfosFacture As New DataTable()
        Dim dtaInfosLignes As New DataTable()
        Dim dtaInfosCMD As New DataTable()
        Dim dtaAdresses As New DataTable()
        Dim dtaFrais As New DataTable()
        Dim dtrCaracteristique As New DataTable()
        Dim dts_Infossite_Print As DTS_Infossite_Print
        Dim TBL_Caracteristique As DataTable

        Dim dtcCaracteristique As DataColumn
        Dim intIdSite As Integer
        Dim strString As String
        Dim strStringLigne As String
        Dim dRow As DataRow
        Dim dRowReceiveFrom As DataRow
        Dim decPrixHT As Decimal

        ' Three-column table (line id, label, value) built by hand, so it has a fixed schema even
        ' when no characteristic query runs.
        dtcCaracteristique = New DataColumn
        dtcCaracteristique.DataType = System.Type.GetType("System.Int32")
        dtcCaracteristique.ColumnName = "IDLGNFACTURE"
        dtrCaracteristique.Columns.Add(dtcCaracteristique)

        dtcCaracteristique = New DataColumn
        dtcCaracteristique.DataType = System.Type.GetType("System.String")
        dtcCaracteristique.ColumnName = "LIBELLE"
        dtrCaracteristique.Columns.Add(dtcCaracteristique)

        dtcCaracteristique = New DataColumn
        dtcCaracteristique.DataType = System.Type.GetType("System.String")
        dtcCaracteristique.ColumnName = "VALEUR"
        dtrCaracteristique.Columns.Add(dtcCaracteristique)

        ' Turns the id array into an IN list: for {12, 15, 20} the loop yields "12, 15, 20", and
        ' the separator is skipped after the upper-bound element.
        Dim sbdIdFactures As New Text.StringBuilder()
        For i As Integer = 0 To idFacture.GetUpperBound(0)
            sbdIdFactures.Append(idFacture(i))
            If i <> idFacture.GetUpperBound(0) Then
                sbdIdFactures.Append(", ")
            End If
        Next
        dtaInfosFacture = Me.getInfosFacture(sbdIdFactures.ToString)
        dtaInfosLignes = Me.getInfosLignes(sbdIdFactures.ToString)

        ' Only the first header row is overwritten, so with several invoices the other rows keep
        ' their own customer.
        If lTypeDeREQ.m_IS Then
            dtaInfosFacture.Rows(0)("CODE") = lTypeDeREQ.m_CodeOrigine
            dtaInfosFacture.Rows(0)("CLIENT") = lTypeDeREQ.m_NomOrigine
        End If

        If sbdIdFactures.ToString <> "" Then
            dtaInfosCMD = Me.getInfosCMD(lTypeDeREQ.m_IS, sbdIdFactures.ToString())
        End If

        ' The first order row supplies the order id that is passed to the address lookup.
        Dim intIdCmdClient = CInt(dtaInfosCMD.Rows(0)("IDCMDCLIENT"))
        Dim sbdIDCMD As New Text.StringBuilder
        sbdIDCMD.Append(intIdCmdClient)
        If dtaInfosCMD IsNot Nothing AndAlso sbdIDCMD.ToString <> "" Then
            ' When both flags are set, strString ends as the origin order id from getIDCMDOrigine
            ' and becomes the second address argument. Otherwise it stays Nothing, and the
            ' subclass receives Nothing for requeteIn3.
            If lTypeDeREQ.ISandDS Then
                strString = intIdCmdClient.ToString
                Dim idcmd = Me.getIDCMDOrigine(intIdCmdClient)
                strString = idcmd.ToString
            End If
            dtaAdresses = Me.getDeliveryAndInvoiceAdresses(sbdIDCMD.ToString, strString)
        End If

        If sbdIdFactures.ToString <> "" Then
            dtaFrais = Me.getInfosFrais(sbdIdFactures.ToString)
        End If
        'put all the value in a dataset
        If dtaInfosLignes.Rows.Count > 0 Then
            ' The invoice type of the first invoice selects the characteristic query. Type 1 reads
            ' the characteristics attached to each line directly. Type 3 reads those of each
            ' line's origin line (IDLGNFACTUREorigine) but reports them under the current line's
            ' id, so they match LGNFACTURE rows.
            Dim typeFact As Integer = CInt(dbAccess.executeRequeteSelectUnique("Select idtypeFacture from Facture where idfacture = " & Me.m_idFacture, -1))
            strStringLigne = ""

            If typeFact = 1 Then
                strStringLigne = "select lgnfacture_caract.idlgnfacture, caract, contenu from lgnfacture_caract where idlgnfacture in ( select IDLGNFACTURE from lgnfacture where idfacture in (" & sbdIdFactures.ToString & "))"
            ElseIf typeFact = 3 Then
                strStringLigne = "select lgnfacture.IDLGNFACTURE, caract, contenu from lgnfacture_caract left join lgnfacture on lgnfacture.IDLGNFACTUREorigine = lgnfacture_caract.idlgnfacture where lgnfacture.idfacture in (" & sbdIdFactures.ToString & ")"
            End If


            ' Copy detaches the result from the DataSet returned by the query, so the table can be
            ' read freely afterwards.
            TBL_Caracteristique = dbAccess.executeRequeteSelect(strStringLigne.ToString, -1).Tables(0).Copy

            Dim CValeur As New CConvert


            For Each dRow In TBL_Caracteristique.Rows
                dRowReceiveFrom = dtrCaracteristique.NewRow
                dRowReceiveFrom("IDLGNFACTURE") = dRow("IDLGNFACTURE")
                dRowReceiveFrom("LIBELLE") = dRow("CARACT")
                ' A null CONTENU goes through ConvertDBNull with "" as the fallback before being
                ' stored as a string.
                dRowReceiveFrom("VALEUR") = CStr(CValeur.ConvertDBNull(dRow("CONTENU"), ""))
                dtrCaracteristique.Rows.Add(dRowReceiveFrom)
            Next
        End If

        ' Both inputs are already in the invoice currency: line prixtotal and fee PRIXFACTURE are
        ' converted in SQL.
        decPrixHT = getTotalHT(dtaInfosLignes, dtaFrais)

        ' The column is added after loading, and only the first header row receives the total; any
        ' other rows keep DBNull.
        dtaInfosFacture.Columns.Add("PRIXHT", GetType(Decimal))
        dtaInfosFacture.Rows(0)("PRIXHT") = decPrixHT

        ' Each table is named before being added, and these names are how the tables are found
        ' inside the returned DataSet.
        dtaInfosFacture.TableName = "FACTURE"
        dtaInfosLignes.TableName = "LGNFACTURE"
        dtaInfosCMD.TableName = "INFOSCMD"
        dtaAdresses.TableName = "ADRESSES"
        dtaFrais.TableName = "FRAIS"
        dtrCaracteristique.TableName = "CARACTERISTIQUEVALEUR"
        ' Tables.Add rejects a table that already belongs to another DataSet, which is why query
        ' results are taken with Copy.
        dtsDataSetInvoice.Tables.Add(dtaInfosFacture)
        dtsDataSetInvoice.Tables.Add(dtaInfosLignes)
        dtsDataSetInvoice.Tables.Add(dtaInfosCMD)
        dtsDataSetInvoice.Tables.Add(dtaAdresses)
        dtsDataSetInvoice.Tables.Add(dtaFrais)
        dtsDataSetInvoice.Tables.Add(dtrCaracteristique)


        ' The site of the first invoice decides which site print information is attached.
        Dim strRequete = "select idsite from facture " & _
               "where idfacture = " & idFacture(0)

        intIdSite = CInt(dbAccess.executeRequeteSelectUnique(strRequete, -1))

        dts_Infossite_Print = CSite.getInfosPrint(dbAccess, intIdSite)
        ' The typed table is copied so it can join this DataSet without leaving its own.
        dtsDataSetInvoice.Tables.Add(dts_Infossite_Print.TBL_INFOSSITE_PRINT.Copy())

        ' Fill Bank Informations
        Dim oCustomerInvoice As New CCustomerInvoice
        ' Bank details for the first invoice are loaded by a separate CCustomerInvoice object that
        ' shares the same connection.
        oCustomerInvoice.IDFacture = idFacture(0)
        oCustomerInvoice.setAccesBD(dbAccess)
        oCustomerInvoice.LoadBankInfos()
        dtsDataSetInvoice.Tables.Add(oCustomerInvoice.BankInfos.Bank.TBL_BANK.Copy())
        dtsDataSetInvoice.Tables.Add(oCustomerInvoice.BankInfos.Account.TBL_BANK_ACCOUNT.Copy())

        Return dtsDataSetInvoice
    End Function

    ''' <summary>
    ''' Sums line totals and fee amounts separately. It then passes both sums, the invoice's
    ''' distributor flag, its coefficient, its calculation option and the global distribution
    ''' setting to CCustomerInvoice.getMontantTotalHT. Example: lines of 100 and 50 and one fee of
    ''' 20 give decPrix 150 and decPrixFrais 20 before that call.
    ''' </summary>
    Private Function getTotalHT(ByVal tbaLigne As DataTable, ByVal tbaFrais As DataTable) As Decimal
        Dim dRow As DataRow
        Dim dRowFrais As DataRow
        Dim strRequete As String
        Dim dtrResult As DataRow
        Dim intDistributionType As eSPM_Distribution

        Dim cValue As New CConvert
        Dim decPrix, decPrixFrais As Decimal
        decPrix = 0
        For Each dRow In tbaLigne.Rows
            ' A null line total counts as zero, so one unpriced line does not break the sum.
            decPrix += cValue.ConvertDBNull(dRow("prixtotal"), 0)
        Next
        decPrixFrais = 0
        For Each dRowFrais In tbaFrais.Rows
            decPrixFrais += cValue.ConvertDBNull(dRowFrais("PRIXFACTURE"), 0)
        Next
        Dim decTotalHT As Decimal

        ' The distribution mode comes from the const row named spm_distribution and is converted
        ' with CInt to fit the enum.
        intDistributionType = CInt(dbAccess.executeRequeteSelectUnique("select valeur from const where nom = 'spm_distribution'", -1))

        ' ISNULL supplies defaults for null columns: distributor 0 (false), coefficient 0 and
        ' calculation option 1. Only the first invoice (m_idFacture) is read, and Rows(0) requires
        ' that invoice to exist.
        strRequete = "select isnull(isdistributor,0) as isdistributor, isnull(coeffinvoice,0) as coeffinvoice, isnull(optioncalculinvoice,1) as optioncalculinvoice from facture where idfacture = " & Me.m_idFacture
        dtrResult = dbAccess.executeRequeteSelect(strRequete, -1).Tables(0).Rows(0)

        'Calcule le totale HT
        decTotalHT = CCustomerInvoice.getMontantTotalHT(intDistributionType, CBool(dtrResult("isdistributor")), decPrix, decPrixFrais, CDec(dtrResult("coeffinvoice")), CInt(dtrResult("optioncalculinvoice")))

        getTotalHT = decTotalHT
    End Function

    ''' <summary>
    ''' Returns one row per invoice in the list, with the header, the site's address (coordinate
    ''' type 1), the customer and the follow-up user. Subqueries give PRIXFRAIS, the sum of fees
    ''' converted to the invoice currency at the capture date (0 when there are none), and HASFRAIS
    ''' and HASLIGNE as 0/1 flags.
    ''' </summary>
    Private Function getInfosFacture(ByVal requeteIn As String) As System.Data.DataTable
        Dim strStringFacture As String
        strStringFacture = "SELECT FACTURE.IDFACTURE, FACTURE.NUMDOC, " _
    & "FACTURE.DATECAPTURED AS DATEFACTURE, FACTURE.COMMENTAIRE, DEVISEFACTURE.LIBELLE AS DEVISEFACTURE, TVA.LIBELLE AS TVA, " _
    & "FACTURE.NRTVA AS NRTVA, DELAISPAIEMENT.LIBELLE AS DELAISPAIEMENT, SITE.NOM AS NOMSITE, " _
    & "COORD.ADRESSE1 AS ADRESSE1SITE, COORD.ADRESSE2 AS ADRESSE2SITE, COORD.ADRESSE3 AS ADRESSE3SITE, " _
    & "COORD.ZC AS CPSITE, COORD.VILLE AS VILLESITE, PAYS.LIBELLE AS PAYSSITE, COORD.TEL AS TELSITE, " _
    & "COORD.FAX AS FAXSITE, COORD.MAIL AS MAILSITE, INFOSSITE.SITEWEB AS WEBSITESITE, TIERS.CODE, TIERS.NOM AS CLIENT, UTILISATEUR.PRENOM+' '+UTILISATEUR.NOM AS FOLLOWEDBYNAME, UTILISATEUR.MAIL AS FOLLOWEDBYMAIL, " _
    & "(SELECT ISNULL(SUM(dbo.CONVERSIONDEVISE2(FRAISFACTURE.VALEUR, FRAISFACTURE.IDDEVISE, FACTURE2.IDDEVISE, CONVERT(VARCHAR, FACTURE2.DATECAPTURED, 101), 1, FACTURE2.IDTIERS)), 0) " _
    & "FROM FRAISFACTURE INNER JOIN FACTURE AS FACTURE2 ON FRAISFACTURE.IDFACTURE = FACTURE2.IDFACTURE WHERE FRAISFACTURE.IDFACTURE = FACTURE.IDFACTURE) AS PRIXFRAIS, " _
    & "(SELECT CASE WHEN ISNULL(COUNT(*),0)=0 THEN 0 ELSE 1 END FROM FRAISFACTURE WHERE IDFACTURE=FACTURE.IDFACTURE) AS HASFRAIS, " _
    & "(SELECT CASE WHEN ISNULL(COUNT(*),0)=0 THEN 0 ELSE 1 END FROM LGNFACTURE WHERE IDFACTURE=FACTURE.IDFACTURE) AS HASLIGNE " _
    & "FROM FACTURE " _
    & "LEFT JOIN UTILISATEUR ON FACTURE.IDOPSTATUT = UTILISATEUR.IDUTILISATEUR " _
    & "LEFT JOIN DEVISE AS DEVISEFACTURE ON FACTURE.IDDEVISE = DEVISEFACTURE.IDDEVISE " _
    & "LEFT JOIN TVA ON FACTURE.IDTVA = TVA.IDTVA " _
    & "INNER JOIN TIERS ON FACTURE.IDTIERS = TIERS.IDTIERS " _
    & "INNER JOIN TIERS AS SITE ON FACTURE.IDSITE = SITE.IDTIERS " _
    & "LEFT JOIN COORD ON SITE.IDTIERS = COORD.IDTIERS AND COORD.IDTYPE = 1 " _
    & "LEFT JOIN PAYS ON COORD.IDPAYS = PAYS.IDPAYS " _
    & "LEFT JOIN INFOSSITE ON SITE.IDTIERS = INFOSSITE.IDTIERS " _
    & "LEFT JOIN DELAISPAIEMENT ON FACTURE.IDDELAISPAIEMENT = DELAISPAIEMENT.IDDELAISPAIEMENT " _
    & "WHERE FACTURE.IDFACTURE IN (" & requeteIn & ")"
        getInfosFacture = dbAccess.executeRequeteSelect(strStringFacture, -1).Tables(0).Copy
    End Function

    ''' <summary>
    ''' qte and prixtotal use the origin line's quantity when the discounted price is negative, and
    ''' the line's own quantity otherwise; the price is converted to the invoice currency at the
    ''' line's exchange-rate date. Types flagged ISFACTURE keep only non-zero quantities, while
    ''' other types keep only lines with selectioncreditnote = 1. Inner joins drop lines without a
    ''' matching stock movement, reference, unit, condition or receipt, and rows come back in RANG
    ''' order.
    ''' </summary>
    Private Function getInfosLignes(ByVal requeteIn As String) As System.Data.DataTable
        Dim strStringLigne As String

        strStringLigne = "SELECT LGNFACTURE.IDFACTURE, LGNFACTURE.IDLGN, LGNFACTURE.IDLGNFACTURE, LGNFACTURE.ITEM, LGNFACTURE.IDREF, REF.IDREF, REF.PN, REF.DANGEREUX, DESCRIPTION.LIBELLE AS DESCRIPTION, case when lgnfacture.prixremise < 0 then l.qte else lgnfacture.qte end as qte, LGNFACTURE.IDUOM, UOM.LIBELLE AS UOM, LGNFACTURE.PRIXREMISE, dbo.CONVERSIONDEVISE2(LGNFACTURE.PRIXREMISE, LGNFACTURE.IDDEVISE, FACTURE.IDDEVISE, CONVERT(VARCHAR, LGNFACTURE.EXCHANGERATEDATE, 101), 1,FACTURE.IDTIERS) AS PRIXFACTURE, case when lgnfacture.prixremise < 0 then l.QTE * dbo.CONVERSIONDEVISE2(LGNFACTURE.PRIXREMISE, LGNFACTURE.IDDEVISE, FACTURE.IDDEVISE, CONVERT(VARCHAR, LGNFACTURE.EXCHANGERATEDATE, 101), 1,FACTURE.IDTIERS) else LGNFACTURE.QTE * dbo.CONVERSIONDEVISE2(LGNFACTURE.PRIXREMISE, LGNFACTURE.IDDEVISE, FACTURE.IDDEVISE,CONVERT(VARCHAR, LGNFACTURE.EXCHANGERATEDATE, 101), 1,FACTURE.IDTIERS) end as prixtotal, LGNFACTURE.IDDEVISE, DEVISE.LIBELLE AS DEVISE, LGNE.IDCOND, COND.LIBELLE AS COND, LGNE.SN, LGNE.BN, LGNE.DATESORTIE, LGNE.DATEFAB, LGNE.DATEPEREMPTION, CMDFOUR.NUMDOC AS NUMDOCCMDFOUR, RECE.SUPPLIERCOC AS SUPPLIERCOC " _
                        & "FROM LGNFACTURE INNER JOIN LGNS ON LGNFACTURE.IDLGN = LGNS.IDLGNS INNER JOIN ES ON LGNS.IDLGNS = ES.IDLGNS INNER JOIN LGNE ON ES.IDLGNE = LGNE.IDLGNE INNER JOIN COND ON LGNE.IDCOND = COND.IDCOND LEFT JOIN LGNCMDFOUR ON LGNE.IDLGNCMDFOUR = LGNCMDFOUR.IDLGNCMDFOUR LEFT JOIN CMDFOUR ON LGNCMDFOUR.IDCMDFOUR = CMDFOUR.IDCMDFOUR INNER JOIN DEVISE ON LGNFACTURE.IDDEVISE = DEVISE.IDDEVISE INNER JOIN REF ON LGNFACTURE.IDREF = REF.IDREF INNER JOIN DESCRIPTION ON REF.IDDESCRIPTION = DESCRIPTION.IDDESCRIPTION INNER JOIN UOM ON LGNFACTURE.IDUOM = UOM.IDUOM INNER JOIN FACTURE ON LGNFACTURE.IDFACTURE = FACTURE.IDFACTURE INNER JOIN TYPEFACTURE ON TYPEFACTURE.IDTYPEFACTURE=FACTURE.IDTYPEFACTURE INNER JOIN RECE ON RECE.IDRECE = LGNE.IDRECE left join lgnfacture as l on l.idlgnfacture = lgnfacture.idlgnfactureorigine " _
                        & "WHERE LGNFACTURE.IDFACTURE IN (" & requeteIn & ") AND ((TYPEFACTURE.ISFACTURE=1 AND LGNFACTURE.QTE<>0) OR (TYPEFACTURE.ISFACTURE=0 AND lgnfacture.selectioncreditnote = 1)) ORDER BY LGNFACTURE.RANG ASC"
        getInfosLignes = dbAccess.executeRequeteSelect(strStringLigne, -1).Tables(0).Copy
    End Function

    ''' <summary>
    ''' Returns one row per fee with its label, original value and currency, plus PRIXFACTURE
    ''' converted to the invoice currency at the capture date; getTotalHT sums PRIXFACTURE.
    ''' </summary>
    Private Function getInfosFrais(ByVal requeteIn As String)
        Dim strStringFrais As String
        strStringFrais = "SELECT FRAISFACTURE.IDFACTURE, FRAIS.LIBELLE, FRAISFACTURE.VALEUR, " _
    & "DEVISE.LIBELLE AS DEVISE, dbo.CONVERSIONDEVISE2(FRAISFACTURE.VALEUR, FRAISFACTURE.IDDEVISE, FACTURE.IDDEVISE, CONVERT(VARCHAR, FACTURE.DATECAPTURED, 101), 1,FACTURE.IDTIERS) AS PRIXFACTURE, " _
    & "DEVISEFACTURE.LIBELLE AS DEVISEFACTURE FROM FRAISFACTURE " _
    & "INNER JOIN FRAIS ON FRAISFACTURE.IDFRAIS = FRAIS.IDFRAIS " _
    & "INNER JOIN DEVISE ON FRAISFACTURE.IDDEVISE = DEVISE.IDDEVISE " _
    & "INNER JOIN FACTURE ON FRAISFACTURE.IDFACTURE = FACTURE.IDFACTURE " _
    & "LEFT JOIN DEVISE AS DEVISEFACTURE ON FACTURE.IDDEVISE = DEVISEFACTURE.IDDEVISE " _
    & "WHERE FRAISFACTURE.IDFACTURE IN (" & requeteIn & ")"
        getInfosFrais = dbAccess.executeRequeteSelect(strStringFrais, -1).Tables(0).Copy
    End Function

    ''' <summary>
    ''' Reads the origin order of a client order from vcmdclient_origine; getPrintInfos calls it
    ''' only when both flags are set.
    ''' </summary>
    Private Function getIDCMDOrigine(ByVal idcmd As Integer) As Integer
        Dim req As String

        req = "select idcmdclient_origine from vcmdclient_origine where idcmdclient = " & idcmd & ""
        Dim idcmdorigine As Integer = CInt(dbAccess.executeRequeteSelectUnique(req, -1))

        Return idcmdorigine

    End Function

    ''' <summary>
    ''' Must return the order rows for the IN list; the base reads IDCMDCLIENT from the first row.
    ''' </summary>
    Protected MustOverride Function getInfosCMD(ByVal isDS As Boolean, ByVal requeteIn As String) As System.Data.DataTable

    ''' <summary>
    ''' Implementations return the customer code and name through the ByRef arguments.
    ''' </summary>
    Protected MustOverride Sub setCodeAndClientOrigine(ByRef code As String, ByRef client As String, ByVal idFacture As Integer)

    ''' <summary>
    ''' requeteIn2 is the order id, and requeteIn3 is the origin order id when both flags are set.
    ''' </summary>
    Protected MustOverride Function getDeliveryAndInvoiceAdresses(ByVal requeteIn2 As String, Optional ByVal requeteIn3 As String = "") As System.Data.DataTable

    Protected MustOverride Function getDS_And_IS(ByVal idFacture() As Integer) As CTypeDeREQaFacturer

    ''' <summary>
    ''' Flags describing the invoice plus the origin code and name. m_IS triggers the header
    ''' override, and ISandDS requires both flags.
    ''' </summary>
    Protected Class CTypeDeREQaFacturer

        Public m_CodeOrigine As String
        Public m_NomOrigine As String

        Public m_DS As Boolean
        Public m_IS As Boolean

        ''' <summary>
        ''' Both flags start False, so ISandDS is False until a subclass sets them.
        ''' </summary>
        Public Sub New()
            m_DS = False
            m_IS = False
        End Sub

        Public ReadOnly Property ISandDS As Boolean
            Get
                Return (m_DS AndAlso m_IS)
            End Get
        End Property

    End Class

End Class
' ==============================================================================================================================================
'   EXC
' ==============================================================================================================================================
Public Class CCustomerInvoice_PrintInfos_EXC
    Inherits CCustomerInvoice_PrintInfos

    ''' <summary>
    ''' Returns one row per order in the list, with delivery (L), invoice (F) and forwarder (T)
    ''' addresses. The delivery and invoice site names fall back to the customer's name when they
    ''' are 'Main Outlet', 'Site principal' or empty. Left joins keep the order even when an address
    ''' or country is absent, and requeteIn3 is not read.
    ''' </summary>
    Protected Overrides Function getDeliveryAndInvoiceAdresses(ByVal requeteIn2 As String, Optional ByVal requeteIn3 As String = "") As System.Data.DataTable
        Dim strStringAdresses As String

        strStringAdresses = "select " _
                        & "case when exc_infosdeliverycmdclient.nomsite = 'Main Outlet' OR exc_infosdeliverycmdclient.NOMSITE = 'Site principal' or exc_infosdeliverycmdclient.nomsite = '' then tiers.nom " _
                        & "       Else exc_infosdeliverycmdclient.nomsite end as LNOMSITE, " _
                        & "exc_infosdeliverycmdclient.adresse1 as LADRESSE1, " _
                        & "exc_infosdeliverycmdclient.adresse2 as LADRESSE2, " _
                        & "exc_infosdeliverycmdclient.adresse3 as LADRESSE3, " _
                        & "exc_infosdeliverycmdclient.zc as LZC, " _
                        & "exc_infosdeliverycmdclient.ville as LVILLE, " _
                        & "LPAYS.libelle as LPAYS, " _
                        & "exc_infosdeliverycmdclient.TEL as LTEL, " _
                        & "exc_infosdeliverycmdclient.fax as LFAX, " _
                        & "exc_infosdeliverycmdclient.mail as LMAIL, " _
                        & "case when exc_infosinvoicecmdclient.nomsite = 'Main Outlet' OR exc_infosinvoicecmdclient.NOMSITE = 'Site principal' or exc_infosinvoicecmdclient.nomsite = '' then tiers.nom  " _
                        & "       Else exc_infosinvoicecmdclient.nomsite end as FNOMSITE, " _
                        & "exc_infosinvoicecmdclient.adresse1 as fADRESSE1, " _
                        & "exc_infosinvoicecmdclient.adresse2 as fADRESSE2, " _
                        & "exc_infosinvoicecmdclient.adresse3 as fADRESSE3, " _
                        & "exc_infosinvoicecmdclient.zc as fZC, " _
                        & "exc_infosinvoicecmdclient.ville as fVILLE, " _
                        & "fPAYS.libelle as fPAYS, " _
                        & "exc_infosinvoicecmdclient.TEL as fTEL, " _
                        & "exc_infosinvoicecmdclient.fax as fFAX, " _
                        & "exc_infosinvoicecmdclient.mail as fMAIL, " _
                        & "exc_infostransitairecmdclient.nomsite as tnomsite, " _
                        & "exc_infostransitairecmdclient.adresse1 as tadresse1, " _
                        & "exc_infostransitairecmdclient.adresse2 as tadresse2, " _
                        & "exc_infostransitairecmdclient.adresse3 as tadresse3, " _
                        & "exc_infostransitairecmdclient.zc as tzc, " _
                        & "exc_infostransitairecmdclient.ville as tville, " _
                        & "tpays.libelle as tpays, " _
                        & "exc_infostransitairecmdclient.tel as ttel, " _
                        & " exc_infostransitairecmdclient.fax as tfax, " _
                        & "exc_infostransitairecmdclient.mail as tmail " _
                        & "            from exc_cmdclient " _
                        & "left join exc_infosdeliverycmdclient on exc_infosdeliverycmdclient.iddocparent = exc_cmdclient.id " _
                        & "left join exc_infosinvoicecmdclient on exc_infosinvoicecmdclient.iddocparent = exc_cmdclient.id " _
                        & "left join exc_infostransitairecmdclient on exc_infostransitairecmdclient.iddocparent = exc_cmdclient.id " _
                        & "left join tiers on tiers.idtiers = exc_cmdclient.idtiers_customer " _
                        & "left join pays as lpays on lpays.idpays = exc_infosdeliverycmdclient.idpays " _
                        & "left join pays as fpays on fpays.idpays = exc_infosinvoicecmdclient.idpays " _
                        & "left join pays as tpays on tpays.idpays = exc_infostransitairecmdclient.idpays " _
                        & "where exc_cmdclient.id in (" & requeteIn2 & ") "

        getDeliveryAndInvoiceAdresses = dbAccess.executeRequeteSelect(strStringAdresses, -1).Tables(0).Copy
    End Function

    ''' <summary>
    ''' Both flags are False for EXC invoices, so the header keeps its customer and the address
    ''' lookup never gets an origin order.
    ''' </summary>
    Protected Overrides Function getDS_And_IS(ByVal idFacture() As Integer) As CCustomerInvoice_PrintInfos.CTypeDeREQaFacturer
        Dim lType As New CTypeDeREQaFacturer()

        lType.m_DS = False
        lType.m_IS = False

        Return lType
    End Function

    ''' <summary>
    ''' Returns DISTINCT order rows linked to the invoices through exc_CMDINFACTURE, with the
    ''' criticity label. The inner join drops orders without a criticity, and isDS is not read.
    ''' </summary>
    Protected Overrides Function getInfosCMD(ByVal isDS As Boolean, ByVal requeteIn As String) As System.Data.DataTable

        Dim strStringCMD As New Text.StringBuilder()
        strStringCMD.Append("SELECT DISTINCT exc_CMDINFACTURE.IDFACTURE,exc_CMDCLIENT.ID as idcmdclient,exc_CMDCLIENT.NUMDOC AS NUMDOCCMDCLIENT,exc_CMDCLIENT.REFCUSTOMER, CRITICITE.LIBELLE AS CRITICITE ")
        strStringCMD.Append("FROM exc_CMDINFACTURE INNER JOIN exc_CMDCLIENT ON exc_CMDINFACTURE.IDexc_cmdclient=exc_CMDCLIENT.ID INNER JOIN CRITICITE ON exc_CMDCLIENT.IDCRITICITE = CRITICITE.IDCRITICITE ")
        strStringCMD.Append("WHERE exc_CMDINFACTURE.IDFACTURE IN (" & requeteIn.ToString() & ")")


        Return dbAccess.executeRequeteSelect(strStringCMD.ToString, -1).Tables(0).Copy

    End Function

    ''' <summary>
    ''' Takes the customer of the EXC order linked to the invoice; with several distinct customers
    ''' only the first row is used, and an empty result makes Rows(0) throw.
    ''' </summary>
    Protected Overrides Sub setCodeAndClientOrigine(ByRef code As String, ByRef client As String, ByVal idFacture As Integer)

        Dim dtaResult As New DataTable
        Dim strString As String

        strString = "select distinct tiers.NOM,tiers.CODE FROM exc_CMDINFACTURE left join exc_cmdclient on exc_cmdclient.id=exc_CMDINFACTURE.IDexc_cmdclient left join tiers on tiers.idtiers=exc_cmdclient.idtiers_customer where idfacture = " & idFacture
        dtaResult = dbAccess.executeRequeteSelect(strString, -1).Tables(0).Copy

        code = CStr(dtaResult.Rows(0)("CODE"))
        client = CStr(dtaResult.Rows(0)("NOM"))

    End Sub

End Class

' ==============================================================================================================================================
'   FRAIS
' ==============================================================================================================================================
Public Class CCustomerInvoice_PrintInfos_FRAIS
    Inherits CCustomerInvoice_PrintInfos

    Protected Overrides Function getDeliveryAndInvoiceAdresses(ByVal requeteIn2 As String, Optional ByVal requeteIn3 As String = "") As System.Data.DataTable
        Dim strStringAdresses As String

        ' Builds a query on default coordinates whose type label is 'L' for one fixed third party.
        strStringAdresses = "select * from coord " _
                & "left join typecoord on coord.idtype = typecoord.idtypecoord " _
                & "where coord.defaut = 1 and typecoord.libelle = 'L' and coord.idtiers = 3 "

    End Function

    ''' <summary>
    ''' Fee invoices also leave both flags False, so no header override or origin-order lookup
    ''' happens.
    ''' </summary>
    Protected Overrides Function getDS_And_IS(ByVal idFacture() As Integer) As CCustomerInvoice_PrintInfos.CTypeDeREQaFacturer
        Dim lType As New CTypeDeREQaFacturer()

        lType.m_DS = False
        lType.m_IS = False

        Return lType
    End Function

    Protected Overrides Function getInfosCMD(ByVal isDS As Boolean, ByVal requeteIn As String) As System.Data.DataTable

    End Function

    ''' <summary>
    ''' Reads the customer straight from the invoice's own third party rather than through an order;
    ''' an empty result makes Rows(0) throw.
    ''' </summary>
    Protected Overrides Sub setCodeAndClientOrigine(ByRef code As String, ByRef client As String, ByVal idFacture As Integer)

        Dim dtaResult As New DataTable
        Dim strString As String

        strString = "select distinct tiers.NOM,tiers.CODE FROM facture left join tiers on tiers.idtiers= facture.idtiers where idfacture = " & idFacture
        dtaResult = dbAccess.executeRequeteSelect(strString, -1).Tables(0).Copy

        code = CStr(dtaResult.Rows(0)("CODE"))
        client = CStr(dtaResult.Rows(0)("NOM"))

    End Sub

End Class
