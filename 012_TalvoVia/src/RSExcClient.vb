' Service operations for customer exchange documents, built on RS_Repair specialised with
' CExcClient. Each public method creates and opens its own CDBAccess, then either delegates to
' CExcClient or a grid adapter or runs SQL directly. It closes the connection before returning a
' serializable result (CDatasetBinarySerializer or a struct). No state is kept between calls.
Imports DRADEREX_DBTools
Imports PeldeRex

Public Class RSExcClient : Inherits RS_Repair(Of CExcClient, DTS_Exc_RFDN, CDeleteDoc_EXCClient)

    Public Function getListeFromIDCustomer(ByVal IDCustomer As Integer) As CDatasetBinarySerializer

        Dim exc As New CExcClient
        Dim dbAccess As New CDBAccess

        exc.setDBAccess(dbAccess)
        dbAccess.openBase()
        Dim dts As DTS_Exc_ListeCmdClient = exc.getListeFromIDCustomer(IDCustomer)
        dbAccess.closeBase()

        Return New CDatasetBinarySerializer(dts)

    End Function

    ''' <summary>
    ''' Copies four fields from the first row of getInfosDivers. With no row, the SCommande is
    ''' returned with default field values.
    ''' </summary>
    Public Function getInfosDiversExcClient(ByVal idDocument As Integer) As RSPO.SCommande

        Dim dbAccess As New CDBAccess
        Dim exc As New TalvoVia.CExcClient(idDocument)
        dbAccess.openBase()
        exc.setDBAccess(dbAccess)
        Dim ds As DataSet = exc.getInfosDivers()
        Dim convert As New TalvoVia.CConvert

        Dim info As New RSPO.SCommande

        If ds.Tables(0).Rows.Count > 0 Then
            info.IDSite = convert.ConvertDBNull(ds.Tables(0).Rows(0).Item("IDSITE"), 0)
            info.IDCriticite = convert.ConvertDBNull(ds.Tables(0).Rows(0).Item("IDCRITICITE"), 0)
            info.Tiers = convert.ConvertDBNull(ds.Tables(0).Rows(0).Item("Tiers"), "")
            info.idTransitaire = convert.ConvertDBNull(ds.Tables(0).Rows(0).Item("IDTransitaire"), 0)
        End If

        dbAccess.closeBase()

        Return info

    End Function
    ''' <summary>
    ''' Same lookup as above, but Tiers is mapped to Client in an SRequisition.
    ''' </summary>
    Public Function getInfosDiversExcClientAsSRequisition(ByVal idDocument As Integer) As RSRequisition.SRequisition

        Dim dbAccess As New CDBAccess
        Dim exc As New TalvoVia.CExcClient(idDocument)
        dbAccess.openBase()
        exc.setDBAccess(dbAccess)
        Dim ds As DataSet = exc.getInfosDivers()
        Dim convert As New TalvoVia.CConvert

        Dim info As New RSRequisition.SRequisition

        If ds.Tables(0).Rows.Count > 0 Then
            info.IDSite = convert.ConvertDBNull(ds.Tables(0).Rows(0).Item("IDSITE"), 0)
            info.IDCriticite = convert.ConvertDBNull(ds.Tables(0).Rows(0).Item("IDCRITICITE"), 0)
            info.Client = convert.ConvertDBNull(ds.Tables(0).Rows(0).Item("Tiers"), "")
            info.idTransitaire = convert.ConvertDBNull(ds.Tables(0).Rows(0).Item("IDTransitaire"), 0)
        End If

        dbAccess.closeBase()

        Return info

    End Function

    Public Function getPNINFOS(ByVal idOutlet As Integer, ByVal idRef As Integer, Optional ByVal idlgne As Integer = 0) As CDatasetBinarySerializer

        Dim ds As New DTS_EXC_PNINFOS_STOCK
        ' The filter rows are created from the table but never added to it; they only carry the
        ' criteria that are passed to load.
        Dim listFilterDr As New List(Of DataRow)()

        Dim dr As DTS_EXC_PNINFOS_STOCK.TBL_VEXC_PNINFOS_STOCKRow = ds.TBL_VEXC_PNINFOS_STOCK.NewTBL_VEXC_PNINFOS_STOCKRow
        dr.IDREF = idRef
        dr.IDOUTLET = idOutlet
        dr.SELECTION = 0
        listFilterDr.Add(dr)


        ' The default idlgne of 0 means no line filter is added. A nonzero value adds a second
        ' filter row whose SELECTION is 1 instead of 0.
        If idlgne <> 0 Then
            Dim dr2 = ds.TBL_VEXC_PNINFOS_STOCK.NewTBL_VEXC_PNINFOS_STOCKRow
            dr2.IDLGNE = idlgne
            dr2.SELECTION = 1
            listFilterDr.Add(dr2)

        End If

        Dim dbAccess As New CDBAccess()

        Dim gridVExcPNStock As New CDataSetAdapter(EGridDescriptor.vExcPNStock, dbAccess, CAllGridDescriptor.getInstance(), CDataSetAdapter.ETypeFiltrage.aucun)
        dbAccess.openBase()
        ' The result is sorted by idStore in ascending order.
        gridVExcPNStock.load(ds.TBL_VEXC_PNINFOS_STOCK, listFilterDr, "order by idStore asc")
        dbAccess.closeBase()

        Return New CDatasetBinarySerializer(ds)
    End Function

    Public Sub setBtnSendClicked(ByVal idExc As Integer)

        Dim dbAccess As New CDBAccess
        dbAccess.openBase()
        ' idexctype 1 or 3 gives ECR 0, and any other value gives 1. For example, idexctype 2
        ' gives 1, which is True, so the EXC_Vendor status is chosen below.
        Dim eCr As Boolean = dbAccess.executeRequeteSelectUnique("select case idexctype when 1 then 0 when 3 then 0 else 1 end as ECR from exc_cmdclient where id = " & idExc)
        Dim idstatut As Integer
        If (eCr) Then
            idstatut = Statut.EXC_Vendor.EnAttenteDeCustomerAck
        Else
            idstatut = Statut.EXC_Stock.EnAttenteDeCustomerAck
        End If
        Dim strQuery As String = "update exc_cmdclient set idstatut = " & idstatut & " where id = " & idExc
        dbAccess.executeRequeteAction(strQuery)

        dbAccess.closeBase()

    End Sub


    ''' <summary>
    ''' Unless ToString is overridden, this returns the class's full type name.
    ''' </summary>
    Public Overrides Function GetServiceName() As String
        Return Me.ToString()
    End Function
End Class
