Imports DRADEREX_DBTools

<Serializable()> _
Public Class CJournalSuppression
    Public m_idJournal As Integer
    Public m_idUser As Integer
    Public m_date As Date

    Public m_docType As String
    Public m_idDoc As Integer
    Public m_docIdentifier As String

    Public m_comment As String


    ''' <summary>
    ''' Takes the next journal id inside one transaction and stores it in m_idJournal; the updlock,
    ''' holdlock on the max lookup stops two concurrent saves from getting the same id. An empty
    ''' table gives 1, and a max of 41 gives 42.
    ''' </summary>
    Public Sub save()

        Dim dba As New CDBAccess
        Dim req As String

        ' No column list is given, so the values must follow the table's column order.
        req = "set nocount on; set xact_abort on; begin tran; declare @idJournal int; " & _
              "select @idJournal = isnull((max(idJournal) + 1),1) from JournalSuppression with (updlock, holdlock); " & _
              "insert into JournalSuppression values (@idJournal, " & m_idUser & ", '" & m_date.ToString("yyyyMMdd HH:mm:ss") & "', '" & Replace(m_docType, "'", "''") & "', " & m_idDoc & ", '" & Replace(m_docIdentifier, "'", "''") & "', '" & Replace(m_comment, "'", "''") & "'); " & _
              "commit tran; select @idJournal as idJournal"
        m_idJournal = dba.executeRequeteSelectUnique(req, -1)

    End Sub

End Class
