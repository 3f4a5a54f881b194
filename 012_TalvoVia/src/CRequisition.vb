' Extends CCmdClient with requisition operations: merging a quotation's lines into the
' requisition, loading and saving its consigneexp row, and fetching statistics and list datasets.
' The consigneexp dataset lives in m_consigneExp. loadConsigneExp fills it. saveConsigneExp saves
' it, first building a default row when it is still Nothing and the database has no row for this
' order. Each statistics method builds a CDataSetAdapter with a fixed descriptor number. It passes
' either a comma-separated argument list or a filter ending in an order by clause.
' getInterStockReqId is Shared and uses its own connection rather than the instance's dbAccess.
Imports PeldeRex
Imports AMS_RemotingProvider
Imports AMS_BCE_RatesReader
Imports TelteRel
Imports AMS_DBTools
Imports TalvoVia.Third

<System.Serializable()> _
Partial Public Class CRequisition
    Inherits CCmdClient

#Region "Objets BD"
    ''' <summary>
    ''' Requisition lines; may be Nothing, which addQuotationToReq checks before reading ranks and
    ''' before writing quotation links back.
    ''' </summary>
    Public Lignes() As CLigneRequisition
    Private IDNvLigneReq As New ArrayList
    Public isResa As Boolean = False

    ''' <summary>
    ''' Backing field for ConsigneExp; Nothing until loadConsigneExp or saveConsigneExp sets it, and
    ''' saveConsigneExp treats Nothing as "nothing loaded yet".
    ''' </summary>
    Private m_consigneExp As DTS_cmdclient_consigneexp

    ''' <summary>
    ''' Get and Set hand over the dataset instance itself, so changes made through it are what
    ''' saveConsigneExp later saves.
    ''' </summary>
    Public Property ConsigneExp() As DTS_cmdclient_consigneexp
        Get
            Return m_consigneExp
        End Get
        Set(ByVal value As DTS_cmdclient_consigneexp)
            m_consigneExp = value
        End Set
    End Property

    ''' <summary>
    ''' Reloads this requisition, loads the quotation and copies its lines after the requisition's
    ''' highest rank. It then saves and links each quotation line to its requisition line by writing
    ''' IDLGNCMDCLIENT into LGNDEVISCLIENT.
    ''' </summary>
    Public Sub addQuotationToReq(ByVal idRequisition As Integer, ByVal idQuotation As Integer, ByVal iduser As Integer)
        Me.getGeneralInfos("REQUISITION_PN", iduser)
        Dim newRang As Integer
        Dim q As New CQuotation

        q.IDDevis = idQuotation
        ' The quotation works through this requisition's dbAccess, so both objects read and write
        ' through the same access object.
        q.setAccesBD(dbAccess)
        q.getGeneralInfos("QUOTATION_PN", iduser)
        'Récupération du rang le plus gd de la requisition
        newRang = 0
        If Not Me.Lignes Is Nothing Then
            For Each l As CLigneRequisition In Me.Lignes
                If l.Rang > newRang Then newRang = l.Rang
            Next
        End If
        q.copyLineToReq(Me, newRang)
        ' The link loop below runs after this save and reads each line's m_ID as it stands once
        ' saving is done.
        Me.SaveModified(iduser)
        If Not Lignes Is Nothing Then
            ' Covers every line in Lignes, not only the ones just copied; each UPDATE targets the
            ' quotation line whose ID is that line's IDLigneQuot.
            For i As Integer = 0 To Lignes.GetUpperBound(0)
                dbAccess.executeRequeteAction("UPDATE LGNDEVISCLIENT SET IDLGNCMDCLIENT = " & Lignes(i).m_ID & " WHERE IDLGNDEVISCLIENT = " & Lignes(i).IDLigneQuot)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Replaces m_consigneExp with a freshly loaded dataset on each call, so TBL_PARENTORDERS is
    ''' rebuilt from scratch rather than appended to.
    ''' </summary>
    Public Sub loadConsigneExp()
        Dim dtsCsgnExp As New DTS_cmdclient_consigneexp
        Dim dsa As New CDataSetAdapter(2150, dbAccess, CAllGridDescriptor.getInstance())
        ' Descriptor 2150 is also used by saveConsigneExp, so load and save go through the same
        ' adapter definition keyed on IDCmdClient.
        dsa.load(dtsCsgnExp.TBL_CMDCLIENT_CONSIGNEEXP, Me.IDCmdClient)
        Me.ConsigneExp = dtsCsgnExp

        ' Collects the numdoc of every order whose idcmdclientparent is this order and adds one
        ' TBL_PARENTORDERS row per result.
        Dim req As String = "select numdoc from vcmdclient_consigneexp where idcmdclientparent = " & Me.IDCmdClient
        Dim ds As DataSet = dbAccess.executeRequeteSelect(req)
        For Each r As DataRow In ds.Tables(0).Rows
            m_consigneExp.TBL_PARENTORDERS.AddTBL_PARENTORDERSRow(r("numdoc"))
        Next

    End Sub

    ''' <summary>
    ''' Normalizes the first consigneexp row, clearing fields that do not apply to its
    ''' IDCONSIGNEEXP, then saves through adapter 2150 and returns the dataset.
    ''' </summary>
    Public Function saveConsigneExp(ByVal idUser As Integer) As DTS_cmdclient_consigneexp
        Dim getDetailsHistoCsgnExpRowEmpty As DTS_cmdclient_consigneexp.TBL_CMDCLIENT_CONSIGNEEXPRow
        Dim nouvelleligneConsigneExp As DTS_cmdclient_consigneexp.TBL_CMDCLIENT_CONSIGNEEXPRow

        ' With nothing loaded, a default row is built only when the database holds no row for this
        ' order; otherwise the function returns m_consigneExp, which is Nothing, and saves
        ' nothing.
        If m_consigneExp Is Nothing Then
            If dbAccess.executeRequeteSelectUnique("select count(*) from cmdclient_consigneexp where idcmdclient = " & Me.IDCmdClient) = 0 Then
                m_consigneExp = New DTS_cmdclient_consigneexp
                Dim c As New CCustomer
                c.setAccesBD(dbAccess)
                Dim joursDefaut As Integer = c.getJoursDefaut(Me.IDClient)

                nouvelleligneConsigneExp = m_consigneExp.TBL_CMDCLIENT_CONSIGNEEXP.NewTBL_CMDCLIENT_CONSIGNEEXPRow

                ' A customer default of 0 or more gives IDCONSIGNEEXP 6 with IDJOURS set to it; a
                ' negative default gives IDCONSIGNEEXP 1 without IDJOURS.
                If joursDefaut >= 0 Then
                    nouvelleligneConsigneExp.IDCONSIGNEEXP = 6
                    nouvelleligneConsigneExp.IDJOURS = joursDefaut
                    nouvelleligneConsigneExp.IDCMDCLIENT = Me.IDCmdClient
                Else
                    nouvelleligneConsigneExp.IDCONSIGNEEXP = 1
                    nouvelleligneConsigneExp.IDCMDCLIENT = Me.IDCmdClient

                End If

                ' The new row is always 6 or 1 here, never 2, so DATELIVRAISON always ends up null
                ' on a default row.
                If nouvelleligneConsigneExp.IDCONSIGNEEXP <> 2 Then
                    nouvelleligneConsigneExp.SetDATELIVRAISONNull()
                End If
                m_consigneExp.TBL_CMDCLIENT_CONSIGNEEXP.AddTBL_CMDCLIENT_CONSIGNEEXPRow(nouvelleligneConsigneExp)
            Else
                Return m_consigneExp
            End If
        End If

        ' Only the first row of the table is normalized and checked below; any further rows are
        ' saved as they are.
        getDetailsHistoCsgnExpRowEmpty = (From rr As DTS_cmdclient_consigneexp.TBL_CMDCLIENT_CONSIGNEEXPRow In m_consigneExp.TBL_CMDCLIENT_CONSIGNEEXP _
                                    Select rr).First

        ' Each field is kept only for the IDCONSIGNEEXP values that use it. IDJOURS is kept for 6,
        ' IDCMDCLIENTPARENT for 4 or 5, and DATELIVRAISON for 2. For example, a row switched from
        ' 6 to 2 loses IDJOURS but keeps its date.
        If getDetailsHistoCsgnExpRowEmpty.IDCONSIGNEEXP <> 6 Then
            getDetailsHistoCsgnExpRowEmpty.SetIDJOURSNull()
        End If

        If Not (getDetailsHistoCsgnExpRowEmpty.IDCONSIGNEEXP = 5 OrElse getDetailsHistoCsgnExpRowEmpty.IDCONSIGNEEXP = 4) Then
            getDetailsHistoCsgnExpRowEmpty.SetIDCMDCLIENTPARENTNull()
        End If

        If getDetailsHistoCsgnExpRowEmpty.IDCONSIGNEEXP <> 2 Then
            getDetailsHistoCsgnExpRowEmpty.SetDATELIVRAISONNull()
        End If

        ' A row without ID is forced into the Added state. AcceptChanges comes first because
        ' DataRow.SetAdded only works on an Unchanged row and throws otherwise.
        If getDetailsHistoCsgnExpRowEmpty.IsIDNull Then
            getDetailsHistoCsgnExpRowEmpty.AcceptChanges()
            getDetailsHistoCsgnExpRowEmpty.SetAdded()
        End If

        Dim DsaConsigneHisto As New CDataSetAdapter(2150, dbAccess, CAllGridDescriptor.getInstance())
        DsaConsigneHisto.save(idUser, m_consigneExp.TBL_CMDCLIENT_CONSIGNEEXP, Me.IDCmdClient)
        Return m_consigneExp

    End Function

#End Region

    ''' <summary>
    ''' Returns every row and column of the consigneexp table.
    ''' </summary>
    Public Function getDatasetConsigne() As DataSet
        Dim req As String = "select * from consigneexp"

        Return dbAccess.executeRequeteSelect(req)
    End Function

    ''' <summary>
    ''' Descriptor 2128 receives a positional list. CStr on each enum gives its numeric value, so
    ''' site 3 with enum values 1 and 2 yields "year, 3, 1, 2".
    ''' </summary>
    Public Function getStat_SalesAnalysis(ByVal year As Integer, ByVal idSite As Integer, ByVal decoupage As eDecoupage, ByVal content As eContent) As dts_stat_SalesAnalysis
        Dim ds As New CDataSetAdapter(2128, dbAccess, CAllGridDescriptor.getInstance())
        Dim rs As New dts_stat_SalesAnalysis
        Dim filtre As String
        filtre = CStr(year) & ", " & CStr(idSite) & ", " & CStr(decoupage) & ", " & CStr(content)
        ds.load(rs.TBL_STAT_SALES_ANALYSIS, "", filtre)
        Return rs
    End Function
    ''' <summary>
    ''' The per-customer methods pass a positional list of two quoted dates from
    ''' Module1.toDatePlus1, then site, then idcriticite before typeorigine. That argument order
    ''' differs from the parameter order.
    ''' </summary>
    Public Function getStat_sales_synoptic_stat(ByVal dateDebut As Date, ByVal dateFin As Date, ByVal idsite As Integer, ByVal typeorigine As Integer, ByVal idcriticite As Integer) As dts_stat_sales_synoptic_stat
        Dim DataSetAdapter As New CDataSetAdapter(2132, dbAccess, CAllGridDescriptor.getInstance())
        Dim rs As New dts_stat_sales_synoptic_stat
        Dim filter As String

        filter = "'" & Module1.toDatePlus1(dateDebut) & "', '" & Module1.toDatePlus1(dateFin) & "', " & CStr(idsite) & ", " & CStr(idcriticite) & ", " & CStr(typeorigine)

        DataSetAdapter.load(rs.TBL_STAT_DELAY_SYNOPTIC_PER_CUSTOMER, "", filter)
        Return rs
    End Function

    Public Function getStat_req_evaluation_perCustomer(ByVal dateDebut As Date, ByVal dateFin As Date, ByVal idsite As Integer, ByVal typeorigine As Integer, ByVal idcriticite As Integer) As dts_stat_req_evaluation_perCustomer
        Dim DataSetAdapter As New CDataSetAdapter(2129, dbAccess, CAllGridDescriptor.getInstance())
        Dim rs As New dts_stat_req_evaluation_perCustomer
        Dim filter As String

        filter = "'" & Module1.toDatePlus1(dateDebut) & "', '" & Module1.toDatePlus1(dateFin) & "', " & CStr(idsite) & ", " & CStr(idcriticite) & ", " & CStr(typeorigine)

        DataSetAdapter.load(rs.TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMER, "", filter)
        Return rs
    End Function

    ''' <summary>
    ''' The same positional layout as the other per-customer methods, but idcustomer occupies the
    ''' slot the others fill with a site.
    ''' </summary>
    Public Function getStat_total_delay_perCustomer(ByVal dateDebut As Date, ByVal dateFin As Date, ByVal idcustomer As Integer, ByVal typeorigine As Integer, ByVal idcriticite As Integer) As dts_stat_total_delay_perCustomer
        Dim DataSetAdapter As New CDataSetAdapter(2126, dbAccess, CAllGridDescriptor.getInstance())
        Dim rs As New dts_stat_total_delay_perCustomer
        Dim filter As String

        filter = "'" & Module1.toDatePlus1(dateDebut) & "', '" & Module1.toDatePlus1(dateFin) & "', " & CStr(idcustomer) & ", " & CStr(idcriticite) & ", " & CStr(typeorigine)

        DataSetAdapter.load(rs.TBL_STAT_TOTAL_DELAY_PER_CUSTOMER, "", filter)
        Return rs
    End Function

    Public Function getStat_dispatching_delay_perCustomer(ByVal dateDebut As Date, ByVal dateFin As Date, ByVal idSite As Integer, ByVal typeorigine As Integer, ByVal idcriticite As Integer) As dts_stat_dispatching_delay_perCustomer
        Dim DataSetAdapter As New CDataSetAdapter(2124, dbAccess, CAllGridDescriptor.getInstance())
        Dim rs As New dts_stat_dispatching_delay_perCustomer
        Dim filter As String

        filter = "'" & Module1.toDatePlus1(dateDebut) & "', '" & Module1.toDatePlus1(dateFin) & "', " & CStr(idSite) & ", " & CStr(idcriticite) & ", " & CStr(typeorigine)

        DataSetAdapter.load(rs.TBL_STAT_DISPATCHING_DELAY_PER_CUSTOMER, "", filter)
        Return rs
    End Function

    ''' <summary>
    ''' Only four positional arguments: the two dates, site and idcriticite, with no typeorigine.
    ''' </summary>
    Public Function getStat_purchases_delay_perCustomer(ByVal dateDebut As Date, ByVal dateFin As Date, ByVal idSite As Integer, _
                                                        ByVal idcriticite As Integer) As dts_stat_purchases_delay_perCustomer
        Dim DataSetAdapter As New CDataSetAdapter(2122, dbAccess, CAllGridDescriptor.getInstance())
        Dim rs As New dts_stat_purchases_delay_perCustomer
        Dim filter As String

        filter = "'" & Module1.toDatePlus1(dateDebut) & "', '" & Module1.toDatePlus1(dateFin) & "', " & CStr(idSite) & ", " & CStr(idcriticite)

        DataSetAdapter.load(rs.TBL_STAT_PURCHASE_DELAY_PER_CUSTOMER, "", filter)
        Return rs
    End Function

    ''' <summary>
    ''' Same four-argument layout as getStat_purchases_delay_perCustomer, sent to descriptor 2120.
    ''' </summary>
    Public Function getStat_sales_delay_perCustomer(ByVal dateDebut As Date, ByVal dateFin As Date, ByVal idsite As Integer, ByVal idcriticite As Integer) As dts_stat_sales_delay_per_customer
        Dim DataSetAdapter As New CDataSetAdapter(2120, dbAccess, CAllGridDescriptor.getInstance())
        Dim rs As New dts_stat_sales_delay_per_customer
        Dim filter As String

        filter = "'" & Module1.toDatePlus1(dateDebut) & "', '" & Module1.toDatePlus1(dateFin) & "', " & CStr(idsite) & ", " & CStr(idcriticite)

        DataSetAdapter.load(rs.TBL_STAT_SALES_DELAY_PER_CUSTOMER, "", filter)
        Return rs
    End Function

    ''' <summary>
    ''' The detail methods build a filter clause. Both date bounds are strict, so rows dated exactly
    ''' on either bound are excluded. A customer, typeorigine or idcriticite of 0 or less adds no
    ''' condition for it. For example, site 2, customer 0, typeorigine 1 and criticite 0 filter on
    ''' site, dates and typeorigine only.
    ''' </summary>
    Public Function getStat_sales_synoptic_detail(ByVal dateDebut As Date, ByVal dateFin As Date, ByVal idsite As Integer, ByVal idCustomer As Integer, ByVal typeorigine As Integer, ByVal idcriticite As Integer) As dts_stat_sales_synoptic_detail
        Dim DataSetAdapter As New CDataSetAdapter(2131, dbAccess, CAllGridDescriptor.getInstance())
        Dim rs As New dts_stat_sales_synoptic_detail
        Dim filter As String

        filter = "idsite = " & CStr(idsite) & " and (date_req > '" & Module1.toDatePlus1(dateDebut) & "' and date_req <'" & Module1.toDatePlus1(dateFin) & "') "
        If idCustomer > 0 Then
            filter = filter & " and idclient = " & CStr(idCustomer)
        End If
        If typeorigine > 0 Then
            filter = filter & " and typeorigine = " & CStr(typeorigine) & " "
        End If
        If idcriticite > 0 Then
            filter = filter & " and idcriticite = " & CStr(idcriticite) & " "
        End If
        ' The order by clause is appended to the filter string itself, so it must stay last after
        ' every optional condition.
        filter = filter & " order by date_req asc, idcmdclient asc, rang asc "

        DataSetAdapter.load(rs.TBL_STAT_DELAY_SYNOPTIC, "", filter)
        Return rs
    End Function

    ''' <summary>
    ''' Same filter construction as getStat_sales_synoptic_detail, loaded through descriptor 2130.
    ''' </summary>
    Public Function getStat_req_evaluation(ByVal dateDebut As Date, ByVal dateFin As Date, ByVal idsite As Integer, ByVal idCustomer As Integer, ByVal typeorigine As Integer, ByVal idcriticite As Integer) As dts_stat_req_evaluation
        Dim DataSetAdapter As New CDataSetAdapter(2130, dbAccess, CAllGridDescriptor.getInstance())
        Dim rs As New dts_stat_req_evaluation
        Dim filter As String

        filter = "idsite = " & CStr(idsite) & " and (date_req > '" & Module1.toDatePlus1(dateDebut) & "' and date_req <'" & Module1.toDatePlus1(dateFin) & "') "
        If idCustomer > 0 Then
            filter = filter & " and idclient = " & CStr(idCustomer)
        End If
        If typeorigine > 0 Then
            filter = filter & " and typeorigine = " & CStr(typeorigine) & " "
        End If
        If idcriticite > 0 Then
            filter = filter & " and idcriticite = " & CStr(idcriticite) & " "
        End If
        filter = filter & " order by date_req asc, idcmdclient asc, rang asc "

        DataSetAdapter.load(rs.TBL_STAT_REQ_LEADTIME_EVALUATION, "", filter)
        Return rs
    End Function

    ''' <summary>
    ''' Same filter construction again, loaded through descriptor 2125 into TBL_STAT_TOTAL_DELAY.
    ''' </summary>
    Public Function getStat_total_delay(ByVal dateDebut As Date, ByVal dateFin As Date, ByVal idsite As Integer, ByVal idCustomer As Integer, ByVal typeorigine As Integer, ByVal idcriticite As Integer) As dts_stat_total_delay
        Dim DataSetAdapter As New CDataSetAdapter(2125, dbAccess, CAllGridDescriptor.getInstance())
        Dim rs As New dts_stat_total_delay
        Dim filter As String

        filter = "idsite = " & CStr(idsite) & " and (date_req > '" & Module1.toDatePlus1(dateDebut) & "' and date_req <'" & Module1.toDatePlus1(dateFin) & "') "
        If idCustomer > 0 Then
            filter = filter & " and idclient = " & CStr(idCustomer)
        End If
        If typeorigine > 0 Then
            filter = filter & " and typeorigine = " & CStr(typeorigine) & " "
        End If
        If idcriticite > 0 Then
            filter = filter & " and idcriticite = " & CStr(idcriticite) & " "
        End If
        filter = filter & " order by date_req asc, idcmdclient asc, rang asc "

        DataSetAdapter.load(rs.TBL_STAT_TOTAL_DELAY, "", filter)
        Return rs
    End Function

    ''' <summary>
    ''' Builds the same conditions with idcriticite appended before typeorigine, which does not
    ''' change the result since all conditions are joined by and.
    ''' </summary>
    Public Function getStat_dispatching_delay(ByVal dateDebut As Date, ByVal dateFin As Date, ByVal idsite As Integer, ByVal idCustomer As Integer, _
                                               ByVal typeorigine As Integer, ByVal idcriticite As Integer) As dts_stat_dispatching_delay

        Dim DataSetAdapter As New CDataSetAdapter(2123, dbAccess, CAllGridDescriptor.getInstance())
        Dim rs As New dts_stat_dispatching_delay
        Dim filter As String

        filter = "idsite = " & CStr(idsite) & " and (date_req > '" & Module1.toDatePlus1(dateDebut) & "' and date_req <'" & Module1.toDatePlus1(dateFin) & "') "
        If idCustomer > 0 Then
            filter = filter & " and idclient = " & CStr(idCustomer)
        End If
        If idcriticite > 0 Then
            filter = filter & " and idcriticite = " & CStr(idcriticite) & " "
        End If
        If typeorigine > 0 Then
            filter = filter & " and typeorigine = " & CStr(typeorigine) & " "
        End If
        filter = filter & " order by date_req asc, idcmdclient asc, rang asc "

        DataSetAdapter.load(rs.TBL_STAT_DISPATCHING_DELAY, "", filter)
        Return rs

    End Function


    ''' <summary>
    ''' The date range comes first and there is no typeorigine condition; idcricitic at 0 or less
    ''' adds no criticite condition.
    ''' </summary>
    Public Function getStat_purchases_delay(ByVal dateDebut As Date, ByVal dateFin As Date, ByVal idsite As Integer, _
                                            ByVal idCustomer As Integer, ByVal idcricitic As Integer) As dts_stat_purchases_delay
        Dim DataSetAdapter As New CDataSetAdapter(2121, dbAccess, CAllGridDescriptor.getInstance())
        Dim rs As New dts_stat_purchases_delay
        Dim filter As String

        filter = "(date_req > '" & Module1.toDatePlus1(dateDebut) & "' and date_req <'" & Module1.toDatePlus1(dateFin) & "') " & _
                  "and idsite = " & CStr(idsite) & " "
        If idCustomer > 0 Then
            filter = filter & "and idclient = " & CStr(idCustomer)
        End If
        If idcricitic > 0 Then
            filter = filter & " and idcriticite = " & CStr(idcricitic) & " "
        End If
        filter = filter & " order by date_req asc, idcmdclient asc, rang asc "
        DataSetAdapter.load(rs.TBL_STAT_PURCHASE_DELAY, "", filter)
        Return rs

    End Function

    ''' <summary>
    ''' No typeorigine condition, and rows are ordered by date_req and idcmdclient only, without
    ''' rang.
    ''' </summary>
    Public Function getStat_sales_delay(ByVal dateDebut As Date, ByVal dateFin As Date, ByVal idsite As Integer, _
                                        ByVal idCustomer As Integer, ByVal idcriticite As Integer) As dts_stat_sales_delay
        Dim DataSetAdapter As New CDataSetAdapter(2119, dbAccess, CAllGridDescriptor.getInstance())
        Dim rs As New dts_stat_sales_delay
        Dim filter As String

        filter = "idsite = " & CStr(idsite) & " and (date_req > '" & Module1.toDatePlus1(dateDebut) & "' and date_req <'" & Module1.toDatePlus1(dateFin) & "') "
        If idCustomer > 0 Then
            filter = filter & "and idclient = " & CStr(idCustomer)
        End If
        If idcriticite > 0 Then
            filter = filter & " and idcriticite = " & CStr(idcriticite) & " "
        End If
        filter = filter & " order by date_req asc, idcmdclient asc "
        DataSetAdapter.load(rs.TBL_STAT_SALES_DELAY, "", filter)
        Return rs

    End Function

    ''' <summary>
    ''' Loads the order list through descriptor 2108 in custom-filter mode, filtered by ligneFiltre
    ''' and filtreManuel. Loading follows the blocking mode set from modeloading. The adapter and
    ''' dataset are wrapped together by CListResult.GetListResult.
    ''' </summary>
    Friend Function getListe(ByVal modeloading As eModeLoading, Optional ByVal ligneFiltre As IList(Of DataRow) = Nothing, Optional ByVal filtreManuel As String = "") As CListResult
        Dim ds As CDataSetAdapter
        ds = New CDataSetAdapter(2108, Me.dbAccess, CAllGridDescriptor.getInstance(), CDataSetAdapter.eTypeFiltrage.CUSTOM_FILTERS)
        ds.setBlockingMode(modeloading)
        Dim rs As New dts_listeCmdClient
        ds.load(rs.TBL_VLIST_CMDCLIENT, ligneFiltre, filtreManuel)
        Return CListResult.GetListResult(ds, rs)
    End Function
    ''' <summary>
    ''' Finds orders whose refclient equals the numdoc of an intersite supplier order whose lines
    ''' point to lines of order idReq.
    ''' </summary>
    Public Shared Function getInterStockReqId(ByVal idReq As Object) As DataSet
        Dim req As String = "select cmdclient.idcmdclient " & _
                            "from cmdclient " & _
                            "left join vcmdfour on vcmdfour.numdoc = cmdclient.refclient " & _
                            "left join lgncmdfour on lgncmdfour.idcmdfour = vcmdfour.idcmdfour " & _
                            "left join lgncmdclient on lgncmdclient.idlgncmdclient = lgncmdfour.idlgncmdclient " & _
                            "left join cmdclient as cmdclientbase on cmdclientbase.idcmdclient = lgncmdclient.idcmdclient " & _
                            "where cmdclientbase.idcmdclient = " & Val(idReq & "") & " and vcmdfour.intersite = 1"
        ' Being Shared, the method has no instance dbAccess and opens its own connection; the
        ' Finally closes it even when the query throws.
        Dim db As New AMS_DBTools.CDBAccess
        Dim ds As DataSet
        db.openBase()
        Try
            ds = db.executeRequeteSelect(req)
        Finally
            db.closeBase()
        End Try
        Return ds
    End Function
End Class
