''' <summary>
''' Has two public methods, isPrefAvailable and updateDescriptor, both with empty bodies and no
''' state.
''' </summary>
Public Class _CPrefManager

    Public Sub isPrefAvailable()

    End Sub

    Public Sub updateDescriptor()

    End Sub

End Class
