' Observer contract notified of a query with a time, and of row inserts, deletes and updates.
Imports System
Imports System.Data
Public Interface IRequeteObservateur
    Sub notifier(ByVal requete As String, ByVal time As Integer)
    Sub on_afterInsert(ByVal r As DataRow)
    Sub on_beforeDelete(ByVal r As DataRow)
    Sub on_afterUpdate(ByVal r As DataRow)
End Interface
