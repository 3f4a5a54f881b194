' Loads the VLGNCMDCLIENT rows of one client order into a typed dataset through a table adapter
' and writes edited rows back. The constructor points the adapter at the connection string from
' CDBAccess. Load must run before save for modifications to exist. save either assigns a fresh
' order ID or pushes the IDDEVISEV value of each modified row.
Imports AMS_DBTools
Imports PeldeRex.GridTools

<Serializable()> _
Public Class CReq

#Region "Properties"
    Public m_idCmdClient As Integer
    Public m_dataSetLignes As New dts_lgnCmdClient
    Private m_adapter As New dts_lgnCmdClientTableAdapters.VLGNCMDCLIENTTableAdapter()
#End Region

    Public Sub New()
        m_adapter.Connection.ConnectionString = (New CDBAccess).getConnectionString
    End Sub

#Region "Get Methods"
    Public Sub Load(ByVal idCmdClient As Integer)
        m_idCmdClient = idCmdClient
        getLgnCmdClient()
    End Sub


    Private Sub getLgnCmdClient()
        m_adapter.Fill(m_dataSetLignes.VLGNCMDCLIENT, m_idCmdClient)
    End Sub


#End Region

#Region "Save Methods"
    ''' <summary>
    ''' An ID of 0 means the order is new, and any other ID updates the existing rows.
    ''' </summary>
    Public Sub save()
        If m_idCmdClient = 0 Then
            saveNew()
        Else
            saveModify()
        End If
    End Sub

    Private Sub saveNew()
        Dim tools = New CTools()
        ' Only assigns a new order ID from getFirstID, and no rows are written.
        m_idCmdClient = tools.getFirstID("CMDCLIENT", "IDCMDCLIENT")
    End Sub

    Private Sub saveModify()
        For Each row As dts_lgnCmdClient.VLGNCMDCLIENTRow In m_dataSetLignes.VLGNCMDCLIENT
            ' Only rows in Modified state are sent. AcceptChanges marks each one Unchanged, so a
            ' second save does not send it again.
            If row.RowState = DataRowState.Modified Then
                m_adapter.UpdateQuery(row.IDDEVISEV, row.IDLGNCMDCLIENT)
                row.AcceptChanges()
            End If
        Next
    End Sub
#End Region
End Class
