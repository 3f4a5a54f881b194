' Runs requisition operations against the database through one shared CDBAccess field. Most
' methods create a CRequisition, set the key it needs (usually IDCmdClient), bind it with
' setAccesBD, open the base, delegate, close the base and return what the call produced or the
' properties it filled. Write operations also begin a transaction on dbAccess.connection before
' delegating, commit on success and roll back on failure, usually with closeBase in a Finally. The
' statistics methods wrap the typed dataset they receive in a CDatasetBinarySerializer. Other
' methods build SQL text themselves and run it through executeRequeteSelect or
' executeRequeteSelectUnique, doubling single quotes in string values.
Option Strict Off
Imports TalvoVia.Requisition.CRequisition

<Serializable()> _
Public Class RSRequisition : Inherits RSSPM

    ''' <summary>
    ''' Connection helper that almost every method here uses. Each method opens it at the start of
    ''' its work and closes it before returning on the normal path. setAccesBD hands this same
    ''' object to CRequisition, so the delegated code runs on the connection and transaction set
    ''' here. getReqWithSameRefclient and getIdByNumdoc create their own local CDBAccess instead.
    ''' </summary>
    Private dbAccess As New DRADEREX_DBTools.CDBAccess
    ''' <summary>
    ''' Used only by del, after being bound to dbAccess, to get a new IDSESSION value for the ERREUR
    ''' table.
    ''' </summary>
    Private Tool As New CTools


    ''' <summary>
    ''' The six members have explicit numeric values, so an integer stored or passed elsewhere
    ''' always maps to the same member no matter how the list is ordered.
    ''' </summary>
    Public Enum TypeDoc
        Qtn = 0
        Rfq = 1
        Req = 2
        Po = 3
        Rf = 4
        Dn = 5
    End Enum
    ''' <summary>
    ''' Flat snapshot of requisition header fields, filled by getInfosDiversRequisition. If no
    ''' header row is found, every field keeps its type's default: Nothing for strings, 0 for
    ''' integers and False for booleans.
    ''' </summary>
    <Serializable()> _
   Public Structure SRequisition
        Dim IDSite As String
        Dim IDCriticite As Integer
        Dim IDClient As Integer
        Dim Client As String
        Dim RefClient As String
        Dim ExpeditionPartielle As Boolean
        Dim ComExpPartielle As String

        Dim idTransitaire As Integer
        Dim Eligible As Boolean
    End Structure

    ''' <summary>
    ''' Binds the requisition before opening the base; the order works because setAccesBD only hands
    ''' over the object and the connection is opened before the delegated call runs. No transaction
    ''' is started here.
    ''' </summary>
    Public Sub addQuotationToReq(ByVal idRequisition As Integer, ByVal idQuotation As Integer, ByVal iduser As Integer)
        Dim req As CRequisition
        req = New CRequisition
        req.IDCmdClient = idRequisition
        req.setAccesBD(Me.dbAccess)
        Me.dbAccess.openBase()

        req.addQuotationToReq(idRequisition, idQuotation, iduser)

        dbAccess.closeBase()
    End Sub

    ''' <summary>
    ''' Delegates straight to CEligibilityUpdater with the open connection, without creating a
    ''' CRequisition. The update runs outside any transaction started in this class.
    ''' </summary>
    Public Sub setEligibility(idlgncmdclient As Integer, eligible As Boolean)

        dbAccess.openBase()
        CEligibilityUpdater.updateEligibilityFromIDLgncmdclient(dbAccess, idlgncmdclient, eligible)

        dbAccess.closeBase()

    End Sub

    Public Function getDatasetConsigne() As DataSet

        Dim req As New CRequisition
        req.setAccesBD(Me.dbAccess)
        Me.dbAccess.openBase()

        Dim dts As DataSet
        dts = req.getDatasetConsigne()

        dbAccess.closeBase()
        Return dts

    End Function

    ''' <summary>
    ''' Template shared by all the getStat_* methods: open, call the matching CRequisition query,
    ''' close, then wrap the typed dataset in CDatasetBinarySerializer so the caller receives it in
    ''' that form. decoupage and content are passed through unchanged.
    ''' </summary>
    Public Function getStat_SalesAnalysis(ByVal year As Integer, ByVal idSite As Integer, decoupage As eDecoupage, content As eContent) As DRADEREX_DBTools.CDatasetBinarySerializer
        Dim req As New CRequisition
        req.setAccesBD(Me.dbAccess)
        Me.dbAccess.openBase()

        Dim dts As dts_stat_SalesAnalysis
        dts = req.getStat_SalesAnalysis(year, idSite, decoupage, content)

        dbAccess.closeBase()
        Return New DRADEREX_DBTools.CDatasetBinarySerializer(dts)

    End Function

    ''' <summary>
    ''' Filters by site, origin type and criticality over a date range. The other getStat_* methods
    ''' vary only by which of idSite, idCustomer and typeorigine they pass.
    ''' </summary>
    Public Function getStat_stat_sales_synoptic_stat(ByVal dateDebut As Date, ByVal dateFin As Date, ByVal idSite As Integer, ByVal typeorigine As Integer, ByVal idcriticite As Integer) As DRADEREX_DBTools.CDatasetBinarySerializer
        Dim req As New CRequisition
        req.setAccesBD(Me.dbAccess)
        Me.dbAccess.openBase()

        Dim dts As dts_stat_sales_synoptic_stat
        dts = req.getStat_sales_synoptic_stat(dateDebut, dateFin, idSite, typeorigine, idcriticite)

        dbAccess.closeBase()
        Return New DRADEREX_DBTools.CDatasetBinarySerializer(dts)

    End Function

    ''' <summary>
    ''' The per-customer variant takes idCustomer where the site-based methods take idSite.
    ''' </summary>
    Public Function getStat_req_evaluation_per_customer(ByVal dateDebut As Date, ByVal dateFin As Date, ByVal idCustomer As Integer, ByVal typeorigine As Integer, ByVal idcriticite As Integer) As DRADEREX_DBTools.CDatasetBinarySerializer
        Dim req As New CRequisition
        req.setAccesBD(Me.dbAccess)
        Me.dbAccess.openBase()

        Dim dts As dts_stat_req_evaluation_perCustomer
        dts = req.getStat_req_evaluation_perCustomer(dateDebut, dateFin, idCustomer, typeorigine, idcriticite)

        dbAccess.closeBase()
        Return New DRADEREX_DBTools.CDatasetBinarySerializer(dts)

    End Function

    Public Function getStat_total_delay_per_customer(ByVal dateDebut As Date, ByVal dateFin As Date, ByVal idCustomer As Integer, ByVal typeorigine As Integer, ByVal idcriticite As Integer) As DRADEREX_DBTools.CDatasetBinarySerializer
        Dim req As New CRequisition
        req.setAccesBD(Me.dbAccess)
        Me.dbAccess.openBase()

        Dim dts As dts_stat_total_delay_perCustomer
        dts = req.getStat_total_delay_perCustomer(dateDebut, dateFin, idCustomer, typeorigine, idcriticite)

        dbAccess.closeBase()
        Return New DRADEREX_DBTools.CDatasetBinarySerializer(dts)

    End Function

    Public Function getStat_dispatching_delay_per_customer(ByVal dateDebut As Date, ByVal dateFin As Date, ByVal idSite As Integer, ByVal typeorigine As Integer, ByVal idcriticite As Integer) As DRADEREX_DBTools.CDatasetBinarySerializer
        Dim req As New CRequisition
        req.setAccesBD(Me.dbAccess)
        Me.dbAccess.openBase()

        Dim dts As dts_stat_dispatching_delay_perCustomer
        dts = req.getStat_dispatching_delay_perCustomer(dateDebut, dateFin, idSite, typeorigine, idcriticite)

        dbAccess.closeBase()
        Return New DRADEREX_DBTools.CDatasetBinarySerializer(dts)

    End Function

    ''' <summary>
    ''' The purchases-delay query takes no typeorigine argument, unlike the dispatching and
    ''' total-delay queries.
    ''' </summary>
    Public Function getStat_purchases_delay_per_customer(ByVal dateDebut As Date, ByVal dateFin As Date, ByVal idSite As Integer, ByVal idcriticite As Integer) As DRADEREX_DBTools.CDatasetBinarySerializer
        Dim req As New CRequisition
        req.setAccesBD(Me.dbAccess)
        Me.dbAccess.openBase()

        Dim dts As dts_stat_purchases_delay_perCustomer
        dts = req.getStat_purchases_delay_perCustomer(dateDebut, dateFin, idSite, idcriticite)

        dbAccess.closeBase()
        Return New DRADEREX_DBTools.CDatasetBinarySerializer(dts)

    End Function

    Public Function getStat_sales_delay_per_customer(ByVal dateDebut As Date, ByVal dateFin As Date, ByVal idSite As Integer, ByVal idcriticite As Integer) As DRADEREX_DBTools.CDatasetBinarySerializer
        Dim req As New CRequisition
        req.setAccesBD(Me.dbAccess)
        Me.dbAccess.openBase()

        Dim dts As dts_stat_sales_delay_per_customer
        dts = req.getStat_sales_delay_perCustomer(dateDebut, dateFin, idSite, idcriticite)

        dbAccess.closeBase()
        Return New DRADEREX_DBTools.CDatasetBinarySerializer(dts)

    End Function

    ''' <summary>
    ''' Takes both idSite and idCustomer, so this and the following non-per-customer methods can
    ''' filter on site and customer together.
    ''' </summary>
    Public Function getStat_req_evaluation(ByVal dateDebut As Date, ByVal dateFin As Date, ByVal idSite As Integer, ByVal idCustomer As Integer, ByVal typeorigine As Integer, ByVal idcriticite As Integer) As DRADEREX_DBTools.CDatasetBinarySerializer
        Dim req As New CRequisition
        req.setAccesBD(Me.dbAccess)
        Me.dbAccess.openBase()

        Dim dts As dts_stat_req_evaluation
        dts = req.getStat_req_evaluation(dateDebut, dateFin, idSite, idCustomer, typeorigine, idcriticite)

        dbAccess.closeBase()
        Return New DRADEREX_DBTools.CDatasetBinarySerializer(dts)

    End Function

    Public Function getStat_sales_synoptic_detail(ByVal dateDebut As Date, ByVal dateFin As Date, ByVal idSite As Integer, ByVal idCustomer As Integer, ByVal typeorigine As Integer, ByVal idcriticite As Integer) As DRADEREX_DBTools.CDatasetBinarySerializer
        Dim req As New CRequisition
        req.setAccesBD(Me.dbAccess)
        Me.dbAccess.openBase()

        Dim dts As dts_stat_sales_synoptic_detail
        dts = req.getStat_sales_synoptic_detail(dateDebut, dateFin, idSite, idCustomer, typeorigine, idcriticite)

        dbAccess.closeBase()
        Return New DRADEREX_DBTools.CDatasetBinarySerializer(dts)

    End Function

    Public Function getStat_total_delay(ByVal dateDebut As Date, ByVal dateFin As Date, ByVal idSite As Integer, ByVal idCustomer As Integer, ByVal typeorigine As Integer, ByVal idcriticite As Integer) As DRADEREX_DBTools.CDatasetBinarySerializer
        Dim req As New CRequisition
        req.setAccesBD(Me.dbAccess)
        Me.dbAccess.openBase()

        Dim dts As dts_stat_total_delay
        dts = req.getStat_total_delay(dateDebut, dateFin, idSite, idCustomer, typeorigine, idcriticite)

        dbAccess.closeBase()
        Return New DRADEREX_DBTools.CDatasetBinarySerializer(dts)

    End Function

    Public Function getStat_dispatching_delay(ByVal dateDebut As Date, ByVal dateFin As Date, ByVal idSite As Integer, ByVal idCustomer As Integer, ByVal typeorigine As Integer, ByVal idcriticite As Integer) As DRADEREX_DBTools.CDatasetBinarySerializer
        Dim req As New CRequisition
        req.setAccesBD(Me.dbAccess)
        Me.dbAccess.openBase()

        Dim dts As dts_stat_dispatching_delay
        dts = req.getStat_dispatching_delay(dateDebut, dateFin, idSite, idCustomer, typeorigine, idcriticite)

        dbAccess.closeBase()
        Return New DRADEREX_DBTools.CDatasetBinarySerializer(dts)

    End Function

    Public Function getStat_purchases_delay(ByVal dateDebut As Date, ByVal dateFin As Date, ByVal idSite As Integer, ByVal idCustomer As Integer, ByVal idcriticite As Integer) As DRADEREX_DBTools.CDatasetBinarySerializer
        Dim req As New CRequisition
        req.setAccesBD(Me.dbAccess)
        Me.dbAccess.openBase()

        Dim dts As dts_stat_purchases_delay
        dts = req.getStat_purchases_delay(dateDebut, dateFin, idSite, idCustomer, idcriticite)

        dbAccess.closeBase()
        Return New DRADEREX_DBTools.CDatasetBinarySerializer(dts)

    End Function

    Public Function getStat_sales_delay(ByVal dateDebut As Date, ByVal dateFin As Date, ByVal idSite As Integer, ByVal idCustomer As Integer, ByVal idcriticite As Integer) As DRADEREX_DBTools.CDatasetBinarySerializer
        Dim req As New CRequisition
        req.setAccesBD(Me.dbAccess)
        Me.dbAccess.openBase()

        Dim dts As dts_stat_sales_delay
        dts = req.getStat_sales_delay(dateDebut, dateFin, idSite, idCustomer, idcriticite)

        dbAccess.closeBase()
        Return New DRADEREX_DBTools.CDatasetBinarySerializer(dts)

    End Function

    ''' <summary>
    ''' Decides whether a requisition can be deleted. It looks for numdoc values of exp rows joined
    ''' through lgnexpclient to any line (lgncmdclient) of the requisition. GROUP BY returns each
    ''' numdoc once. No row gives a default CRetourSuppression; otherwise the numbers are joined and
    ''' passed to the other constructor.
    ''' </summary>
    Public Function allowDelete(ByVal idReq As Integer) As CRetourSuppression
        Dim chaine As String
        Dim sql As String = "select numdoc from exp left join lgnexpclient le on le.idexp = exp.idexp where le.idlgncmdclient in (select idlgncmdclient from lgncmdclient where idcmdclient = " & idReq & ") group by numdoc"
        Dim dts As DataSet
        Dim row As DataRow

        dbAccess.openBase()
        dts = dbAccess.executeRequeteSelect(sql)
        dbAccess.closeBase()

        ' An empty result means no linked document was found, so the parameterless constructor is
        ' used.
        If dts.Tables(0).Rows.Count = 0 Then
            Return New CRetourSuppression

        Else
            For Each row In dts.Tables(0).Rows
                ' chaine starts as Nothing, which VB string concatenation treats as empty. Each
                ' number is followed by ", ", so the text always ends with one trailing separator.
                chaine &= row(0).ToString & ", "
            Next
            ' Strips only the final separator. Example: rows E1 and E2 give "E1, E2, ",
            ' LastIndexOf finds the last ", " and Remove deletes those 2 characters, leaving "E1,
            ' E2".
            chaine = chaine.Remove(chaine.LastIndexOf(", "), 2)
            Return New CRetourSuppression(chaine)

        End If

    End Function

    ''' <summary>
    ''' Copies the rows of the first table of the optional filter DataSet into a List(Of DataRow)
    ''' for CRequisition.getListe. When ligneFiltre is Nothing the list is never created and Nothing
    ''' is passed on. filtreManuel defaults to an empty string.
    ''' </summary>
    Public Function getListe(ByVal modeloading As PeldeRex.eModeLoading, Optional ByVal ligneFiltre As DataSet = Nothing, Optional ByVal filtreManuel As String = "") As CListResult
        Dim requisition As New CRequisition
        Me.dbAccess.openBase()

        Dim lignesfiltres As List(Of DataRow)

        If ligneFiltre IsNot Nothing Then
            lignesfiltres = New List(Of DataRow)
            Dim r As DataRow
            For Each r In ligneFiltre.Tables(0).Rows
                lignesfiltres.Add(r)
            Next
        End If

        Me.dbAccess.openBase()
        requisition.setAccesBD(Me.dbAccess)

        Dim toReturn As CListResult = requisition.getListe(modeloading, lignesfiltres, filtreManuel)

        Me.dbAccess.closeBase()
        Return toReturn

    End Function

    ''' <summary>
    ''' Returns the numdoc of each kit_workorder referenced by a line of the requisition. The WHERE
    ''' clause removes lines with no work order, so row(0) is never DBNull. Numbers are not
    ''' deduplicated: two lines pointing to the same work order yield that numdoc twice.
    ''' </summary>
    Public Function getWorkOrdersUsedByLines(ByVal IDcmdclient As Integer) As System.Collections.Generic.IList(Of String)
        Dim sql As String = "select kit_workorder.numdoc from cmdclient left join lgncmdclient on lgncmdclient.idcmdclient = cmdclient.idcmdclient left join kit_workorder on kit_workorder.id = lgncmdclient.idkit_workorder where (not kit_workorder.numdoc is null) and cmdclient.idcmdclient = " & IDcmdclient

        Dim dts As Data.DataSet
        dbAccess.openBase()
        dts = dbAccess.executeRequeteSelect(sql)

        Dim toReturn As New List(Of String)
        ' The connection can be closed before the loop because executeRequeteSelect has already
        ' filled the DataSet in memory.
        dbAccess.closeBase()
        Dim row As DataRow
        For Each row In dts.Tables(0).Rows
            toReturn.Add(row(0))
        Next
        Return toReturn

    End Function

    ''' <summary>
    ''' Lists the numdoc values of other requisitions that carry the same customer reference,
    ''' excluding the one named by numdoc. Uses its own CDBAccess rather than the shared field.
    ''' </summary>
    Public Function getReqWithSameRefclient(ByVal refclient As String, ByVal numdoc As String) As String
        Dim sql As String

        ' With Option Strict Off and String comparison, a refclient of Nothing also equals "", so
        ' both return Nothing before any query runs.
        If refclient = "" Then
            Return Nothing
        Else
            Dim dba As New DRADEREX_DBTools.CDBAccess
            dba.openBase()

            ' Single quotes inside both values are doubled so they stay inside the SQL string
            ' literals. The count query runs first so a zero result can return Nothing without
            ' fetching rows.
            sql = "Select count(*) from cmdclient where REFCLIENT ='" + Replace(refclient, "'", "''") + "' and numdoc <> '" + Replace(numdoc, "'", "''") + "'"

            If dba.executeRequeteSelectUnique(sql) <> 0 Then
                sql = "Select numdoc from cmdclient where REFCLIENT ='" + Replace(refclient, "'", "''") + "'and numdoc <> '" + Replace(numdoc, "'", "''") + "'"
            Else
                ' Closes its own connection before the early return, because nothing else closes
                ' the local dba.
                dba.closeBase()
                Return Nothing
            End If

            Dim dts As DataSet
            dts = dba.executeRequeteSelect(sql)

            For i As Integer = 0 To dts.Tables(0).Rows.Count - 1
                ' The function name is the accumulator. It starts as Nothing and each numdoc is
                ' appended, with ", " between items but not after the last one. Example: rows R1,
                ' R2, R3 give "R1, R2, R3".
                getReqWithSameRefclient += dts.Tables(0).Rows(i)(0)
                If i <> dts.Tables(0).Rows.Count - 1 Then
                    getReqWithSameRefclient += ", "
                End If
            Next
            dba.closeBase()
            Return getReqWithSameRefclient

        End If

    End Function

    ''' <summary>
    ''' Declares a local dbAccess that hides the field, so this lookup opens and closes its own
    ''' connection. Under Option Strict Off, the value from executeRequeteSelectUnique is converted
    ''' to Integer implicitly when assigned to the function name.
    ''' </summary>
    Public Function getIdByNumdoc(ByVal numdoc As String) As Integer

        Dim dbAccess As New DRADEREX_DBTools.CDBAccess
        Dim convert As New CConvert()

        Dim sql As String = "select idcmdclient from cmdclient where numdoc = '" & Replace(numdoc, "'", "''") & "'"

        dbAccess.openBase()
        getIdByNumdoc = dbAccess.executeRequeteSelectUnique(sql)
        dbAccess.closeBase()

    End Function

    ''' <summary>
    ''' Builds a DataSet named "DatasetPOStatus" with one table of address data for the requisition
    ''' whose IDCMDCLIENT equals idClient. Three blocks of columns with L, F and T prefixes each get
    ''' their country label through a LEFT JOIN on PAYS, so a missing country gives a null label
    ''' without dropping the row. The INNER JOINs to CMDCLIENT and TIERS return no row if either is
    ''' missing.
    ''' </summary>
    Public Function getPOStatusPrintInfos(ByVal idClient As Integer) As DataSet
        Dim dts_HeaderFooter As New DataSet("DatasetPOStatus")
        Dim dtb_Header As New DataTable
        Dim dt As DataSet

        ' For the L and F site names, either of the two default labels is replaced by the third
        ' party's TIERS.NOM. Any other site name is kept as stored.
        Dim sql As String = "SELECT CASE WHEN INFOSCMDCLIENT.LNOMSITE = 'Main Outlet'" + _
                                " OR INFOSCMDCLIENT.LNOMSITE = 'Site principal'" + _
                               " THEN TIERS.NOM ELSE INFOSCMDCLIENT.LNOMSITE END AS LNOMSITE," + _
                               " LADRESSE1, LADRESSE2, LADRESSE3, LZC, LVILLE, LPAYS.LIBELLE AS LPAYS," + _
                               " LTEL, LFAX, LMAIL," + _
                               " CASE WHEN INFOSCMDCLIENT.FNOMSITE = 'Main Outlet'" + _
                                " OR INFOSCMDCLIENT.FNOMSITE = 'Site principal'" + _
                               " THEN TIERS.NOM ELSE INFOSCMDCLIENT.FNOMSITE END AS FNOMSITE," + _
                               " FADRESSE1, FADRESSE2, FADRESSE3, FZC, FVILLE, FPAYS.LIBELLE AS FPAYS," + _
                               " FTEL, FFAX, FMAIL," + _
                               " TNOMSITE, TADRESSE1, TADRESSE2, TADRESSE3, TZC, TVILLE, TPAYS.LIBELLE AS TPAYS," + _
                               " TTEL, TFAX, TMAIL" + _
                               " FROM INFOSCMDCLIENT" + _
                               " LEFT JOIN PAYS AS LPAYS ON INFOSCMDCLIENT.LIDPAYS = LPAYS.IDPAYS" + _
                               " LEFT JOIN PAYS AS FPAYS ON INFOSCMDCLIENT.FIDPAYS = FPAYS.IDPAYS" + _
                               " LEFT JOIN PAYS AS TPAYS ON INFOSCMDCLIENT.TIDPAYS = TPAYS.IDPAYS" + _
                               " INNER JOIN CMDCLIENT ON INFOSCMDCLIENT.IDCMDCLIENT = CMDCLIENT.IDCMDCLIENT" + _
                               " INNER JOIN TIERS ON CMDCLIENT.IDCLIENT = TIERS.IDTIERS" + _
                               " WHERE CMDCLIENT.IDCMDCLIENT = " & idClient

        Me.dbAccess.openBase()
        ' Copy detaches the table from the DataSet that executeRequeteSelect returned. A DataTable
        ' can belong to only one DataSet, so adding the original to dts_HeaderFooter would throw.
        dtb_Header = dbAccess.executeRequeteSelect(sql.ToString).Tables(0).Copy
        Me.dbAccess.closeBase()
        dts_HeaderFooter.Tables.Add(dtb_Header)
        Return dts_HeaderFooter
    End Function

    ''' <summary>
    ''' Because of the LEFT JOIN, a requisition with no matching tiers row still returns a row whose
    ''' third-party columns are null. Several requisitions sharing the reference return several
    ''' rows.
    ''' </summary>
    Public Function getClientFromSelectedCustomerPO(ByVal customerPORef As String) As DataSet
        Dim dts_data As DataSet
        Dim sql As String = "select tiers.idtiers, tiers.code, tiers.nom " & _
                            "from cmdclient left join tiers on tiers.idtiers = cmdclient.idclient " & _
                            "where cmdclient.refclient = '" & Replace(customerPORef, "'", "''") & "'"

        dbAccess.openBase()
        dts_data = dbAccess.executeRequeteSelect(sql)
        dbAccess.closeBase()
        Return dts_data

    End Function

    ''' <summary>
    ''' Same query as getClientFromSelectedCustomerPO, but matched on the requisition's numdoc
    ''' instead of refclient.
    ''' </summary>
    Public Function getClientFromSelectedReq(ByVal ReqNumdoc As String) As DataSet
        Dim dts_data As DataSet
        Dim sql As String = "select tiers.idtiers, tiers.code, tiers.nom " & _
                            "from cmdclient left join tiers on tiers.idtiers = cmdclient.idclient " & _
                            "where cmdclient.numdoc = '" & Replace(ReqNumdoc, "'", "''") & "'"

        dbAccess.openBase()
        dts_data = dbAccess.executeRequeteSelect(sql)
        dbAccess.closeBase()
        Return dts_data

    End Function

    ''' <summary>
    ''' The new CPOStatusColonnes is used only to call load. This class's dbAccess is not passed to
    ''' it.
    ''' </summary>
    Public Function loadPOStatusOptions(ByVal idtiers As Integer) As CPOStatusColonnes
        Dim toReturn As New CPOStatusColonnes
        Return toReturn.load(idtiers)
    End Function

    ''' <summary>
    ''' The new instance only supplies the save method. The colonnes argument carries the data and
    ''' the Integer from save is returned as is.
    ''' </summary>
    Public Function savePOStatusOptions(ByVal colonnes As CPOStatusColonnes) As Integer
        Dim toReturn As New CPOStatusColonnes
        Return toReturn.save(colonnes)
    End Function

    ''' <summary>
    ''' Filter set for getPOStatus. pn and sn count as absent when Nothing or empty, and the three
    ''' booleans are sent as 1 or 0.
    ''' </summary>
    <Serializable()> _
    Public Class SPOStatusOptions
        Public idClient As Integer
        Public dateDebut, dateFin As Date
        Public statusInProgressOnly As Boolean
        Public pn, sn, requisition, PO As String
        Public NotFullyInvoiced As Boolean
        Public NotFullyPayed As Boolean

    End Class

    ''' <summary>
    ''' Builds an exec getpostatus call with positional arguments in this order: idClient,
    ''' dateDebut, dateFin, pn, sn, in-progress flag, requisition, PO, not-fully-invoiced and
    ''' not-fully-paid. The order must match the procedure's parameters, since no argument names are
    ''' used.
    ''' </summary>
    Public Function getPOStatus(ByVal options As SPOStatusOptions) As Data.DataSet

        Dim charToStrip As String

        Dim convert As New CConvert
        Dim toreturn As Data.DataSet

        Dim sql As String = "exec getpostatus " & options.idClient & ", " & CConvert.ValueToDbString(options.dateDebut) & ", " & _
            CConvert.ValueToDbString(options.dateFin) & ", "

        Dim pn As String = options.pn

        'on enlève les caractères parasites
        Me.dbAccess.openBase()
        ' Strips unwanted characters: the set to remove is read from the ptedonneedivers row named
        ' BD_InterfChar, in a separate open/close before the main query.
        charToStrip = CStr(Me.dbAccess.executeRequeteSelectUnique("select valeur from ptedonneedivers where nom = 'BD_InterfChar'"))
        Me.dbAccess.closeBase()

        ' Removes each character of charToStrip from pn, one at a time. Example: a set of "-/"
        ' turns "AB-12/3" into "AB123". Because SPOStatusOptions is a class, the caller's own
        ' object also ends up with the stripped pn. The local pn keeps the value as it was before
        ' stripping.
        If options.pn <> Nothing Then
            For i As Integer = 1 To Len(charToStrip)
                options.pn = options.pn.Replace(Mid(charToStrip, i, 1), "")
            Next
        End If

        ' Checked again after stripping, so a pn made only of stripped characters becomes empty
        ' and is sent as SQL null.
        If options.pn <> Nothing Then
            ' Quotes are doubled and a % is appended after the text. The sn branch below follows
            ' the same rule.
            sql &= "'" + Replace(options.pn, "'", "''") + "%', "
        Else
            sql &= "null, "
        End If

        If options.sn <> Nothing Then
            sql &= "'" + Replace(options.sn, "'", "''") + "%', "
        Else
            sql &= "null, "
        End If

        ' Convert.ToSingle turns True into 1 and False into 0, so the flag goes into the SQL text
        ' as a number.
        sql &= "" & System.Convert.ToSingle(options.statusInProgressOnly) & ", "
        sql &= "" & CConvert.ValueToDbString(options.requisition) & ", "
        sql &= "" & CConvert.ValueToDbString(options.PO) & ", "

        sql &= "" & System.Convert.ToSingle(options.NotFullyInvoiced) & ", "
        sql &= "" & System.Convert.ToSingle(options.NotFullyPayed) & " "

        Try
            Me.dbAccess.openBase()
            ' The second argument, 120, is passed to executeRequeteSelect for this procedure call
            ' only. Finally closes the base whether the call succeeds or throws.
            toreturn = dbAccess.executeRequeteSelect(sql, 120)
        Catch ex As Exception
            Throw ex
        Finally
            Me.dbAccess.closeBase()
        End Try

        Return toreturn

    End Function

    ''' <summary>
    ''' Reports whether the purchase order linked to a requisition line is already past the two
    ''' statuses checked here. The value returned by GetLinkedPO is used as the IDLGNCMDFOUR, and
    ''' the status is read from the CMDFOUR that owns that line.
    ''' </summary>
    Public Function IsPoAlreadySent(ByVal idlgncmdclient As Integer) As Boolean

        Dim idCmdFour, idStatut, iDlgnCmdClient_Linked, idLgnCmdFour As Integer
        Dim REQ As New CRequisition

        Me.dbAccess.openBase()
        REQ.setAccesBD(Me.dbAccess)

        iDlgnCmdClient_Linked = REQ.GetLinkedPO(idlgncmdclient, idCmdFour, idLgnCmdFour)

        idStatut = CInt(dbAccess.executeRequeteSelectUnique("SELECT IDSTATUT FROM CMDFOUR WHERE IDCMDFOUR=(SELECT IDCMDFOUR FROM LGNCMDFOUR WHERE IDLGNCMDFOUR=" + iDlgnCmdClient_Linked.ToString + ")"))
        Me.dbAccess.closeBase()

        ' Only IDSTATUT 33 or 34 gives True. For example, 32 and 35 both give False.
        If idStatut >= 33 And idStatut <= 34 Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Returns two quantities through ByRef parameters. qtyToHave is the requisition line's
    ''' quantity minus its linked supplier-line quantity. qtyDispoRestock is the total on unlinked
    ''' lines of the same part in the same supplier order.
    ''' </summary>
    Public Sub getQtysToSynchro(ByVal idlgncmdclient As Integer, ByRef qtyDispoRestock As Decimal, ByRef qtyToHave As Decimal)
        Dim id As Integer = idlgncmdclient

        Dim idPO As Integer

        Dim REQ As New CRequisition
        Me.dbAccess.openBase()
        REQ.setAccesBD(Me.dbAccess)
        REQ.GetLinkedPO(idlgncmdclient, 0, idPO)
        Me.dbAccess.closeBase()
        ' When GetLinkedPO reports a linked id greater than 0, that id replaces the line id in the
        ' restock query. The qtyToHave query still uses the original idlgncmdclient.
        If idPO > 0 Then id = idPO

        Dim sql As String

        ' A row is counted only if both lines have the same idcond and either the part's
        ' unitcanbecombined is not 1 or both lines use the same unit. Example: requisition qty 10
        ' and supplier qty 6 give 4. Null quantities count as 0.
        sql = "select (isnull(lgncmdclient.qte,0) - isnull(lgncmdfour.qte,0)) as qte " & _
        "from lgncmdclient left join ref on ref.idref = lgncmdclient.idref left join lgncmdfour on lgncmdfour.idlgncmdclient = lgncmdclient.idlgncmdclient " & _
        "where(lgncmdfour.idlgncmdclient = " & idlgncmdclient & " And (lgncmdclient.idcond = lgncmdfour.idcond) And ((Not ref.unitcanbecombined = 1) Or " & _
        "(lgncmdclient.iduoma = lgncmdfour.iduom)))"

        Me.dbAccess.openBase()
        qtyToHave = CDec(Me.dbAccess.executeRequeteSelectUnique(sql))
        Me.dbAccess.closeBase()

        ' Sums lines of the same part (idref) and the same supplier order that have no
        ' idlgncmdclient. Example: two free lines of 3 and 2 give 5. The outer isnull makes the
        ' result 0 when no line matches.
        sql = "select isnull(sum(isnull(isnull(qte,0), 0)),0) as qteTotalRestocking from lgncmdfour where idlgncmdfour in " & _
              "(select idlgncmdfour from lgncmdfour where lgncmdfour.idref = (select idref from lgncmdfour where idlgncmdclient = " & id & ") and " & _
              "idcmdfour = (select idcmdfour from lgncmdfour where idlgncmdclient = " & id & ") and idlgncmdclient is null)"

        Me.dbAccess.openBase()
        qtyDispoRestock = CDec(Me.dbAccess.executeRequeteSelectUnique(sql))
        Me.dbAccess.closeBase()

    End Sub

    ''' <summary>
    ''' The function name holds the result, which is set before the base is closed.
    ''' </summary>
    Public Function isSynchroQtyAugmente(ByVal idlgncmdclient As Integer) As Boolean

        Dim req As New CRequisition
        Me.dbAccess.openBase()
        req.setAccesBD(Me.dbAccess)
        isSynchroQtyAugmente = req.isSynchroQtyAugmente(idlgncmdclient)
        Me.dbAccess.closeBase()
    End Function

    ''' <summary>
    ''' Overload that filters with a spread name, an array of filter strings, the user and a
    ''' show-all flag. It returns the DataSet from CRequisition; the empty DataSet created first is
    ''' replaced.
    ''' </summary>
    Public Function getListe(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet
        Dim dtsRetour As DataSet
        Dim Requisition As New CRequisition

        dtsRetour = New DataSet
        Me.dbAccess.openBase()
        Requisition.setAccesBD(Me.dbAccess)
        dtsRetour = Requisition.getListe(Spread, Filtre, IDUser, DisplayAll)
        Me.dbAccess.closeBase()

        Return dtsRetour
    End Function

    ''' <summary>
    ''' Same flow as the spread-based getListe, but calls getListeExpedition.
    ''' </summary>
    Public Function getListeExpedition(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet
        Dim dtsRetour As DataSet
        Dim Requisition As New CRequisition

        dtsRetour = New DataSet
        Me.dbAccess.openBase()
        Requisition.setAccesBD(Me.dbAccess)
        dtsRetour = Requisition.getListeExpedition(Spread, Filtre, IDUser, DisplayAll)
        Me.dbAccess.closeBase()

        Return dtsRetour
    End Function


    ''' <summary>
    ''' Returns the CRequisition object itself after getGeneralInfos has filled it, so the caller
    ''' gets every property that call sets.
    ''' </summary>
    Public Function getGeneralInfos(ByVal IDRequisition As Integer, ByVal Spread As String, ByVal IDUser As Integer) As CRequisition
        Dim Requisition As New CRequisition

        Requisition.IDCmdClient = IDRequisition
        Me.dbAccess.openBase()
        Requisition.setAccesBD(Me.dbAccess)
        Requisition.getGeneralInfos(Spread, IDUser)
        Me.dbAccess.closeBase()
        Return Requisition
    End Function

    ''' <summary>
    ''' getInfosContact fills the Contact property, and only that property is returned.
    ''' </summary>
    Public Function getInfosContact(ByVal IDRequisition As Integer, ByVal Spread As String, ByVal IDUser As Integer) As TalvoVia.Third.CContact()
        Dim Requisition As New CRequisition

        Requisition.IDCmdClient = IDRequisition
        Me.dbAccess.openBase()
        Requisition.setAccesBD(Me.dbAccess)
        Requisition.getInfosContact(Spread, IDUser)
        Me.dbAccess.closeBase()
        Return Requisition.Contact
    End Function

    ''' <summary>
    ''' TypeCoord selects which address property is returned: "F" gives CoordFact and "L" gives
    ''' CoordLiv. Any other character reaches End Function without a Return and yields the default
    ''' value of the return type.
    ''' </summary>
    Public Function getInfosCoord(ByVal TypeCoord As Char, ByVal IDRequisition As Integer) As TalvoVia.Third.CCoordonnees
        Dim Requisition As New CRequisition

        Requisition.IDCmdClient = IDRequisition
        Me.dbAccess.openBase()
        Requisition.setAccesBD(Me.dbAccess)
        Requisition.getInfosCoord(TypeCoord)
        Me.dbAccess.closeBase()

        If TypeCoord = "F"c Then
            Return Requisition.CoordFact
        ElseIf TypeCoord = "L"c Then
            Return Requisition.CoordLiv
        End If
    End Function

    Public Function getInfosTransitaire(ByVal IDRequisition As Integer) As TalvoVia.Third.CForwardAgent.SForwardingAgent
        Dim req As New CRequisition
        Dim toReturn As TalvoVia.Third.CForwardAgent.SForwardingAgent

        req.IDCmdClient = IDRequisition
        Me.dbAccess.openBase()
        req.setAccesBD(Me.dbAccess)
        toReturn = req.getInfosTransitaire

        Me.dbAccess.closeBase()
        Return toReturn
    End Function

    ''' <summary>
    ''' The lines come from the Lignes property, which getInfosLigne fills for the given spread and
    ''' user.
    ''' </summary>
    Public Function getInfosLignes(ByVal IDRequisition As Integer, ByVal Spread As String, ByVal IDUser As Integer) As CLigneRequisition()
        Dim Requisition As New CRequisition

        Requisition.IDCmdClient = IDRequisition
        Me.dbAccess.openBase()
        Requisition.setAccesBD(Me.dbAccess)
        Requisition.getInfosLigne(Spread, IDUser)
        Me.dbAccess.closeBase()
        Return Requisition.Lignes
    End Function

    Public Function getInfosExpeditions(ByVal IDRequisition As Integer, ByVal Spread As String, ByVal IDUser As Integer) As DataSet
        Dim Requisition As New CRequisition

        Requisition.IDCmdClient = IDRequisition
        Me.dbAccess.openBase()
        Requisition.setAccesBD(Me.dbAccess)
        Requisition.getInfosExpeditions(Spread, IDUser)
        Me.dbAccess.closeBase()
        ' The DataSet is read from the Expeditions property after getInfosExpeditions has filled
        ' it.
        Return Requisition.Expeditions
    End Function


    ''' <summary>
    ''' Selects every column of vlreq_customerinvoice for the requisition, without going through
    ''' CRequisition.
    ''' </summary>
    Public Function getInfosInvoice(ByVal IDRequisition As Integer) As DataSet
        Dim sql = "select * from vlreq_customerinvoice where idcmdclient = " & idRequisition

        Me.dbAccess.openBase()

        Dim dts As DataSet = dbAccess.executeRequeteSelect(sql)
        Me.dbAccess.closeBase()
        Return dts
    End Function

    Public Function getInfosPO(ByVal IDRequisition As Integer, ByVal Spread As String, ByVal IDUser As Integer) As DataSet
        Dim Requisition As New CRequisition

        Requisition.IDCmdClient = IDRequisition
        Me.dbAccess.openBase()
        Requisition.setAccesBD(Me.dbAccess)
        Requisition.getInfosPO(Spread, IDUser)
        Me.dbAccess.closeBase()
        ' The result of getInfosPO is read from the same Expeditions property that
        ' getInfosExpeditions uses.
        Return Requisition.Expeditions
    End Function

    ''' <summary>
    ''' IDSite is set on the requisition before the call, because getInterchangePN receives only the
    ''' part ids and idClient. idClient defaults to 0 when omitted.
    ''' </summary>
    Public Function getInterchangePN(ByVal IDPN() As Integer, ByVal IDSite As Integer, Optional ByVal idClient As Integer = 0) As CLigneRequisition()
        Dim Requisition As New CRequisition

        Requisition.IDSite = IDSite
        Me.dbAccess.openBase()
        Requisition.setAccesBD(Me.dbAccess)
        Requisition.getInterchangePN(IDPN, idClient)
        Me.dbAccess.closeBase()
        Return Requisition.Lignes
    End Function

    ''' <summary>
    ''' Unlike most methods, no IDCmdClient is set; the part and the site are passed as arguments
    ''' and the result is read from Lignes.
    ''' </summary>
    Public Function getPNComponents(ByVal IDPN As Integer, ByVal IDSite As Integer) As CLigneRequisition()
        Dim Requisiton As New CRequisition

        Me.dbAccess.openBase()
        Requisiton.setAccesBD(Me.dbAccess)
        Requisiton.getPNComponents(IDPN, IDSite)
        Me.dbAccess.closeBase()
        Return Requisiton.Lignes
    End Function

    ''' <summary>
    ''' Works on the caller's CRequisition rather than a new one. It rebinds that object to this
    ''' service's dbAccess and returns its Lignes after getInfosQteStock has run with the given part
    ''' array, index and site.
    ''' </summary>
    Public Function getInfosQteStock(ByVal requisition As CRequisition, ByVal IDPN() As Integer, ByVal index As Integer, ByVal IDSite As Integer) As CLigneRequisition()

        Me.dbAccess.openBase()

        requisition.setAccesBD(Me.dbAccess)
        requisition.getInfosQteStock(IDPN, index, IDSite)

        Me.dbAccess.closeBase()
        Return requisition.Lignes
    End Function

    ''' <summary>
    ''' Maps the first row of getInfosDivers into an SRequisition. ConvertDBNull replaces nulls with
    ''' the given defaults, so a null column becomes 0, "" or False. With no row at all, the
    ''' structure keeps Nothing for its strings.
    ''' </summary>
    Public Function getInfosDiversRequisition(ByVal IDRequisition As Integer) As SRequisition
        Dim REQUISTION As New CRequisition
        Dim dtsdivers As DataSet
        Dim convert As New CConvert
        Dim toReturn As SRequisition

        REQUISTION.IDCmdClient = IDRequisition

        Me.dbAccess.openBase()
        REQUISTION.setAccesBD(Me.dbAccess)
        dtsdivers = REQUISTION.getInfosDivers()

        toReturn = New SRequisition

        If dtsdivers.Tables(0).Rows.Count > 0 Then
            toReturn.IDSite = convert.ConvertDBNull(dtsdivers.Tables(0).Rows(0).Item("IDSITE"), 0)
            toReturn.IDCriticite = convert.ConvertDBNull(dtsdivers.Tables(0).Rows(0).Item("IDCRITICITE"), 0)
            toReturn.IDClient = convert.ConvertDBNull(dtsdivers.Tables(0).Rows(0).Item("IDCLIENT"), 0)
            toReturn.Client = convert.ConvertDBNull(dtsdivers.Tables(0).Rows(0).Item("CLIENT"), "")
            toReturn.RefClient = convert.ConvertDBNull(dtsdivers.Tables(0).Rows(0).Item("REFCLIENT"), "")
            toReturn.ExpeditionPartielle = convert.ConvertDBNull(dtsdivers.Tables(0).Rows(0).Item("PARTIEL"), False)
            toReturn.ComExpPartielle = convert.ConvertDBNull(dtsdivers.Tables(0).Rows(0).Item("COMPARTIEL"), "")
            toReturn.idTransitaire = convert.ConvertDBNull(dtsdivers.Tables(0).Rows(0).Item("idtransitaire"), 0)
            toReturn.Eligible = convert.ConvertDBNull(dtsdivers.Tables(0).Rows(0).Item("eligible"), False)

        End If

        Me.dbAccess.closeBase()

        Return toReturn
    End Function

    ''' <summary>
    ''' Saves a new requisition and its inter-site part in one transaction started before
    ''' setAccesBD, so both saves run inside it. The error entries from the inter-site save come
    ''' first and the main save's entry is appended last.
    ''' </summary>
    Public Function SaveNew(ByVal requisition As CRequisition, ByRef IDNumDoc As Integer, ByRef IDStatut As Integer, ByVal IDUser As Integer) As CRequisition.SErreur()
        Dim Erreur As CRequisition.SErreur
        Dim LigneErreur() As CRequisition.SErreur
        Me.dbAccess.openBase()

        Me.dbAccess.transaction = Me.dbAccess.connection.BeginTransaction
        requisition.setAccesBD(Me.dbAccess)
        Try
            Erreur = requisition.SaveNew(IDUser)
            ' The ByRef outputs are assigned as soon as the main save returns, before the
            ' inter-site save runs.
            IDNumDoc = requisition.IDNumDoc
            IDStatut = requisition.InfosStatut.IDStatut

            LigneErreur = requisition.SaveNewInterSite(IDUser)
            If ligneErreur Is Nothing Then
                ReDim ligneErreur(0)
                ligneErreur(0) = Erreur
            Else
                ' Grows the array by one and puts the main entry last. Example: two inter-site
                ' entries (indices 0–1) become three, with the main entry at index 2.
                ReDim Preserve ligneErreur(ligneErreur.GetUpperBound(0) + 1)
                ligneErreur(ligneErreur.GetUpperBound(0)) = Erreur
            End If

            Me.dbAccess.transaction.Commit()

        Catch dnEx As DuplicateNameException
            ' A DuplicateNameException is not rethrown. The transaction is rolled back and a
            ' one-element array whose IDCmdClient is 0 is returned, so the caller can tell this
            ' case apart from a normal result.
            Me.dbAccess.transaction.Rollback()

            ReDim ligneErreur(0)
            ligneErreur(ligneErreur.GetUpperBound(0)).IDCmdClient = 0

        Catch ex As Exception
            ' Any other exception rolls back everything done in this call and is rethrown. Finally
            ' closes the base in every case.
            Me.dbAccess.transaction.Rollback()
            Throw ex

        Finally
            Me.dbAccess.closeBase()

        End Try

        Return ligneErreur

    End Function

    ''' <summary>
    ''' Runs the cancellation inside its own transaction: commit on success, roll back and rethrow
    ''' on failure. It is declared as a Function without a type and returns nothing explicitly.
    ''' </summary>
    Public Function Cancel(ByVal idCmdclient As Integer, ByVal idUser As Integer)

        Dim REQ As New CRequisition
        REQ.IDCmdClient = idCmdclient

        Me.dbAccess.openBase()
        Me.dbAccess.transaction = Me.dbAccess.connection.BeginTransaction
        REQ.setAccesBD(Me.dbAccess)

        Try
            REQ.Cancel(idUser)
            Me.dbAccess.transaction.Commit()
        Catch ex As Exception
            Me.dbAccess.transaction.Rollback()
            Throw ex
        Finally
            Me.dbAccess.closeBase()
        End Try

    End Function


    ''' <summary>
    ''' Same structure as SaveNew. The difference is that getReq runs between the main save and
    ''' SaveModifiedInterSite, inside the same open transaction.
    ''' </summary>
    Public Function SaveModified(ByVal requisition As CRequisition, ByRef IDNumDoc As Integer, ByRef IDStatut As Integer, ByVal IDUser As Integer) As CRequisition.SErreur()
        Dim Erreur As CRequisition.SErreur
        Dim LigneErreur() As CRequisition.SErreur

        Me.dbAccess.openBase()
        Me.dbAccess.transaction = Me.dbAccess.connection.BeginTransaction
        requisition.setAccesBD(Me.dbAccess)
        Try
            Erreur = requisition.SaveModified(IDUser)
            IDNumDoc = requisition.IDNumDoc
            IDStatut = requisition.InfosStatut.IDStatut
            requisition.getReq()
            LigneErreur = requisition.SaveModifiedInterSite(IDUser)
            If ligneErreur Is Nothing Then
                ReDim ligneErreur(0)
                ligneErreur(0) = Erreur
            Else
                ReDim Preserve ligneErreur(ligneErreur.GetUpperBound(0) + 1)
                ligneErreur(ligneErreur.GetUpperBound(0)) = Erreur
            End If

            Me.dbAccess.transaction.Commit()

        Catch dnEx As DuplicateNameException
            Me.dbAccess.transaction.Rollback()

            ' As in SaveNew, a duplicate is reported as a single entry with IDCmdClient 0 after
            ' rollback, not as an exception.
            ReDim ligneErreur(0)
            ligneErreur(ligneErreur.GetUpperBound(0)).IDCmdClient = 0

        Catch ex As Exception
            Me.dbAccess.transaction.Rollback()
            Throw ex

        Finally
            Me.dbAccess.closeBase()

        End Try

        Return ligneErreur

    End Function

    ''' <summary>
    ''' Deletes every requisition in the array inside one transaction. Messages returned by each del
    ''' call are written to ERREUR under one session id. The method returns 0 when no message was
    ''' produced, otherwise the session id made negative, for example -57 for session 57.
    ''' </summary>
    Public Function del(ByVal IDRequisition() As Integer) As Integer
        Dim i As Integer
        Dim Requisition As CRequisition
        Dim MessageErreur As New ArrayList
        Dim IDSession As Integer

        Me.dbAccess.openBase()
        Me.dbAccess.transaction = Me.dbAccess.connection.BeginTransaction

        Tool.setAccesBD(Me.dbAccess)
        Try
            For i = 0 To IDRequisition.GetUpperBound(0)
                Requisition = New CRequisition
                Requisition.IDCmdClient = IDRequisition(i)
                Requisition.setAccesBD(Me.dbAccess)
                MessageErreur = Requisition.del(False)
                If Not MessageErreur Is Nothing Then
                    If MessageErreur.Count > 0 Then
                        ' The session id is fetched only once, at the first message, so every
                        ' message from this call shares it.
                        If IDSession = 0 Then
                            IDSession = Tool.getFirstID("ERREUR", "IDSESSION")
                        End If

                        For j As Integer = 0 To MessageErreur.Count - 1
                            ' Each message is stored with the requisition id in CHAMPS1. The
                            ' message is wrapped in double quotes with inner double quotes
                            ' doubled. These inserts belong to the same transaction as the
                            ' deletions, so a later failure rolls them back too.
                            Me.dbAccess.executeRequeteAction("INSERT INTO ERREUR(IDSESSION, CHAMPS1, CHAMPS2) VALUES(" & IDSession & ", " & IDRequisition(i) & ", """ & Replace(CStr(MessageErreur(j)), """", """""") & """)")
                        Next
                    End If
                End If
            Next
            Me.dbAccess.transaction.Commit()
        Catch ex As Exception
            Me.dbAccess.transaction.Rollback()
            Throw ex
        Finally
            Me.dbAccess.closeBase()
        End Try

        Return -IDSession

    End Function

    Public Function getListeSites(ByVal IDUser As Integer, ByVal IDRequisition As Integer, ByVal flagSiteRequisition As Boolean) As DataSet
        Dim Requisition As New CRequisition

        Requisition.IDCmdClient = IDRequisition
        Me.dbAccess.openBase()
        Requisition.setAccesBD(Me.dbAccess)
        ' The DataSet is returned through the function name. flagSiteRequisition is passed through
        ' to CRequisition.getListeSites.
        getListeSites = Requisition.getListeSites(IDUser, flagSiteRequisition)
        Me.dbAccess.closeBase()
    End Function

    ''' <summary>
    ''' Declared without a return type, so under Option Strict Off it returns whatever
    ''' Req.siteWithAUTODS gives, as Object.
    ''' </summary>
    Public Function siteWithAUTODS(ByVal IDSITE As Integer)

        Dim Req As New CRequisition
        Me.dbAccess.openBase()
        Req.setAccesBD(Me.dbAccess)
        siteWithAUTODS = Req.siteWithAUTODS(IDSITE)
        Me.dbAccess.closeBase()
    End Function

    Public Function getPOAConsolider(ByVal IDRequisition As Integer) As DataSet
        Dim Requisition As New CRequisition

        Requisition.IDCmdClient = IDRequisition
        Me.dbAccess.openBase()
        Requisition.setAccesBD(Me.dbAccess)
        getPOAConsolider = Requisition.getPOAConsolider()
        Me.dbAccess.closeBase()
    End Function

    ''' <summary>
    ''' Converts the requisition into purchase orders in one transaction. DataSet and the flags,
    ''' site, stores and dropship type are passed unchanged to toPO. Any exception rolls back the
    ''' conversion and is rethrown.
    ''' </summary>
    Public Function reqToPO(ByVal IDRequisition As Integer, ByVal DataSet As DataSet, ByVal IDUser As Integer, ByVal CopyComment As Boolean, ByVal FlagInterOutletOrder As Boolean, ByVal idSite As Integer, ByVal idStore1 As Integer, ByVal idStore2 As Integer, dsType As Constantes.Divers.DropshipType) As CRequisition.SRetourToPO()
        Dim Requisition As New CRequisition
        Dim retour() As CRequisition.SRetourToPO

        Me.dbAccess.openBase()
        Me.dbAccess.transaction = Me.dbAccess.connection.BeginTransaction

        Requisition.IDCmdClient = IDRequisition
        Requisition.setAccesBD(Me.dbAccess)
        Try
            retour = Requisition.toPO(DataSet, IDUser, CopyComment, FlagInterOutletOrder, idSite, idStore1, idStore2, dsType)
            Me.dbAccess.transaction.Commit()
        Catch Ex As Exception
            Me.dbAccess.transaction.Rollback()
            Throw Ex
        Finally
            Me.dbAccess.closeBase()
        End Try
        Return retour

    End Function

    ''' <summary>
    ''' Accepts several requisition ids at once, along with the revision and the line details, and
    ''' returns the DataSet built by getPrintInfos. The empty DataSet created first is replaced.
    ''' </summary>
    Public Function getPrintInfos(ByVal IDRequisition() As Integer, ByVal Revision As Integer, ByVal LignesPN() As CDevisClient.InfoslignePN) As DataSet
        Dim dts As DataSet
        Dim Req As New CRequisition

        dts = New DataSet
        Me.dbAccess.openBase()
        Req.setAccesBD(Me.dbAccess)
        dts = Req.getPrintInfos(IDRequisition, Revision, LignesPN)
        Me.dbAccess.closeBase()
        Return dts

    End Function
    Public Function getSentInfos(ByVal IDRequisition As Integer) As DataSet
        Dim dts As DataSet
        Dim Req As New CRequisition

        Req.IDCmdClient = IDRequisition

        Me.dbAccess.openBase()
        Req.setAccesBD(Me.dbAccess)
        dts = Req.getSentInfos()
        Me.dbAccess.closeBase()
        Return dts

    End Function

    Public Function getReferences(ByVal IDRequisition As Integer) As String
        Dim ref As String
        Dim Requisition As New CRequisition

        Requisition.IDCmdClient = IDRequisition

        Me.dbAccess.openBase()
        Requisition.setAccesBD(Me.dbAccess)
        ref = Requisition.getRef
        Me.dbAccess.closeBase()
        Return ref
    End Function

    ''' <summary>
    ''' The check runs on the line id alone, so no IDCmdClient is set on the requisition.
    ''' </summary>
    Public Function IsLinkInPO_Deletable(ByVal IDLGNCMDCLIENT As Integer) As Boolean
        Dim Requisition As New CRequisition

        Me.dbAccess.openBase()
        Requisition.setAccesBD(Me.dbAccess)
        IsLinkInPO_Deletable = Requisition.IsLinkInPO_Deletable(IDLGNCMDCLIENT)
        Me.dbAccess.closeBase()
    End Function

    ''' <summary>
    ''' Runs the deletion in a transaction. Commit and closeBase are reached only when
    ''' DeleteLinkedPOandIntersiteLinks returns normally.
    ''' </summary>
    Public Sub DeleteLinkedPOandIntersiteLinks(ByVal IDLGNCMDCLIENT As Integer)
        Dim Requisition As New CRequisition

        Me.dbAccess.openBase()
        Me.dbAccess.transaction = Me.dbAccess.connection.BeginTransaction
        Requisition.setAccesBD(Me.dbAccess)
        Requisition.DeleteLinkedPOandIntersiteLinks(IDLGNCMDCLIENT)
        Me.dbAccess.transaction.Commit()
        Me.dbAccess.closeBase()
    End Sub

    Public Function IsQuantityInPO_Synchronizable(ByVal IDLGNCMDCLIENT As Integer) As Boolean
        Dim Requisition As New CRequisition

        Me.dbAccess.openBase()
        Requisition.setAccesBD(Me.dbAccess)
        IsQuantityInPO_Synchronizable = Requisition.IsQuantityInPO_Synchronizable(IDLGNCMDCLIENT)
        Me.dbAccess.closeBase()
    End Function

    ''' <summary>
    ''' Two paths depending on flagPrendreEnRestock. Without restock, the quantity is synchronized
    ''' with flagReappro; if flagReappro is True, a second transaction then repeats the
    ''' synchronization with it set to False. With restock, synchronizeWithRestock runs instead. The
    ''' Requisition object keeps its dbAccess binding, so reopening the base is enough for the
    ''' second pass.
    ''' </summary>
    Public Sub SynchronizeQuantityInLinkedPOandIntersiteLinks(ByVal IDLGNCMDCLIENT As Integer, ByVal flagPrendreEnRestock As Boolean, ByVal flagReappro As Boolean, ByVal iduser As Integer)
        Dim Requisition As New CRequisition

        Me.dbAccess.openBase()
        Me.dbAccess.transaction = Me.dbAccess.connection.BeginTransaction
        Requisition.setAccesBD(Me.dbAccess)

        If Not flagPrendreEnRestock Then

            Try
                Requisition.SynchronizeQuantityInLinkedPOandIntersiteDoc(IDLGNCMDCLIENT, flagReappro, iduser)
                Me.dbAccess.transaction.Commit()
            Catch ex As Exception
                ' In this branch a failure is rolled back and not rethrown, so the caller is not
                ' told of it and the second pass below still runs.
                Me.dbAccess.transaction.Rollback()

            Finally
                Me.dbAccess.closeBase()

            End Try

            ' The second transaction starts after the first is committed or rolled back and the
            ' base is closed, so each pass commits or fails on its own.
            If flagReappro = True Then
                Me.dbAccess.openBase()
                Me.dbAccess.transaction = Me.dbAccess.connection.BeginTransaction

                Try
                    Requisition.SynchronizeQuantityInLinkedPOandIntersiteDoc(IDLGNCMDCLIENT, False, iduser)
                    Me.dbAccess.transaction.Commit()
                Catch ex As Exception
                    Me.dbAccess.transaction.Rollback()
                Finally
                    Me.dbAccess.closeBase()
                End Try
            End If
        Else
            Try
                Requisition.synchronizeWithRestock(IDLGNCMDCLIENT, iduser)
                Me.dbAccess.transaction.Commit()
            Catch ex As Exception
                ' Unlike the other branch, this one rethrows after rollback.
                Me.dbAccess.transaction.Rollback()
                Throw ex
            Finally
                Me.dbAccess.closeBase()
            End Try
        End If

    End Sub

    Public Sub ChangeFolder(ByVal idRequisition As Integer, ByVal idFolder As Integer, ByVal IDUser As Integer)
        Dim Requisition As New CRequisition

        Requisition.IDCmdClient = idRequisition

        Me.dbAccess.openBase()

        Me.dbAccess.transaction = Me.dbAccess.connection.BeginTransaction
        Requisition.setAccesBD(Me.dbAccess)
        Try
            ' The id is both set on the object and passed as an argument to ChangeFolder.
            Requisition.ChangeFolder(idRequisition, idFolder, IDUser)

            Me.dbAccess.transaction.Commit()
        Catch ex As Exception
            Me.dbAccess.transaction.Rollback()
            Throw ex
        Finally
            Me.dbAccess.closeBase()
        End Try
    End Sub

    Public Function GetListeTrayForRequisition(ByVal idRequisition As Integer) As DataSet
        Dim Requisition As New CRequisition

        Requisition.IDCmdClient = idRequisition

        Me.dbAccess.openBase()
        Me.dbAccess.transaction = Me.dbAccess.connection.BeginTransaction
        Requisition.setAccesBD(Me.dbAccess)

        ' The result is returned through the function name after a transaction is begun on the
        ' opened connection.
        GetListeTrayForRequisition = Requisition.GetListeTrayForRequisition()
        Me.dbAccess.closeBase()

    End Function

    Public Function IsSameSite(ByVal idRequisition() As Integer) As Boolean
        Dim Requisition As New CRequisition


        Me.dbAccess.openBase()
        Me.dbAccess.transaction = Me.dbAccess.connection.BeginTransaction
        Requisition.setAccesBD(Me.dbAccess)

        ' Passes the whole id array in one call and returns its Boolean through the function name.
        IsSameSite = Requisition.IsSameSite(idRequisition)
        Me.dbAccess.closeBase()
    End Function

    ''' <summary>
    ''' Builds one CUOM per row of the unit list for a part. When the list is empty the array is
    ''' never dimensioned, so the caller receives Nothing rather than an empty array.
    ''' </summary>
    Public Function getUOM(ByVal idPN As Integer) As CUOM()

        Dim dtb As DataSet
        Dim UOM() As CUOM
        Dim UOMListe As New CUOM
        Dim Convert As New CConvert


        Me.dbAccess.openBase()

        UOMListe.setAccesBD(Me.dbAccess)

        dtb = UOMListe.getListe(idPN)

        If dtb.Tables(0).Rows.Count > 0 Then
            ReDim UOM(dtb.Tables(0).Rows.Count - 1)
            For i As Integer = 0 To dtb.Tables(0).Rows.Count - 1
                UOM(i) = New CUOM

                With UOM(i)
                    .IDUOM = Convert.ConvertDBNull(dtb.Tables(0).Rows(i).Item("IDUOM"), 0)
                    .Divisible = Convert.ConvertDBNull(dtb.Tables(0).Rows(i).Item("DIVISIBLE"), False)
                    .UOM = Convert.ConvertDBNull(dtb.Tables(0).Rows(i).Item("LIBELLE"), "")
                    ' Each column goes through ConvertDBNull with its own default, so a null IDUOM
                    ' becomes 0 and a null LIBELLE becomes "".
                    .Valeur = Convert.ConvertDBNull(dtb.Tables(0).Rows(i).Item("VALEUR"), False)
                End With

            Next

        End If

        Me.dbAccess.closeBase()
        Return UOM

    End Function

    Public Sub setPrintTraceInfo(ByVal IDCmdClient As Integer, ByVal InfosEnvoi As CCmdClient.SEnvoi)

        Me.dbAccess.openBase()
        Dim Requisition As New CRequisition
        Requisition.setAccesBD(Me.dbAccess)
        ' The IDCmdClient is passed directly to EnregistreInfosEnvoi instead of being set on the
        ' object.
        Requisition.EnregistreInfosEnvoi(IDCmdClient, InfosEnvoi)
        Me.dbAccess.closeBase()

    End Sub

    ''' <summary>
    ''' isAnyResa sets the isResa property, which is read after the base is closed. With no declared
    ''' type, the result comes back as Object.
    ''' </summary>
    Public Function getIsResaExist(ByVal IDRequisition As Integer)
        Dim Requisition As New CRequisition
        Requisition.IDCmdClient = IDRequisition
        Me.dbAccess.openBase()
        Requisition.setAccesBD(Me.dbAccess)
        Requisition.isAnyResa()
        Me.dbAccess.closeBase()
        Return Requisition.isResa

    End Function

    Public Function getInfosLigneFromWorkOrder(ByVal idWO As Integer, ByVal spread As String, ByVal idUser As Integer) As CLigneRequisition()
        Dim Requisition As New CRequisition

        ' Keyed by IDKIT_WorkOrder instead of IDCmdClient, so the lines returned are those
        ' getInfosLigneFromWorkOrder loads for that work order.
        Requisition.IDKIT_WorkOrder = idWO
        Me.dbAccess.openBase()
        Requisition.setAccesBD(Me.dbAccess)
        Requisition.getInfosLigneFromWorkOrder(spread, idUser)
        Me.dbAccess.closeBase()

        Return Requisition.Lignes
    End Function

#Region "Implementation de RSSPM"
    ''' <summary>
    ''' Returns Me.ToString(). Unless ToString is overridden in this hierarchy, that is the fully
    ''' qualified type name.
    ''' </summary>
    Public Overrides Function GetServiceName() As String
        Return Me.ToString()
    End Function
#End Region
End Class
