' Contract for flagging an implementer as obsolete or not.
Imports System
Public Interface IGridLocalLoad
    Sub setObsolete(obsolete As Boolean)
End Interface
