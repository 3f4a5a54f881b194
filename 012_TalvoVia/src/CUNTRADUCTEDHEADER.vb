Imports DRADEREX_DBTools

''' <summary>
''' Collects distinct header strings in memory and inserts into the untraducted table only those not
''' already stored there; setDBAccess must be called before save.
''' </summary>
<Serializable()> _
Public Class CUntraductedHeader

    Private m_headers As New List(Of String)
    Dim m_dba As CDBAccess

    'Singleton
    Private Shared m_instance As CUntraductedHeader
    Private Sub New()
    End Sub
    ''' <summary>
    ''' Creates the shared instance on the first call, so every caller works on the same header
    ''' list.
    ''' </summary>
    Public Shared Function getInstance() As CUntraductedHeader
        If (m_instance Is Nothing) Then
            m_instance = New CUntraductedHeader()

        End If
        Return m_instance
    End Function

    ''' <summary>
    ''' Duplicates are ignored, so each header appears at most once in the list.
    ''' </summary>
    Public Sub add(ByVal header As String)
        If Not m_headers.Contains(header) Then
            m_headers.Add(header)
        End If

    End Sub

    Public Sub setDBAccess(ByVal dba As CDBAccess)
        m_dba = dba
    End Sub

    ''' <summary>
    ''' Headers already in the table are removed from the list first, so only new ones are inserted.
    ''' </summary>
    Public Sub save()
        removeAllreadySaved()
        Dim req As String
        For Each header As String In m_headers
            req = "insert into untraducted values ('" & Replace(header, "'", "''") & "')"
            m_dba.executeRequeteAction(req, -1)
        Next
    End Sub

    'Pour le moment on ignore les doublons
    Private Sub removeAllreadySaved()

        Dim req As String = "select header from untraducted"
        Dim ds As System.Data.DataSet = m_dba.executeRequeteSelect(req, -1)


        If ds.Tables(0).Rows.Count = 0 Then
            Return
        End If

        For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
            ' List.Remove drops an exact, case-sensitive match and ignores values that are not in
            ' the list.
            m_headers.Remove(ds.Tables(0).Rows(i)("header").ToString())
        Next

    End Sub

End Class
