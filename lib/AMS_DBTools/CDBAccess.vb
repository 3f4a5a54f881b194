Imports System.Data.SqlClient

''' <summary>
''' Access to the SQL Server database named by the registry settings (Params). The caller opens
''' the connection with openBase, runs its queries, and closes it with closeBase. A transaction
''' stored in the transaction property is taken by every query run while it is live.
''' Errors of the server reach the caller as they come (SqlException).
''' </summary>
Public Class CDBAccess

    Private m_connectionString As String
    Private m_connection As SqlConnection
    Private m_transaction As SqlTransaction

    Public Sub New()
        Dim parametres As New Params
        parametres.ReadFromRegistry()
        Dim builder As New SqlConnectionStringBuilder
        builder.DataSource = parametres.DataSource
        builder.InitialCatalog = parametres.Base
        builder.UserID = parametres.User
        builder.Password = parametres.Pwd
        If parametres.WorkStation <> "" Then builder.WorkstationID = parametres.WorkStation
        m_connectionString = builder.ConnectionString
        m_connection = New SqlConnection(m_connectionString)
    End Sub

    Public ReadOnly Property connection() As SqlConnection
        Get
            Return m_connection
        End Get
    End Property

    Public Property transaction() As SqlTransaction
        Get
            Return m_transaction
        End Get
        Set(ByVal value As SqlTransaction)
            m_transaction = value
        End Set
    End Property

    Public Function getConnectionString() As String
        Return m_connectionString
    End Function

    ''' <summary>
    ''' Opens the connection; an already open connection is kept as it is.
    ''' </summary>
    Public Sub openBase()
        If m_connection.State = ConnectionState.Open Then Return
        If m_connection.State <> ConnectionState.Closed Then m_connection.Close()
        m_connection.Open()
    End Sub

    ''' <summary>
    ''' Closes the connection; closing a closed connection does nothing.
    ''' </summary>
    Public Sub closeBase()
        m_connection.Close()
    End Sub

    Public Sub BeginTransaction()
        m_transaction = m_connection.BeginTransaction()
    End Sub

    Public Sub CommitTransaction()
        m_transaction.Commit()
        m_transaction = Nothing
    End Sub

    ''' <summary>
    ''' Rolls back the pending transaction. Without one (none begun, or already ended with its
    ''' connection) there is nothing to undo, so the caller's error handling goes on.
    ''' </summary>
    Public Sub RollBackTransaction()
        If m_transaction IsNot Nothing AndAlso m_transaction.Connection IsNot Nothing Then
            m_transaction.Rollback()
        End If
        m_transaction = Nothing
    End Sub

    ''' <summary>
    ''' Runs a SELECT and returns its result sets as the tables of a new DataSet.
    ''' </summary>
    Public Function executeRequeteSelect(ByVal requete As String, Optional ByVal timeout As Integer = -1) As DataSet
        Dim ds As New DataSet
        Using adapter As New SqlDataAdapter(creeCommande(requete, timeout))
            adapter.Fill(ds)
        End Using
        Return ds
    End Function

    ''' <summary>
    ''' Returns the first column of the first row: Nothing when there is no row, DBNull.Value when
    ''' the value is NULL.
    ''' </summary>
    Public Function executeRequeteSelectUnique(ByVal requete As String, Optional ByVal timeout As Integer = -1) As Object
        Using cmd As SqlCommand = creeCommande(requete, timeout)
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' Runs an INSERT/UPDATE/DELETE (or any batch) and returns the number of rows affected.
    ''' </summary>
    Public Function executeRequeteAction(ByVal requete As String, Optional ByVal timeout As Integer = -1) As Integer
        Using cmd As SqlCommand = creeCommande(requete, timeout)
            Return cmd.ExecuteNonQuery()
        End Using
    End Function

    ''' <summary>
    ''' Doubles the double quotes of a value written inside a double-quoted SQL literal (the code
    ''' sends its SQL with QUOTED_IDENTIFIER OFF), so 12"A becomes 12""A.
    ''' </summary>
    Public Shared Function qt(ByVal str As String) As String
        Return Replace(str, """", """""")
    End Function

    ''' <summary>
    ''' A command on the connection, in the caller's transaction while that one is live. A timeout
    ''' of -1 keeps the default.
    ''' </summary>
    Private Function creeCommande(ByVal requete As String, ByVal timeout As Integer) As SqlCommand
        Dim cmd As New SqlCommand(requete, m_connection)
        If m_transaction IsNot Nothing AndAlso m_transaction.Connection IsNot Nothing Then
            cmd.Transaction = m_transaction
        End If
        If timeout >= 0 Then cmd.CommandTimeout = timeout
        Return cmd
    End Function

End Class
