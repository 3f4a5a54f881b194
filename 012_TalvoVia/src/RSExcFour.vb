' Service operations for supplier exchange orders, built on RS_Repair specialised with CExcFour.
' Each public method opens its own CDBAccess, delegates to CExcFour or runs an update, then closes
' the connection before returning. No state is kept between calls.
Imports DRADEREX_DBTools

Public Class RSExcFour : Inherits RS_Repair(Of CExcFour, DTS_Exc_RFDN_CMDFOUR, CDeleteDoc_EO)

    Public Function getListeFromIDVendor(ByVal IDVendor As Integer) As CDatasetBinarySerializer

        Dim exc As New CExcFour
        Dim dbAccess As New CDBAccess

        exc.setDBAccess(dbAccess)
        dbAccess.openBase()
        Dim dts As DTS_Exc_ListeCmdFour = exc.getListeFromIDVendor(IDVendor)
        dbAccess.closeBase()

        Return New CDatasetBinarySerializer(dts)

    End Function
    ''' <summary>
    ''' Returns the CExcFour filled by createEOFromExc. The object keeps the CDBAccess given to it,
    ''' which is already closed when it is returned.
    ''' </summary>
    Public Function getEOFromExc(ByVal idExc As Integer) As CExcFour

        Dim dbAccess As New CDBAccess
        dbAccess.openBase()

        Dim excF As New CExcFour()
        excF.setDBAccess(dbAccess)
        excF.createEOFromExc(idExc)

        dbAccess.closeBase()

        Return excF

    End Function
    ''' <summary>
    ''' Unlike the customer version, only IDSITE, IDCRITICITE and IDTransitaire are copied; Tiers is
    ''' not. With no row, the SCommande is returned with default values.
    ''' </summary>
    Public Function getInfosDiversExcFour(ByVal idExchangeOrder As Integer) As RSPO.SCommande

        Dim dbAccess As New CDBAccess
        Dim exc As New TalvoVia.CExcFour(idExchangeOrder)
        dbAccess.openBase()
        exc.setDBAccess(dbAccess)
        Dim ds As DataSet = exc.getinfosDivers()
        Dim convert As New TalvoVia.CConvert

        Dim info As New RSPO.SCommande

        If ds.Tables(0).Rows.Count > 0 Then
            info.IDSite = convert.ConvertDBNull(ds.Tables(0).Rows(0).Item("IDSITE"), 0)
            info.IDCriticite = convert.ConvertDBNull(ds.Tables(0).Rows(0).Item("IDCRITICITE"), 0)
            info.idTransitaire = convert.ConvertDBNull(ds.Tables(0).Rows(0).Item("IDTransitaire"), 0)
        End If

        dbAccess.closeBase()

        Return info

    End Function

    ''' <summary>
    ''' Also copies Tiers, into Client. With no row, the SRequisition is returned with default
    ''' values.
    ''' </summary>
    Public Function getInfosDiversExchangeOrderAsSRequisition(ByVal IDExchangeOrder As Integer) As RSRequisition.SRequisition

        Dim dbAccess As New CDBAccess
        Dim exc As New TalvoVia.CExcFour(IDExchangeOrder)
        dbAccess.openBase()
        exc.setDBAccess(dbAccess)
        Dim ds As DataSet = exc.getinfosDivers()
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

    Public Sub setBtnSendClicked(ByVal idExc As Integer)

        ' Always sets the fixed status 154, whatever the exchange type, unlike the customer
        ' version, which chooses the status by idexctype.
        Dim strQuery As String = "update exc_cmdfour set idstatut = " & 154 & " where id = " & idExc
        Dim dbAccess As New CDBAccess
        dbAccess.openBase()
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
