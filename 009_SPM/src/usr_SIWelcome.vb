''' <summary>
''' Supplies the caption "Welcome" through LeftName and always returns True from AllowNext.
''' </summary>
Public Class usr_SIWelcome

    Public Overrides ReadOnly Property LeftName() As String
        Get
            Return "Welcome"
        End Get
    End Property

    Public Overrides Function AllowNext() As Boolean
            Return True
    End Function

End Class
