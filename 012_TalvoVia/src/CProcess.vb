' Holds the documents linked to one base document and applies deletion or closing to them. A
' subclass fills the list through AddDocument inside LoadInternal. Load then calls
' MarkDocToDelete, which sorts by ascending creation order and flags the target and everything
' created after it. Delete re-sorts newest first and deletes only the flagged documents. Cloture
' closes every document, keeping the list's current order.
Imports AMS_DBTools

<Serializable()> Public MustInherit Class CProcess
    Protected m_idBaseDoc As Integer
    Protected m_dba As CDBAccess
    Private m_documents As List(Of CDeleteDoc)
    Public ReadOnly Property Documents As IList(Of CDeleteDoc)
        Get
            Return m_documents
        End Get
    End Property

    Protected MustOverride Sub LoadInternal()

    Public Sub New(ByVal idBaseDoc As Integer, ByVal dba As CDBAccess)
        m_idBaseDoc = idBaseDoc
        m_dba = dba
    End Sub
    Protected Function AddDocument(ByVal doc As CDeleteDoc) As CDeleteDoc
        ' The list is created only on the first add, so Documents returns Nothing, and both sorts
        ' throw, while LoadInternal has added nothing.
        If m_documents Is Nothing Then m_documents = New List(Of CDeleteDoc)
        m_documents.Add(doc)
        Return doc
    End Function

    Protected Sub SortByCreationOrder_Asc()
        If m_documents Is Nothing Then Throw New Exception("CProcess.Sort : liste de document non initialisée")
        m_documents.Sort(New SortAsc())
    End Sub
    Protected Sub SortByCreationOrder_Desc()
        If m_documents Is Nothing Then Throw New Exception("CProcess.Sort : liste de document non initialisée")
        m_documents.Sort(New SortDesc())
    End Sub

    Public Sub Delete(ByVal dba As CDBAccess)
        m_dba = dba
        ' Newest first, so each document is removed before the ones created ahead of it; the flags
        ' set by MarkDocToDelete decide which ones are touched.
        Me.SortByCreationOrder_Desc()
        For Each d As CDeleteDoc In m_documents
            If d.Infos.ToDelete Then
                d.Delete(dba)
            End If
        Next
    End Sub
    Public Sub Cloture(ByVal dba As CDBAccess)
        m_dba = dba

        ' No sort here: after Load the list is still in ascending creation order, so documents are
        ' closed oldest first, and the ToDelete flags are ignored.
        For Each d As CDeleteDoc In m_documents
            d.Cloture(dba)
        Next
    End Sub
    Public Sub Load(ByVal DocToDelete As CDeleteDoc)
        Me.LoadInternal()
        MarkDocToDelete(DocToDelete)

    End Sub
    Public Sub MarkDocToDelete(ByVal DocToDelete As CDeleteDoc)
        If DocToDelete Is Nothing Then Throw New Exception("CProcess.Delete : docToDelete = nothing.")

        Me.SortByCreationOrder_Asc()

        ' Flags stay False until the target is reached, then become True for it and all later
        ' documents. With orders 1, 2 and 3 and the target at 2, the flags are False, True, True.
        ' If no entry matches on both ID and Type, every flag is False.
        Dim beforeDocDelete As Boolean = False
        For Each d As CDeleteDoc In m_documents
            If d.Infos.IDDocument = DocToDelete.Infos.IDDocument AndAlso d.Infos.Type = DocToDelete.Infos.Type Then
                'on est sur le doc a supprimer
                beforeDocDelete = True
            End If
            d.Infos.ToDelete = beforeDocDelete

        Next
    End Sub

    Private Class SortAsc
        Implements IComparer(Of CDeleteDoc)
        Function Compare(x As CDeleteDoc, y As CDeleteDoc) As Integer Implements IComparer(Of CDeleteDoc).Compare
            Dim x1 As Integer = x.Infos.CreationOrder
            Dim x2 As Integer = y.Infos.CreationOrder
            If x1 < x2 Then
                Return -1
            ElseIf x1 > x2 Then
                Return 1
            ElseIf x1 = x2 Then
                Return 0
            Else
                Throw New Exception("SortAsc.Compare : erreur")
            End If

        End Function
    End Class


    Private Class SortDesc
        Implements IComparer(Of CDeleteDoc)
        Function Compare(x As CDeleteDoc, y As CDeleteDoc) As Integer Implements IComparer(Of CDeleteDoc).Compare
            Dim x1 As Integer = x.Infos.CreationOrder
            Dim x2 As Integer = y.Infos.CreationOrder
            If x1 > x2 Then
                Return -1
            ElseIf x1 < x2 Then
                Return 1
            ElseIf x1 = x2 Then
                Return 0
            Else
                Throw New Exception("SortAsc.Compare : erreur")
            End If

        End Function
    End Class

End Class
