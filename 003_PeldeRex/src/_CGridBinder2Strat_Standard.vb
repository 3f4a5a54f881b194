''' <summary>
''' Concrete _CGridBinder2Strat with no members of its own, so it behaves exactly like the base.
''' </summary>
Public Class _CGridBinder2Strat_Standard
    Inherits _CGridBinder2Strat

End Class
