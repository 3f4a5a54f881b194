''' <summary>
''' Grid filter callbacks: an Enter-key notification, plus querying, computing and setting an
''' obsolete state.
''' </summary>
Public Interface IDataGridViewFiltreListener

    Sub EnterKeyPressed()
    Function isObsolete() As Boolean
    Sub calcObsolete(ByVal apply As Boolean)
    Sub setObsolete()

End Interface
