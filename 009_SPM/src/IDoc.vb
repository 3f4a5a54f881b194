''' <summary>
''' An open document with an id and a type that can be refreshed or force-closed by a
''' CRequestObject.
''' </summary>
Public Interface IDoc

    Property Id As Integer
    ReadOnly Property DocType As TalvoVia.CDeleteDoc_Infos.eTypeDocument

    Sub refresh(ByVal request As CRequestObject)
    Sub forceClose(ByVal request As CRequestObject)
End Interface
