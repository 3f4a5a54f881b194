''' <summary>
''' _CFiltre subclass whose getFiltre returns Nothing and whose Init does nothing.
''' </summary>
Public Class _CFiltreListe
    Inherits _CFiltre

    Public Overrides Function getFiltre() As String
    End Function

    Public Overrides Sub Init()

    End Sub

End Class
