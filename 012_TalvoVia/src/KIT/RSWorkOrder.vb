' Serves work orders: each method opens its own CDBAccess, gives it to a CWorkOrder through
' setDBAccess, runs one query or save on that object, closes the connection and returns the
' result, often wrapped in a CDatasetBinarySerializer. Two methods skip CWorkOrder and send SQL
' straight through CDBAccess. Because every call opens and closes its own connection, no state is
' shared between calls. Loading, saving, listing and deleting documents come from the RSDocServer
' base, typed to CWorkOrder and CDeleteDoc_WO.
Imports DRADEREX_DBTools
Imports PeldeRex
Namespace KIT

    Public Class RSWorkOrder
        Inherits TalvoVia.RSDocServer(Of CWorkOrder, CDeleteDoc_WO)

        Public Function getNumdocOriginalReq(ByVal idWorkOrder As Integer) As String

            Dim db As New CDBAccess
            Dim numdoc As String
            Dim req As String
            ' The id is an Integer, so only its digits end up in the SQL text; the left join reads
            ' numdoc from the client order owning any order line tied to this work order.
            req = "select numdoc from lgncmdclient left join cmdclient on cmdclient.idcmdclient = lgncmdclient.idcmdclient where lgncmdclient.idkit_workorder = " & idWorkOrder
            db.openBase()
            numdoc = db.executeRequeteSelectUnique(req, -1)
            db.closeBase()
            ' An empty result is returned as Nothing, so callers check for Nothing rather than an
            ' empty string.
            If numdoc = "" Then
                Return Nothing
            Else
                Return numdoc
            End If
        End Function

        Public Function getKitDetailsByWorkOrder(ByVal idWo As Integer) As CDatasetBinarySerializer

            Dim db As New CDBAccess
            db.openBase()
            Dim dts As DTS_KIT_DETAILS
            ' The work-order id goes into the constructor here, whereas getKitDetailsByIDRef
            ' builds an empty CWorkOrder and passes its id to the query method instead.
            Dim WorkOrder As New CWorkOrder(idWo)

            WorkOrder.setDBAccess(db)
            dts = WorkOrder.getKitDetailsByWorkOrder
            db.closeBase()

            Return New CDatasetBinarySerializer(dts)
        End Function
        Public Function getKitDetailsByIDRef(ByVal idRef As Integer) As CDatasetBinarySerializer

            Dim db As New CDBAccess
            db.openBase()
            Dim dts As DTS_KIT_DETAILS
            Dim WorkOrder As New CWorkOrder

            WorkOrder.setDBAccess(db)
            dts = WorkOrder.getKitDetailsByIDRef(idRef)
            db.closeBase()

            Return New CDatasetBinarySerializer(dts)
        End Function

        ''' <summary>
        ''' Unlike its neighbours, returns the typed dataset itself rather than wrapping it in
        ''' CDatasetBinarySerializer.
        ''' </summary>
        Public Function getSynthese(ByVal idWo As Integer) As DTS_KIT_Synthese
            Dim db As New CDBAccess
            db.openBase()
            Dim dts As DTS_KIT_Synthese
            Dim WorkOrder As New CWorkOrder(idWo)

            WorkOrder.setDBAccess(db)
            dts = WorkOrder.getSynthese
            db.closeBase()

            Return dts
        End Function

        Public Function getTestErrorProvider01() As DTS_TestErrorProvider01

            Dim db As New CDBAccess
            Dim dts As New DTS_TestErrorProvider01
            ' The adapter is built around db before the connection opens; load, which fills
            ' TBL_REP_CMDCLIENT, is called only after openBase.
            Dim adt As New CDataSetAdapter(2078, db, CAllGridDescriptor.getInstance, CDataSetAdapter.ETypeFiltrage.tfAuCumulStricte)
            db.openBase()
            adt.load(dts.TBL_REP_CMDCLIENT)
            db.closeBase()
            Return dts
        End Function

        Public Function getInfosDiversWorkOrderAsSRequisition(ByVal idDocument As Integer) As RSRequisition.SRequisition

            Dim db As New CDBAccess
            Dim wo As New CWorkOrder(idDocument)
            Dim ds As DataSet
            Dim cv As New CConvert
            Dim infosDivers As New RSRequisition.SRequisition

            db.openBase()
            wo.setDBAccess(db)
            ds = wo.getinfosDivers()
            ' Only the first row is copied, with DBNull turned into 0 or an empty string; when no
            ' row comes back the returned structure keeps its default field values.
            If ds.Tables(0).Rows.Count > 0 Then
                infosDivers.IDSite = cv.ConvertDBNull(ds.Tables(0).Rows(0).Item("IDSITE"), 0)
                infosDivers.IDCriticite = cv.ConvertDBNull(ds.Tables(0).Rows(0).Item("IDCRITICITE"), 0)
                infosDivers.Client = cv.ConvertDBNull(ds.Tables(0).Rows(0).Item("Tiers"), "")
                infosDivers.idTransitaire = cv.ConvertDBNull(ds.Tables(0).Rows(0).Item("IDTransitaire"), 0)


            End If
            db.closeBase()
            Return infosDivers

        End Function

        ''' <summary>
        ''' Same pattern as the requisition variant, but reads getinfosDiversForRF and fills no
        ''' client name.
        ''' </summary>
        Public Function getInfosDiversWorkOrderForRF(ByVal idwo As Integer) As RSPO.SCommande

            Dim db As New CDBAccess
            Dim wo As New CWorkOrder(idwo)
            Dim ds As DataSet
            Dim cv As New CConvert
            Dim infosDivers As New RSPO.SCommande

            db.openBase()
            wo.setDBAccess(db)
            ds = wo.getinfosDiversForRF()
            If ds.Tables(0).Rows.Count > 0 Then
                infosDivers.IDSite = cv.ConvertDBNull(ds.Tables(0).Rows(0).Item("IDSITE"), 0)
                infosDivers.IDCriticite = cv.ConvertDBNull(ds.Tables(0).Rows(0).Item("IDCRITICITE"), 0)
                infosDivers.idTransitaire = cv.ConvertDBNull(ds.Tables(0).Rows(0).Item("IDTransitaire"), 0)


            End If
            db.closeBase()
            Return infosDivers

        End Function


        Public Function getPartsInWorkshop(ByVal idWo As Integer) As CDatasetBinarySerializer

            Dim db As New CDBAccess
            Dim dts As DTS_KIT_DN
            Dim WorkOrder As New CWorkOrder(idWo)

            db.openBase()
            WorkOrder.setDBAccess(db)
            dts = WorkOrder.getPartsInWorkshop
            db.closeBase()

            Return New CDatasetBinarySerializer(dts)

        End Function

        Public Function getPartsReceivedFromWorkshop(ByVal idWo As Integer) As CDatasetBinarySerializer

            Dim db As New CDBAccess
            Dim dts As DTS_KIT_RF
            Dim WorkOrder As New CWorkOrder(idWo)

            db.openBase()
            WorkOrder.setDBAccess(db)
            dts = WorkOrder.getPartsReceivedFromWorkShop
            db.closeBase()

            Return New CDatasetBinarySerializer(dts)
        End Function

        Public Function getPNInfosReq(ByVal idRef As Integer) As CDatasetBinarySerializer

            Dim db As New CDBAccess
            Dim dts As DTS_KIT_PNINFOSREQ
            ' idRef is used twice, as the constructor id and as the query argument.
            Dim WorkOrder As New CWorkOrder(idRef)

            db.openBase()
            WorkOrder.setDBAccess(db)
            dts = WorkOrder.getPNInfosReq(idRef)
            db.closeBase()

            Return New CDatasetBinarySerializer(dts)
        End Function

        Public Function getIDCmdClient(ByVal idWo As Integer) As Integer

            Dim db As New CDBAccess
            db.openBase()
            ' Integer concatenation keeps the SQL to digits; the value goes straight back to the
            ' caller without the empty-result check used in getNumdocOriginalReq.
            Dim val As Integer = db.executeRequeteSelectUnique("select idcmdclient from vkit_workorder where id = " & idWo, -1)
            db.closeBase()

            Return val

        End Function

        Public Function getMaking(ByVal idWo As Integer) As CKITMaking_KITList

            Dim db As New CDBAccess
            Dim WorkOrder As New CWorkOrder(idWo)
            Dim kits As CKITMaking_KITList

            db.openBase()
            WorkOrder.setDBAccess(db)
            kits = WorkOrder.getKitMaking(0)

            db.closeBase()

            Return kits
        End Function

        ''' <summary>
        ''' Here setDBAccess comes before openBase, the reverse of the other methods, and no
        ''' transaction is begun as the base save does, so any rollback on failure is left to
        ''' CWorkOrder.saveMaking.
        ''' </summary>
        Public Sub saveMaking(ByVal kits As CKITMaking_KITList)

            Dim db As New CDBAccess
            Dim WorkOrder As New CWorkOrder

            WorkOrder.setDBAccess(db)

            db.openBase()
            WorkOrder.saveMaking(kits)
            db.closeBase()

        End Sub

        Public Overrides Function GetServiceName() As String
            Return Me.ToString
        End Function
    End Class
End Namespace
