''' <summary>
''' A display that exposes a single Refresh call to redraw on demand.
''' </summary>
Public Interface ILastDocumentDisplayer

    Sub Refresh()

End Interface
