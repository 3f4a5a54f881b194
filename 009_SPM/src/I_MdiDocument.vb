''' <summary>
''' Commands for a child document, plus availability flags that have no declared type and so are
''' Object.
''' </summary>
Public Interface I_MdiDocument

    Sub SaveDocument()
    Sub RefreshDocument()
    Sub PrintDocument()
    Sub CancelDocument()
    Sub CloseDocument()

    ReadOnly Property MenuEnable()
    ReadOnly Property CanBeRefresh()
    ReadOnly Property CanBePrint()


End Interface
