''' <summary>
''' Holds a fixed description of one document request, made of an id, a target and sender document
''' type, a request kind and a document number, all set once by the constructor and exposed only
''' through read-only properties.
''' </summary>
Public Class CRequestObject
    Private m_id As Integer
    Private m_docTypeCible As TalvoVia.CDeleteDoc_Infos.eTypeDocument
    Private m_docTypeSender As TalvoVia.CDeleteDoc_Infos.eTypeDocument
    Private m_requestType As eRequestType
    ''' <summary>
    ''' Stored exactly as the caller passes it; nothing here checks it for Nothing or format.
    ''' </summary>
    Private m_numdoc As String

    ''' <summary>
    ''' The request type comes before the sender document type, so positional callers must not swap
    ''' it with the two document types.
    ''' </summary>
    Public Sub New(id As Integer, docTypeCible As TalvoVia.CDeleteDoc_Infos.eTypeDocument, requestType As eRequestType, docTypeSender As TalvoVia.CDeleteDoc_Infos.eTypeDocument, numdoc As String)
        m_id = id
        m_docTypeCible = docTypeCible
        m_requestType = requestType
        m_docTypeSender = docTypeSender
        m_numdoc = numdoc
    End Sub

    Public ReadOnly Property Numdoc As String
        Get
            Return m_numdoc
        End Get
    End Property

    Public ReadOnly Property Id As Integer
        Get
            Return m_id
        End Get
    End Property


    Public ReadOnly Property DocTypeCible As TalvoVia.CDeleteDoc_Infos.eTypeDocument
        Get
            Return m_docTypeCible
        End Get
    End Property

    Public ReadOnly Property RequestType As eRequestType
        Get
            Return m_requestType
        End Get
    End Property

    Public ReadOnly Property DocTypeSender As TalvoVia.CDeleteDoc_Infos.eTypeDocument
        Get
            Return m_docTypeSender
        End Get
    End Property

End Class
