''' <summary>
''' _CFiltre subclass whose Init is empty and whose getFiltre returns Nothing.
''' </summary>
Public Class _CFiltreStandard
    Inherits _CFiltre

    Public Overrides Function getFiltre() As String
    End Function

    Public Overrides Sub Init()

    End Sub

End Class
