Imports System.Data.SqlClient

''' <summary>
''' Helpers for grids read from a stored procedure (SPREAD.ISPROC).
''' </summary>
Public Class CStoredProcTools

    ''' <summary>
    ''' Arguments for "EXEC proc ..." when the caller gives none: null for each parameter the
    ''' procedure declares, in order (for example "null, null, null"); "" for a procedure without
    ''' parameters.
    ''' </summary>
    Public Shared Function getAutoParamsAsString(ByVal nomProc As String) As String
        Dim dba As New DRADEREX_DBTools.CDBAccess
        Using cmd As New SqlCommand("select count(*) from INFORMATION_SCHEMA.PARAMETERS where SPECIFIC_NAME = @nomProc and PARAMETER_MODE = 'IN'", New SqlConnection(dba.getConnectionString()))
            cmd.Parameters.AddWithValue("@nomProc", nomProc)
            cmd.Connection.Open()
            Try
                Dim nb As Integer = CInt(cmd.ExecuteScalar())
                Return String.Join(", ", Enumerable.Repeat("null", nb))
            Finally
                cmd.Connection.Close()
            End Try
        End Using
    End Function
End Class
