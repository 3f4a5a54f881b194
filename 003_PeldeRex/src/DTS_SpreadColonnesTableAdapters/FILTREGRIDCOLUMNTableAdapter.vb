Namespace DTS_SpreadColonnesTableAdapters

    ''' <summary>
    ''' Table adapter for the FILTREGRIDCOLUMN table of DTS_SpreadColonnes: reads the column values of
    ''' the saved filters of one user and one grid, as FILTREGRIDTableAdapter reads the filters.
    ''' </summary>
    Public Class FILTREGRIDCOLUMNTableAdapter
        Inherits Global.System.ComponentModel.Component

        ''' <summary>
        ''' Created on the first read of Connection, so a connection assigned through the setter
        ''' before any fill replaces the default one.
        ''' </summary>
        Private _connection As Global.System.Data.SqlClient.SqlConnection

        ''' <summary>
        ''' True by default, so each fill empties the table first and rows from an earlier user or
        ''' grid do not mix in.
        ''' </summary>
        Private _clearBeforeFill As Boolean = True

        Public Property Connection() As Global.System.Data.SqlClient.SqlConnection
            Get
                If (Me._connection Is Nothing) Then
                    ' The settings connection string is read once, when this connection is built;
                    ' the same adapter keeps using it afterwards.
                    Me._connection = New Global.System.Data.SqlClient.SqlConnection(My.MySettings.Default.GALVENO_PRODConnectionString)
                End If
                Return Me._connection
            End Get
            Set(ByVal value As Global.System.Data.SqlClient.SqlConnection)
                Me._connection = value
            End Set
        End Property

        Public Property ClearBeforeFill() As Boolean
            Get
                Return Me._clearBeforeFill
            End Get
            Set(ByVal value As Boolean)
                Me._clearBeforeFill = value
            End Set
        End Property

        ''' <summary>
        ''' Returns the number of rows Fill adds. Only column rows whose parent filter belongs to
        ''' both the given user and the given grid come back.
        ''' </summary>
        Public Overridable Function FillByIDUSER(ByVal dataTable As DTS_SpreadColonnes.FILTREGRIDCOLUMNDataTable, ByVal iduser As Global.System.Nullable(Of Integer), ByVal idspread As Global.System.Nullable(Of Integer)) As Integer
            Dim cmd As New Global.System.Data.SqlClient.SqlCommand("select filtregridcolumn.* from filtregridcolumn inner join filtregrid on filtregrid.id = filtregridcolumn.idfiltregrid where filtregrid.iduser = @iduser and filtregrid.idspread = @idspread", Me.Connection)
            ' An empty id is sent as DBNull, and "= NULL" in the where clause matches no row, so a
            ' missing user or grid gives an empty result.
            cmd.Parameters.AddWithValue("@iduser", If(iduser.HasValue, CObj(iduser.Value), Global.System.DBNull.Value))
            cmd.Parameters.AddWithValue("@idspread", If(idspread.HasValue, CObj(idspread.Value), Global.System.DBNull.Value))
            If (Me.ClearBeforeFill = True) Then
                dataTable.Clear()
            End If
            ' Fill opens the connection if it is closed and closes it again afterwards.
            Return New Global.System.Data.SqlClient.SqlDataAdapter(cmd).Fill(dataTable)
        End Function
    End Class
End Namespace
