' Base for a document taking part in a delete or close process. init stores the id and connection,
' then fills Infos through loadInfos. FindProcess lets the subclass pick the CProcess that groups
' the related documents. Delete runs updateLinkedDocOnDelete, updateResaOnDelete, then
' deleteInternal. Cloture runs deleteResaOnCloture, then updateStatutAsClosedNotSettled.
' Subclasses supply every one of these steps.
Imports AMS_DBTools

<Serializable()> Public MustInherit Class CDeleteDoc
    Protected m_id As Integer
    Protected m_dba As CDBAccess
    Protected m_creationOrder As Integer
    Private m_infos As CDeleteDoc_Infos

    Friend MustOverride Function FindProcess() As CProcess

    Friend MustOverride Function loadInfos() As CDeleteDoc_Infos
    Friend MustOverride Sub updateLinkedDocOnDelete()
    Friend MustOverride Sub updateResaOnDelete()
    Friend MustOverride Sub deleteInternal()


    Friend MustOverride Sub deleteResaOnCloture()
    Friend MustOverride Sub updateStatutAsClosedNotSettled()


    Friend Sub init(ByVal id As Integer, ByVal dba As CDBAccess)
        m_id = id
        m_dba = dba
        Me.Load()
    End Sub

    Public ReadOnly Property Infos As CDeleteDoc_Infos
        Get
            Return m_infos
        End Get
    End Property

    Protected Sub New()
    End Sub
    Protected Sub New(ByVal idDocument As Integer, ByVal dba As CDBAccess, ByVal creationOrder As Integer)
        m_id = idDocument
        m_dba = dba
        m_creationOrder = creationOrder
    End Sub

    Friend Sub Load()
        m_infos = loadInfos()
    End Sub

    Friend Sub Delete(ByVal dba As CDBAccess)
        ' Replaces the connection kept since init, which CDeleter2.load has already closed, with
        ' the one passed in that carries the transaction.
        m_dba = dba
        updateLinkedDocOnDelete()
        updateResaOnDelete()
        deleteInternal()
    End Sub

    Friend Sub Cloture(ByVal dba As CDBAccess)
        m_dba = dba
        deleteResaOnCloture()
        updateStatutAsClosedNotSettled()
    End Sub

End Class
