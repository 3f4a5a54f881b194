''' <summary>
''' Concrete _CGridBinder2Strat that adds nothing and inherits the base's empty members unchanged.
''' </summary>
Public Class _CGridBinder2Strat_Liste
    Inherits _CGridBinder2Strat

End Class
