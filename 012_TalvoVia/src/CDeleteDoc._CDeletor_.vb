Imports AMS_DBTools

''' <summary>
''' Runs delete or close for one document type. Loading and the write phase use separate
''' connections.
''' </summary>
<Serializable()>
Public Class CDeleter2(Of TypeDeleteDoc As {CDeleteDoc, New})

    'Classe Générique chargée de déterminer le process ( Création, update, close ) à partire d'un idDocument
    'via une méthode abstract dans CDeleteDoc.
    Public Function load(ByVal idDocument As Integer) As CProcess
        Dim dba As New CDBAccess
        dba.openBase()
        Try
            Dim deleter As TypeDeleteDoc = New TypeDeleteDoc
            deleter.init(idDocument, dba)
            ' Nothing means no process applies, and the connection is closed before returning.
            Dim process As CProcess = deleter.FindProcess
            If process Is Nothing Then
                Return Nothing
            End If
            ' This loads the chain and marks the target together with every document created after it.
            process.Load(deleter)

            Return process
        Finally
            dba.closeBase()
        End Try
    End Function

    'Classe Générique chargée de déterminer le process de suppression en utilisant Delete du CProcess
    'La liste des documents à supprimer est marqué dans CProcess.Delete
    Public Sub delete(ByVal idDocument As Integer)
        Dim dba As New CDBAccess
        ' Loading has already closed its own connection. The write phase below opens a fresh one.
        Dim process As CProcess = Me.load(idDocument)
        If process Is Nothing Then
            Return
        End If
        dba.openBase()
        ' All documents in the process are deleted in one transaction, so a failure on any of them
        ' rolls back every change.
        dba.transaction = dba.connection.BeginTransaction()
        Try
            process.Delete(dba)
            dba.transaction.Commit()
        Catch ex As System.Exception
            dba.transaction.Rollback()
            Throw ex
        Finally
            dba.closeBase()
        End Try

    End Sub
    Public Sub close(ByVal idDocument As Integer)
        Dim dba As New CDBAccess
        Dim process As CProcess = Me.load(idDocument)
        If process Is Nothing Then
            Return
        End If
        dba.openBase()
        ' Closing every document in the chain commits or rolls back as a single unit.
        dba.transaction = dba.connection.BeginTransaction()
        Try
            process.Cloture(dba)
            dba.transaction.Commit()
        Catch ex As System.Exception
            dba.transaction.Rollback()
            Throw ex
        Finally
            dba.closeBase()
        End Try


    End Sub

End Class
