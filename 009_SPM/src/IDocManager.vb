''' <summary>
''' Receives a CRequestObject from a sending form and executes it.
''' </summary>
Public Interface IDocManager

    Sub ExectuteRequest(ByVal sender As Windows.Forms.Form, ByVal requete As CRequestObject)

End Interface
