''' <summary>
''' Abstract base whose subclasses must implement Init and a string-returning getFiltre.
''' </summary>
Public MustInherit Class _CFiltre

    Public MustOverride Function getFiltre() As String

    Public MustOverride Sub Init()

End Class
