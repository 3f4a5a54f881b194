Imports System.Data.SqlClient
Imports PeldeRex

Public Class RSRepairReq
    Inherits RS_Repair(Of CRepairReq, DTS_rep_rfdn_cmdclient_plus_four, CDeleteDoc_RRQ)

#Region "Flow linking"

    ''' <summary>
    ''' Returns the customer's repair-request list as a typed dataset, which it builds through
    ''' CRepairReq on a connection opened for this call only. The result is wrapped in a
    ''' CDatasetBinarySerializer rather than returned as the dataset itself, and closeBase runs in
    ''' Finally even when the query throws.
    ''' </summary>
    Public Function getListeFromIDCustomer(ByVal IDCustomer As Integer) As DRADEREX_DBTools.CDatasetBinarySerializer
        Dim reqRepairReq As New CRepairReq
        Dim dbAccess As New DRADEREX_DBTools.CDBAccess
        reqRepairReq.setDBAccess(dbAccess)
        Dim dtsResult As DTS_rep_ListeRepairReq
        dbAccess.openBase()
        Try
            dtsResult = reqRepairReq.getListeFromIDCustomer(IDCustomer)
        Finally
            dbAccess.closeBase()
        End Try

        Return New DRADEREX_DBTools.CDatasetBinarySerializer(dtsResult)
    End Function

    ''' <summary>
    ''' Attaches receipt idRece to repair request idRRQ in three steps on one connection. First the
    ''' receipt header gets the request id and the receipt type whose value is stored in const under
    ''' 'Receipt_Type_idRepair'. Then the receipt's lines get the request's line id. Last, the
    ''' request status is recomputed.
    ''' </summary>
    Public Sub linkRRQWithExistingRF(ByVal idRRQ As Integer, ByVal idRece As Integer)
        Dim req As String
        Dim dba As New DRADEREX_DBTools.CDBAccess

        dba.openBase()
        Try
        req = "update rece set idrep_cmdclient = " & idRRQ & ", " & _
              "idtypee = (select valeur from const where nom = 'Receipt_Type_idRepair') " & _
              "where idrece = " & idRece
        dba.executeRequeteAction(req, -1)

        ' The subquery returns the id of the rep_lgncmdclient row whose iddocparent is idRRQ. If
        ' no such row exists, the column becomes NULL. If several rows match, SQL Server rejects
        ' the update, so this step expects a request with exactly one line.
        req = "update lgne set idrep_lgncmdclient = (select id from rep_lgncmdclient where iddocparent = " & idRRQ & ") " & _
              "where idrece = " & idRece

        dba.executeRequeteAction(req, -1)

        Dim req1 As New CRepairReq
        req1.setDBAccess(dba)
        ' Runs last and reuses the already open connection, after both updates have been executed.
        req1.updateRepReqStatusAfterRF(idRRQ)

        Finally
            dba.closeBase()
        End Try
    End Sub

    ''' <summary>
    ''' Standalone entry point for the same status recompute, with a connection opened and closed
    ''' around that single call.
    ''' </summary>
    Public Sub updateRepReqStatusAfterRF(ByVal idReq As Integer)
        Dim req As New CRepairReq
        Dim dba As New DRADEREX_DBTools.CDBAccess

        req.setDBAccess(dba)

        dba.openBase()
        req.updateRepReqStatusAfterRF(idReq)
        dba.closeBase()
    End Sub

    ''' <summary>
    ''' Fills TBL_VREP_RFLINKER through the grid adapter configured for T_APPLICATION_RF_LINKER. The
    ''' site, reference and condition ids go into a row passed to load together with the table.
    ''' Results are ordered by rece.numdoc descending, so the highest document number comes first.
    ''' </summary>
    Public Function getRFLinkerList(ByVal idSite As Integer, _
                                    ByVal idRef As Integer, _
                                    ByVal idCond As Integer) As DRADEREX_DBTools.CDatasetBinarySerializer
        Dim dbAccess As New DRADEREX_DBTools.CDBAccess
        Dim gridAdapter As New PeldeRex.CDataSetAdapter(enumApplications.T_APPLICATION_RF_LINKER, _
                                                             dbAccess, _
                                                             PeldeRex.CAllGridDescriptor.getInstance _
                                                             )

        Dim dtsLinker As New DTS_Rep_RFLinker
        ' NewTBL_VREP_RFLINKERRow creates a detached row, so the three ids it carries are never
        ' added to the table being loaded.
        Dim recLinker As DTS_Rep_RFLinker.TBL_VREP_RFLINKERRow = dtsLinker.TBL_VREP_RFLINKER.NewTBL_VREP_RFLINKERRow
        With recLinker
            .idsite = idSite
            .idref = idRef
            .idcond = idCond
        End With

        dbAccess.openBase()
        gridAdapter.load(dtsLinker.TBL_VREP_RFLINKER, _
                         recLinker, _
                         "order by rece.numdoc desc" _
                         )
        dbAccess.closeBase()

        Return New DRADEREX_DBTools.CDatasetBinarySerializer(dtsLinker)
    End Function

    ''' <summary>
    ''' Looks up the rep_cmdfour row whose idrep_cmdclient equals idDocument and returns its id as
    ''' an Integer after CInt.
    ''' </summary>
    Public Function getLinkedROID(ByVal idDocument As Integer) As Integer
        Dim da As New DRADEREX_DBTools.CDBAccess
        Dim requete As String
        Dim result As Integer

        requete = "select id from rep_cmdfour where idrep_cmdclient = " & idDocument
        da.openBase()
        Try
            result = CInt(da.executeRequeteSelectUnique(requete, -1))
        Finally
            da.closeBase()
        End Try

        Return result
    End Function

#End Region

#Region "SPO/Req linking"
    ' Retourne les informations diverses permettant de créer une commande :
    Public Function getInfosDiversRepReqAsSRequisition(ByVal idDocument As Integer) As RSRequisition.SRequisition
        Dim dao As New DRADEREX_DBTools.CDBAccess
        Dim RepReqReq As New CRepairReq(idDocument)
        Dim dsRes As DataSet
        Dim convert As New CConvert
        Dim result As New RSRequisition.SRequisition()

        dao.openBase()
        Try
        RepReqReq.setDBAccess(dao)
        dsRes = RepReqReq.getinfosDivers()

        ' Only the first row of the first table is read. When getinfosDivers returns no row, the
        ' structure keeps its default values. A DBNull IDSITE becomes 0 through ConvertDBNull and
        ' then "0" through CStr, because IDSite is stored as a string.
        If dsRes.Tables(0).Rows.Count > 0 Then
            result.IDSite = CStr(convert.ConvertDBNull(dsRes.Tables(0).Rows(0).Item("IDSITE"), 0))
            result.IDCriticite = CInt(convert.ConvertDBNull(dsRes.Tables(0).Rows(0).Item("IDCRITICITE"), 0))
            result.Client = CStr(convert.ConvertDBNull(dsRes.Tables(0).Rows(0).Item("Tiers"), ""))
            result.idTransitaire = CInt(convert.ConvertDBNull(dsRes.Tables(0).Rows(0).Item("IDTransitaire"), 0))
        End If
        Finally
            dao.closeBase()
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Same lookup as getInfosDiversRepReqAsSRequisition, but it fills an RSPO.SCommande, so the
    ''' Tiers column goes into Tiers instead of Client.
    ''' </summary>
    Public Function getInfosDiversRepReq(ByVal idDocument As Integer) As RSPO.SCommande
        Dim dao As New DRADEREX_DBTools.CDBAccess
        Dim RepReqReq As New CRepairReq(idDocument)
        Dim dsRes As DataSet
        Dim convert As New CConvert
        Dim result As New RSPO.SCommande()

        dao.openBase()
        RepReqReq.setDBAccess(dao)
        dsRes = RepReqReq.getinfosDivers()

        If dsRes.Tables(0).Rows.Count > 0 Then
            result.IDSite = CStr(convert.ConvertDBNull(dsRes.Tables(0).Rows(0).Item("IDSITE"), 0))
            result.IDCriticite = CInt(convert.ConvertDBNull(dsRes.Tables(0).Rows(0).Item("IDCRITICITE"), 0))
            result.Tiers = CStr(convert.ConvertDBNull(dsRes.Tables(0).Rows(0).Item("Tiers"), ""))
            result.idTransitaire = CInt(convert.ConvertDBNull(dsRes.Tables(0).Rows(0).Item("IDTransitaire"), 0))
        End If
        dao.closeBase()

        Return result
    End Function

#End Region

    ''' <summary>
    ''' Returns Me.ToString(), which is the type's full name unless ToString is overridden. The
    ''' RSSPM constructor stores this value as the event-log source name.
    ''' </summary>
    Public Overrides Function GetServiceName() As String
        Return Me.ToString()
    End Function
End Class
