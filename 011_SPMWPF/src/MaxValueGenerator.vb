''' <summary>
''' Smallest power of ten at or above value, minimum 10: 250 gives 1000.
''' </summary>
Public Class MaxValueGenerator
    Public Shared Function getMaxValue(ByVal value As Integer) As Integer
        Return CInt(Math.Pow(10, Math.Max(Math.Ceiling(Math.Log10(value)), 1)))
    End Function
End Class
