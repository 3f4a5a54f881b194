' Backs the repair work order document on top of the generic document server. It assigns document
' numbers and exposes read queries, most of them through numbered grid adapters keyed on
' IDDocument. Its main job is kit making: getKitMaking reads the kit bill of materials and the
' work order's shipped lines, then hands out the lines' remaining quantities kit after kit.
' saveMaking writes the chosen kit serial and batch numbers back per line. Most methods read
' IDDocument or CMD, so the document must be identified first; getKitMaking calls load() itself.
Imports System.Data.SqlClient
Imports TalvoVia.SpiderProvider
Imports PeldeRex
Imports TalvoVia.SpiderProvider.Common


Namespace KIT
    ''' <summary>
    ''' Work order document whose header row type is TBL_KIT_WORKORDERRow, exposed as CMD.
    ''' </summary>
    <Serializable()> _
    Public Class CWorkOrder
        Inherits CDocServer(Of DTS_WO, DTS_WO.TBL_KIT_WORKORDERRow, DTS_KIT_LISTEWORKORDER)

        ''' <summary>
        ''' Default document type is WorkOrder, with grid ids 2075 and 2074 and default status 160;
        ''' the overload below also passes the id of an existing document.
        ''' </summary>
        Public Sub New()
            MyBase.New(ETypeDocument.WorkOrder, New CSpiderGridIDs(2075, 2074, -1, -1, -1, -1, -1, -1, -1, -1, -1), 160)

        End Sub

        Public Sub New(ByVal idDocument As Integer)
            MyBase.New(ETypeDocument.WorkOrder, New CSpiderGridIDs(2075, 2074, -1, -1, -1, -1, -1, -1, -1, -1, -1), 160, idDocument)
        End Sub

        ''' <summary>
        ''' These overloads let a derived document reuse this logic with its own type, grid ids and
        ''' default status.
        ''' </summary>
        Sub New(ByVal typeDocumentRepair As ETypeDocument, ByVal spiderIds As CSpiderGridIDs, ByVal idStatutDefault As Integer)
            MyBase.New(typeDocumentRepair, spiderIds, idStatutDefault)
        End Sub
        Sub New(ByVal typeDocumentRepair As ETypeDocument, ByVal spiderids As CSpiderGridIDs, ByVal idStatutDefault As Integer, ByVal idDocument As Integer)
            MyBase.New(typeDocumentRepair, spiderids, idStatutDefault, idDocument)
        End Sub


        ''' <summary>
        ''' A null IDFORMAT is reported as -1 so callers always get an integer.
        ''' </summary>
        Protected Overrides Function getNumdocInfos() As CNumdocInfos
            Dim _formatId As Integer = -1
            If Not CMD.IsIDFORMATNull Then _formatId = CMD.IDFORMAT
            Return New CNumdocInfos With {.idFormat = _formatId, .numdoc = CMD.NUMDOC}
        End Function

        ''' <summary>
        ''' Picks the numbering format for subtype "ORD"/"BD_RepairWO" at the given site, then draws
        ''' the next number from it.
        ''' </summary>
        Protected Overloads Overrides Sub getNewNumdoc(ByVal idUser As Integer, ByVal idsite As Integer)
            Dim _ds As DataSet
            Dim _doctype As New CDocType
            ' The connection is opened before Try, so the Finally only closes a connection that
            ' actually opened.
            m_dbAccess.openBase()
            Try
            _doctype.setDBAccess(m_dbAccess)
            _ds = _doctype.getFormatSubTypeDoc("ORD", "BD_RepairWO", idsite)
            ' Takes the first format row; if the site has no format, this line throws and the
            ' connection is still closed.
            CMD.IDFORMAT = _ds.Tables(0).Rows(0).Item("IDFORMAT")
            CMD.NUMDOC = _doctype.getNextDocNumber(CMD.IDFORMAT, False)
            Finally
                m_dbAccess.closeBase()
            End Try
        End Sub

        Protected Overrides Property IDCMD() As Integer
            Get
                Return CMD.ID
            End Get
            Set(ByVal value As Integer)
                CMD.ID = value
            End Set
        End Property

        Protected Overrides Function isIDCmdNull() As Boolean
            Return CMD.IsIDNull
        End Function

        ''' <summary>
        ''' Work orders cannot be closed through this path; any call throws.
        ''' </summary>
        Friend Overrides Function closeDocument() As String
            Throw New NotSupportedException
        End Function

        ''' <summary>
        ''' Kit composition for this work order via adapter 2076, ordered by rang; getKitMaking
        ''' follows this order when it fills each kit.
        ''' </summary>
        Friend Function getKitDetailsByWorkOrder() As DTS_KIT_DETAILS
            Dim _ds As New DTS_KIT_DETAILS
            Dim _dsAdapter As New CDataSetAdapter(2076, m_dbAccess, CAllGridDescriptor.getInstance)
            _dsAdapter.load(_ds.TBL_VKIT_DETAIL, IDDocument, " order by rang asc")
            Return _ds
        End Function

        ''' <summary>
        ''' Same composition shape, but keyed by a reference id through adapter 2077.
        ''' </summary>
        Friend Function getKitDetailsByIDRef(ByVal idRef As Integer) As DTS_KIT_DETAILS
            Dim _ds As New DTS_KIT_DETAILS
            Dim _dsAdapter As New CDataSetAdapter(2077, m_dbAccess, CAllGridDescriptor.getInstance)
            _dsAdapter.load(_ds.TBL_VKIT_DETAIL, idRef, " order by rang asc")
            Return _ds
        End Function

        ''' <summary>
        ''' getKitMaking reads only the first row of this result, so it expects at least one row for
        ''' the document.
        ''' </summary>
        Friend Function getSynthese() As DTS_KIT_Synthese
            Dim _ds As New DTS_KIT_Synthese
            Dim _dsAdapter As New CDataSetAdapter(2079, m_dbAccess, CAllGridDescriptor.getInstance)
            _dsAdapter.load(_ds.TBL_VKIT_SYNTHESE, IDDocument)
            Return _ds
        End Function

        Friend Function getinfosDivers() As DataSet
            Dim _ds As DataSet
            ' The left join keeps the work order row even with no linked client order, in which
            ' case idcriticite is null. Several linked client orders give several rows.
            Dim _sql As String = "select kit_workorder.idtiers_outlet as idsite, cmdclient.idcriticite, null as TIERS, 0 as idtransitaire from kit_workorder left join cmdclient on cmdclient.idkit_workorder = kit_workorder.id where id = " & IDDocument
            _ds = m_dbAccess.executeRequeteSelect(_sql)
            Return _ds
        End Function

        ''' <summary>
        ''' Variant that skips the client order: criticality is fixed to 0, so exactly one row per
        ''' existing work order.
        ''' </summary>
        Friend Function getinfosDiversForRF() As DataSet
            Dim _ds As DataSet
            Dim _sql As String = "select kit_workorder.idtiers_outlet as idsite, 0 as idcriticite, null as tiers, 0 as idtransitaire from kit_workorder where id = " & IDDocument
            _ds = m_dbAccess.executeRequeteSelect(_sql)
            Return _ds
        End Function

        Friend Function getPartsInWorkshop() As DTS_KIT_DN
            Dim _dsAdapter As New CDataSetAdapter(2080, m_dbAccess, CAllGridDescriptor.getInstance)
            Dim _ds As New DTS_KIT_DN
            _dsAdapter.load(_ds.TBL_VKIT_PARTSINWORKSHOP, IDDocument)
            Return _ds
        End Function

        Friend Function getPartsReceivedFromWorkShop() As DTS_KIT_RF
            Dim _dsAdapter As New CDataSetAdapter(2081, m_dbAccess, CAllGridDescriptor.getInstance)
            Dim _ds As New DTS_KIT_RF
            _dsAdapter.load(_ds.TBL_VKIT_RECEIVEDFROMWORKSHOP, IDDocument)
            Return _ds
        End Function

        Friend Function getPNInfosReq(ByVal idRef As Integer) As DTS_KIT_PNINFOSREQ
            Dim _dsAdapter As New CDataSetAdapter(2082, m_dbAccess, CAllGridDescriptor.getInstance)
            Dim _ds As New DTS_KIT_PNINFOSREQ
            _dsAdapter.load(_ds.TBL_VKIT_PNINFOSREQ, idRef)
            Return _ds
        End Function

        ''' <summary>
        ''' Writes the kit SN/BN onto every component line of every kit. The kit values are copied
        ''' to each of its SE lines.
        ''' </summary>
        Friend Sub saveMaking(ByVal kits As CKITMaking_KITList)
            Dim _sql As String

            For Each _kit As CKITMaking_KIT In kits
                For Each _se As CKITMaking_SE In _kit.SE
                    Dim _SNKit As String = "null"
                    Dim _BNKit As String = "null"

                    ' In VB a Nothing string equals "", so both empty and missing values stay SQL
                    ' null; embedded quotes are doubled for the literal.
                    If _kit.SN <> "" Then _SNKit = "'" & _kit.SN.Replace("'", "''") & "'"
                    If _kit.BN <> "" Then _BNKit = "'" & _kit.BN.Replace("'", "''") & "'"

                    ' The delete before the insert keeps a single SN/BN row per idlgns, even when
                    ' the same kits are saved again.
                    _sql = "delete from kit_lgns_snbn where idlgns = " & _se.IDLGNS
                    m_dbAccess.executeRequeteAction(_sql, -1)

                    ' Values are positional: idlgns, then SN, then BN.
                    _sql = "insert into kit_lgns_snbn values (" & _se.IDLGNS & ", " & _SNKit & ", " & _BNKit & _
                           ")"
                    m_dbAccess.executeRequeteAction(_sql, -1)
                Next
            Next

        End Sub

        ''' <summary>
        ''' Mutable snapshot of one shipped line. During kit making, qte is the quantity still free
        ''' and is reduced as kits take from it.
        ''' </summary>
        Private Class LgnsQte
            Public idlgns As Integer
            Public qte As Decimal
            Public sn As String
            Public bn As String
            Public dn As String
            Public idexp As Integer
            Public idrece As Integer
            Public snkit As String
            Public bnkit As String
            Public pnparent As String
            Public idrefparent As Integer
            Public idref As Integer
            Public pn As String

            ''' <summary>
            ''' getKitMaking passes the receipt id for both idexp and idRece.
            ''' </summary>
            Public Sub New(ByVal idlgns As Integer, ByVal qte As Decimal, ByVal sn As String, ByVal bn As String, ByVal dn As String, ByVal idexp As Integer, ByVal idRece As Integer, ByVal snkit As String, ByVal bnkit As String, ByVal pnparent As String, ByVal idrefparent As Integer, ByVal idref As Integer, ByVal pn As String)
                Me.qte = qte
                Me.idlgns = idlgns
                Me.sn = sn
                Me.bn = bn
                Me.dn = dn
                Me.idexp = idexp
                Me.idrece = idRece
                Me.snkit = snkit
                Me.bnkit = bnkit
                Me.pnparent = pnparent
                Me.idrefparent = idrefparent
                Me.idref = idref
                Me.pn = pn
            End Sub
        End Class

        ''' <summary>
        ''' Rebuilds the list of kits from what has been shipped against the work order.
        ''' idCurrentRece adds the kit count of a receipt being entered to the kits already in
        ''' progress.
        ''' </summary>
        Friend Function getKitMaking(Optional ByVal idCurrentRece As Integer = 0) As CKITMaking_KITList

            Dim _dtkits As DTS_KIT_DETAILS = getKitDetailsByWorkOrder()

            Dim _lstKits As New CKITMaking_KITList
            Dim _ds As DataSet, _synthese As DTS_KIT_Synthese
            Dim _drSynthese As DTS_KIT_Synthese.TBL_VKIT_SYNTHESERow
            Dim _serialized As Boolean

            ' Reloads the document so CMD.IDREF and CMD.PN are current for the kit headers.
            load()

            ' Free quantity per line is the shipped quantity minus, for each receipt line tied to
            ' it through se, kit.qte times the received quantity. Example: 10 shipped, one receipt
            ' of 2 kits using 3 each gives 10 - 6 = 4. The ordering makes earlier shipments be
            ' consumed first.
            _ds = m_dbAccess.executeRequeteSelect("select isnull(kit_lgns_snbn.SN, '') as snkit, isnull(kit_lgns_snbn.BN, '') as bnkit, lgns.idref, lgne.idrece, rece.numdoc, lgne.SN, lgne.BN, lgns.idlgns, lgns.qte - isnull((select sum(isnull(kit.qte,0)*lgne.qte) from lgne left join kit on kit.idkit = lgne.idref and kit.idref = lgns.idref where idlgne in (select idlgne from se where idlgns = lgns.idlgns)),0) as qte, lgns.idref, isnull(vlgncmdclient.altpn, '') as altpn, isnull(ref.idref, 0) as idrefParent, vlgncmdclient.pn from exp " & _
                    " left join lgnexpclient on lgnexpclient.idexp = exp.idexp " & _
                    " left join lgns on lgns.idlgns = lgnexpclient.idlgns " & _
                    " left join vlgncmdclient on vlgncmdclient.idlgncmdclient = lgnexpclient.idlgncmdclient " & _
                    " left join ref on ref.pn = vlgncmdclient.altpn " & _
                    " left join kit_lgns_snbn on kit_lgns_snbn.idlgns = lgns.idlgns " & _
                    " left join es on es.idlgns = lgns.idlgns " & _
                    " left join lgne on lgne.idlgne = es.idlgne left join rece on rece.idrece = lgne.idrece" & _
                    " where exp.idkit_workorder = " & IDDocument & _
                    " order by exp.dateexp asc, lgns.rang asc")

            ' Groups the lines by reference id, in query order; a reference may have several
            ' lines.
            Dim _listLgnsQte As New Dictionary(Of Integer, List(Of LgnsQte))

            For Each _drLgnCmd As DataRow In _ds.Tables(0).Rows
                If Not _listLgnsQte.ContainsKey(_drLgnCmd.Item("idref")) Then _listLgnsQte.Add(_drLgnCmd.Item("idref"), New List(Of LgnsQte))
                ' A reference with altpn gets idrefParent set to the ref whose pn matches that
                ' altpn; otherwise 0.
                _listLgnsQte.Item(_drLgnCmd.Item("idref")).Add(New LgnsQte(_drLgnCmd.Item("idlgns"), _drLgnCmd.Item("qte"), _drLgnCmd.Item("SN"), _drLgnCmd.Item("BN"), _drLgnCmd.Item("numdoc"), _drLgnCmd.Item("idrece"), _drLgnCmd.Item("idrece"), _drLgnCmd.Item("SNKit"), _drLgnCmd.Item("BNKit"), _drLgnCmd.Item("altpn"), _drLgnCmd.Item("idrefparent"), _drLgnCmd.Item("idref"), _drLgnCmd.Item("pn")))
            Next
            _synthese = getSynthese()
            _drSynthese = CType(_synthese.TBL_VKIT_SYNTHESE.Rows(0), DTS_KIT_Synthese.TBL_VKIT_SYNTHESERow)


            Dim _LgnsKitsMade As Integer = 0

            ' Quantity of the current receipt, counted on top of the kits already in progress.
            If idCurrentRece > 0 Then
                _LgnsKitsMade = m_dbAccess.executeRequeteSelectUnique("select sum(lgne.qte) from lgne where idrece = " & idCurrentRece)
            End If


            ' A missing or null serialise flag reads as 0, that is not serialized.
            _serialized = m_dbAccess.executeRequeteSelectUnique("select isnull(serialise,0) from ref where idref = " & CMD.IDREF)

            Dim _i As Integer = 0
            ' The loop below runs from 0 to this value inclusive, so it builds NBKITINPROGRESS +
            ' _LgnsKitsMade kits. For example, 3 + 2 gives a bound of 4 and kit indexes 1 to 5; 0
            ' + 0 gives -1 and no kits.
            Dim _nbKitsToMake As Integer = Convert.ToInt32((_drSynthese.NBKITINPROGRESS - 1) + _LgnsKitsMade)

            For _i = 0 To _nbKitsToMake
                Dim _kit As New CKITMaking_KIT
                _kit.IDREF = CMD.IDREF
                _kit.PN = CMD.PN
                _kit.Index = _i + 1
                _kit.Qte = 1
                _kit.Serialized = _serialized


                'Loop on kits constitution
                For Each _kitdetail As DTS_KIT_DETAILS.TBL_VKIT_DETAILRow In _dtkits.TBL_VKIT_DETAIL
                    Dim _qtePerKit As Decimal
                    ' Quantity still needed for this component in this kit; it counts down as
                    ' lines are taken.
                    _qtePerKit = _kitdetail.QTYPERKIT

                    Dim _idrefIntendency As Integer = _kitdetail.IDREF

                    ' With no line under the component's own ref, looks for a line whose
                    ' idrefparent equals it (a line shipped under an alternate part number) and
                    ' uses that line's ref instead. The first match in dictionary order wins.
                    If Not _listLgnsQte.ContainsKey(_idrefIntendency) Then
                        For Each _lgns As List(Of LgnsQte) In _listLgnsQte.Values
                            For Each _lgn As LgnsQte In _lgns
                                If _lgn.idrefparent = _idrefIntendency Then
                                    _idrefIntendency = _lgn.idref
                                    Exit For
                                ElseIf _idrefIntendency <> _kitdetail.IDREF Then
                                    Exit For
                                End If
                            Next
                            If Not _idrefIntendency = _kitdetail.IDREF Then Exit For
                        Next
                    End If

                    ' Components with no matching line at all are left out of the kit.
                    If Not _listLgnsQte.ContainsKey(_idrefIntendency) Then Continue For

                    'Loop on lgnns to retreive material
                    For Each _lgns As LgnsQte In _listLgnsQte.Item(_idrefIntendency)

                        ' Lines already used up by earlier kits are skipped. The LgnsQte objects
                        ' are shared across every kit in this loop.
                        If _lgns.qte <= 0 Then
                            Continue For
                        End If

                        Dim _groupQtePerKit As Decimal


                        ' Takes the smaller of free and needed. Example: need 3 from lines with 2
                        ' and 5 free; the first gives 2 (leaving 0), the second gives 1 (leaving
                        ' 4). A shortfall yields a partial kit without error.
                        If _lgns.qte >= _qtePerKit Then
                            _lgns.qte -= _qtePerKit
                            _groupQtePerKit = _qtePerKit
                            _qtePerKit = 0
                        Else
                            _qtePerKit -= _lgns.qte
                            _groupQtePerKit = _lgns.qte
                            _lgns.qte = 0
                        End If

                        Dim _se As New CKITMaking_SE
                        _se.IDLGNS = _lgns.idlgns
                        _se.QtePerKit = _groupQtePerKit
                        _se.Qte = _groupQtePerKit
                        _se.IDREF = _kitdetail.IDREF
                        If _lgns.idrefparent > 0 Then _se.IDREF = _lgns.idref

                        _se.PN = _kitdetail.PN
                        If _lgns.pnparent <> "" Then _se.PN = _lgns.pn

                        _se.RECE = _lgns.dn
                        _se.SN = _lgns.sn
                        _se.BN = _lgns.bn
                        _se.IDRece = _lgns.idrece
                        _kit.SE.Add(_se)
                        ' Each allocated line overwrites the kit SN/BN, so the last line taken
                        ' sets them.
                        _kit.BN = _lgns.bnkit
                        _kit.SN = _lgns.snkit
                        ' Stops once the component is fully covered; otherwise it moves on to the
                        ' next line for the same ref.
                        If _qtePerKit <= 0 Then Exit For
                    Next

                Next

                _lstKits.Add(_kit)
            Next

            ' Kits the list judges equal through Contains/IndexOf, which use the kit type's
            ' equality, are merged into the first occurrence with AddQte.
            Dim _lstKitsFinal As New CKITMaking_KITList

            For Each _kit As CKITMaking_KIT In _lstKits
                If Not _lstKitsFinal.Contains(_kit) Then
                    _lstKitsFinal.Add(_kit)
                Else
                    _lstKitsFinal.Item(_lstKitsFinal.IndexOf(_kit)).AddQte(_kit)
                End If
            Next

            Return _lstKitsFinal

        End Function


    End Class
End Namespace
