' TableAdapters that the typed DataSets of this part call and that were missing: each takes its
' connection string from CDBAccess.getConnectionString and runs one parameterized query per
' method that its callers use.

''' <summary>
''' Runs a query of a TableAdapter on its own connection and fills a table.
''' </summary>
Friend Module CTableAdapterTools

    Friend Function Fill(ByVal connection As Global.System.Data.SqlClient.SqlConnection, ByVal table As Global.System.Data.DataTable, ByVal sql As String, ByVal type As Global.System.Data.CommandType, ByVal ParamArray params() As Object) As Integer
        Dim cmd As New Global.System.Data.SqlClient.SqlCommand(sql, connection)
        cmd.CommandType = type
        For i As Integer = 0 To params.Length - 1 Step 2
            cmd.Parameters.AddWithValue(CStr(params(i)), If(params(i + 1) Is Nothing, CObj(Global.System.DBNull.Value), params(i + 1)))
        Next
        table.Clear()
        Using adapter As New Global.System.Data.SqlClient.SqlDataAdapter(cmd)
            Return adapter.Fill(table)
        End Using
    End Function

End Module

''' <summary>
''' Connection of a TableAdapter, set by its callers through Connection.ConnectionString.
''' </summary>
Public MustInherit Class CTableAdapterBase
    Inherits Global.System.ComponentModel.Component

    Private _connection As Global.System.Data.SqlClient.SqlConnection

    Friend Property Connection() As Global.System.Data.SqlClient.SqlConnection
        Get
            If Me._connection Is Nothing Then Me._connection = New Global.System.Data.SqlClient.SqlConnection
            Return Me._connection
        End Get
        Set(ByVal value As Global.System.Data.SqlClient.SqlConnection)
            Me._connection = value
        End Set
    End Property
End Class

Namespace DTS_rep_transitaireCmdClientTableAdapters

    ''' <summary>
    ''' Forwarding agent details for a repair requisition, read as CForwardAgent reads them.
    ''' </summary>
    Public Class TBA_REP_INFOSTRANSITAIRECMDCLIENT
        Inherits CTableAdapterBase

        Private Const SelectPart As String = "SELECT TIERS.IDTIERS AS IDTIERS_TRANSITAIRE, COORD.NOMSITE, COORD.ADRESSE1, COORD.ADRESSE2, COORD.ADRESSE3, COORD.ZC, COORD.TEL, COORD.FAX, COORD.MAIL, COORD.VILLE, COORD.ETAT, COORD.IDPAYS, PAYS.LIBELLE AS PAYS, COMPTE.LIBELLE AS COMPTE "

        ''' <summary>
        ''' The default forwarding agent of the customer idTiers, at its default address.
        ''' </summary>
        Public Function FillByTiers(ByVal dataTable As DTS_rep_transitaireCmdClient.TBL_REP_INFOSTRANSITAIRECMDCLIENTDataTable, ByVal idTiers As Integer) As Integer
            Return CTableAdapterTools.Fill(Me.Connection, dataTable, SelectPart & _
                "FROM RELATIONTIERS INNER JOIN TIERS ON RELATIONTIERS.IDTIERS2 = TIERS.IDTIERS AND RELATIONTIERS.TYPE = 'T' AND RELATIONTIERS.DEFAUT = 1 " & _
                "LEFT JOIN COORD ON TIERS.IDTIERS = COORD.IDTIERS AND COORD.DEFAUT = 1 LEFT JOIN PAYS ON COORD.IDPAYS = PAYS.IDPAYS " & _
                "LEFT JOIN COMPTETRANS ON TIERS.IDTIERS = COMPTETRANS.IDTRANS AND COMPTETRANS.IDTIERS = @IDTIERS LEFT JOIN COMPTE ON COMPTETRANS.IDCOMPTE = COMPTE.IDCOMPTE " & _
                "WHERE RELATIONTIERS.IDTIERS1 = @IDTIERS", Global.System.Data.CommandType.Text, "@IDTIERS", idTiers)
        End Function

        ''' <summary>
        ''' The forwarding agent idTrans chosen for the customer idCust, at its main or default address.
        ''' </summary>
        Public Function FillByCbxTransChanged(ByVal dataTable As DTS_rep_transitaireCmdClient.TBL_REP_INFOSTRANSITAIRECMDCLIENTDataTable, ByVal idCust As Integer, ByVal idTrans As Integer) As Integer
            Return CTableAdapterTools.Fill(Me.Connection, dataTable, SelectPart & _
                "FROM TIERS LEFT JOIN COORD ON TIERS.IDTIERS = COORD.IDTIERS LEFT JOIN TYPECOORD ON COORD.IDTYPE = TYPECOORD.IDTYPECOORD LEFT JOIN PAYS ON COORD.IDPAYS = PAYS.IDPAYS " & _
                "LEFT JOIN COMPTETRANS ON TIERS.IDTIERS = COMPTETRANS.IDTRANS AND COMPTETRANS.IDTIERS = @IDCUST LEFT JOIN COMPTE ON COMPTETRANS.IDCOMPTE = COMPTE.IDCOMPTE " & _
                "WHERE (TYPECOORD.LIBELLE = 'P' OR COORD.DEFAUT = 1) AND TIERS.IDTIERS = @IDTRANS", Global.System.Data.CommandType.Text, "@IDCUST", idCust, "@IDTRANS", idTrans)
        End Function
    End Class

    ''' <summary>
    ''' Accounts that the customer holds with a forwarding agent.
    ''' </summary>
    Public Class COMPTETableAdapter
        Inherits CTableAdapterBase

        Public Function GetData(ByVal idCust As Integer, ByVal idTrans As Integer) As DTS_rep_transitaireCmdClient.COMPTEDataTable
            Dim dataTable As New DTS_rep_transitaireCmdClient.COMPTEDataTable
            CTableAdapterTools.Fill(Me.Connection, dataTable, _
                "SELECT COMPTE.IDCOMPTE AS idcompte, COMPTE.LIBELLE AS libelle FROM COMPTETRANS INNER JOIN COMPTE ON COMPTETRANS.IDCOMPTE = COMPTE.IDCOMPTE " & _
                "WHERE COMPTETRANS.IDTIERS = @IDCUST AND COMPTETRANS.IDTRANS = @IDTRANS", Global.System.Data.CommandType.Text, "@IDCUST", idCust, "@IDTRANS", idTrans)
            Return dataTable
        End Function
    End Class

End Namespace

Namespace DTS_VDETAILBINNUMBERTableAdapters

    ''' <summary>
    ''' Bin numbers (view VDETAILBINNUMBER) whose label matches a LIKE pattern, in one depot or in
    ''' all when iddepot is Nothing; without withUnused only bins in use.
    ''' </summary>
    Public Class VDETAILBINNUMBERTableAdapter
        Inherits CTableAdapterBase

        Public Function Fill(ByVal dataTable As DTS_VDETAILBINNUMBER.VDETAILBINNUMBERDataTable, ByVal libelle As String, ByVal iddepot As Object, ByVal withUnused As Boolean) As Integer
            Return CTableAdapterTools.Fill(Me.Connection, dataTable, _
                "SELECT * FROM VDETAILBINNUMBER WHERE LIBELLE LIKE @LIBELLE AND (@IDDEPOT IS NULL OR IDDEPOT = @IDDEPOT) AND (@WITHUNUSED = 1 OR USED = 1)", _
                Global.System.Data.CommandType.Text, "@LIBELLE", libelle, "@IDDEPOT", iddepot, "@WITHUNUSED", withUnused)
        End Function
    End Class

End Namespace

Namespace DTS_SearchVendorFromPNTableAdapters

    ''' <summary>
    ''' Vendors of a part number, through the procedure GET_SEARCH_VENDOR_FROM_PN.
    ''' </summary>
    Public Class GET_SEARCH_VENDOR_FROM_PNTableAdapter
        Inherits CTableAdapterBase

        Public Function Fill(ByVal dataTable As DTS_SearchVendorFromPN.GET_SEARCH_VENDOR_FROM_PNDataTable, ByVal pn As String) As Integer
            Return CTableAdapterTools.Fill(Me.Connection, dataTable, "GET_SEARCH_VENDOR_FROM_PN", Global.System.Data.CommandType.StoredProcedure, "@PN", pn)
        End Function
    End Class

End Namespace

Namespace DTS_SitesTableAdapters

    ''' <summary>
    ''' Sites of a user, plus the site of the client order idCmdClient (none for 0).
    ''' </summary>
    Public Class TBA_Sites
        Inherits CTableAdapterBase

        Public Function FillByCmdClient(ByVal dataTable As DTS_Sites.TBL_SitesDataTable, ByVal idUser As Integer, ByVal idCmdClient As Integer) As Integer
            Return CTableAdapterTools.Fill(Me.Connection, dataTable, _
                "SELECT TIERS.IDTIERS, TIERS.NOM FROM UTILISATEURSITE INNER JOIN TIERS ON TIERS.IDTIERS = UTILISATEURSITE.IDSITE WHERE UTILISATEURSITE.IDUTILISATEUR = @IDUSER " & _
                "UNION SELECT TIERS.IDTIERS, TIERS.NOM FROM CMDCLIENT INNER JOIN TIERS ON TIERS.IDTIERS = CMDCLIENT.IDSITE WHERE CMDCLIENT.IDCMDCLIENT = @IDCMDCLIENT ORDER BY NOM ASC", _
                Global.System.Data.CommandType.Text, "@IDUSER", idUser, "@IDCMDCLIENT", idCmdClient)
        End Function
    End Class

End Namespace

Namespace DTS_POPerVendorTableAdapters

    ''' <summary>
    ''' Counts per vendor and month of a year for one outlet, through the statistics procedures.
    ''' </summary>
    Public Class STAT_POPERFOURTableAdapter
        Inherits CTableAdapterBase

        Private Function FillStat(ByVal procedure As String, ByVal dataTable As DTS_POPerVendor.STAT_POPERFOURDataTable, ByVal year As Integer, ByVal idOutlet As Integer) As Integer
            Return CTableAdapterTools.Fill(Me.Connection, dataTable, procedure, Global.System.Data.CommandType.StoredProcedure, "@YEAR", year, "@IDOUTLET", idOutlet)
        End Function

        Public Function FillPOPerFour(ByVal dataTable As DTS_POPerVendor.STAT_POPERFOURDataTable, ByVal year As Integer, ByVal idOutlet As Integer) As Integer
            Return FillStat("STAT_POPERFOUR", dataTable, year, idOutlet)
        End Function

        Public Function FillItemsPerFour(ByVal dataTable As DTS_POPerVendor.STAT_POPERFOURDataTable, ByVal year As Integer, ByVal idOutlet As Integer) As Integer
            Return FillStat("STAT_ITEMSPERFOUR", dataTable, year, idOutlet)
        End Function

        Public Function FillRFPerVendor(ByVal dataTable As DTS_POPerVendor.STAT_POPERFOURDataTable, ByVal year As Integer, ByVal idOutlet As Integer) As Integer
            Return FillStat("STAT_RFPERFOUR", dataTable, year, idOutlet)
        End Function

        Public Function FillDiscrepanciesPerVendor(ByVal dataTable As DTS_POPerVendor.STAT_POPERFOURDataTable, ByVal year As Integer, ByVal idOutlet As Integer) As Integer
            Return FillStat("STAT_DISCREPANCIESPERFOUR", dataTable, year, idOutlet)
        End Function
    End Class

End Namespace

Namespace dts_lgnCmdClientTableAdapters

    ''' <summary>
    ''' Lines of one client order (view VLGNCMDCLIENT) and the currency of a line, for CReq.
    ''' </summary>
    Public Class VLGNCMDCLIENTTableAdapter
        Inherits CTableAdapterBase

        Public Function Fill(ByVal dataTable As dts_lgnCmdClient.VLGNCMDCLIENTDataTable, ByVal IDCMDCLIENT As Integer) As Integer
            Return CTableAdapterTools.Fill(Me.Connection, dataTable, "SELECT * FROM VLGNCMDCLIENT WHERE IDCMDCLIENT = @IDCMDCLIENT", _
                Global.System.Data.CommandType.Text, "@IDCMDCLIENT", IDCMDCLIENT)
        End Function

        Public Function UpdateQuery(ByVal IDDEVISEV As Integer, ByVal IDLGNCMDCLIENT As Integer) As Integer
            Dim cmd As New Global.System.Data.SqlClient.SqlCommand("UPDATE LGNCMDCLIENT SET IDDEVISEV = @IDDEVISEV WHERE IDLGNCMDCLIENT = @IDLGNCMDCLIENT", Me.Connection)
            cmd.Parameters.AddWithValue("@IDDEVISEV", IDDEVISEV)
            cmd.Parameters.AddWithValue("@IDLGNCMDCLIENT", IDLGNCMDCLIENT)
            Dim wasClosed As Boolean = Me.Connection.State = Global.System.Data.ConnectionState.Closed
            If wasClosed Then Me.Connection.Open()
            Try
                Return cmd.ExecuteNonQuery()
            Finally
                If wasClosed Then Me.Connection.Close()
            End Try
        End Function
    End Class

End Namespace
