''' <summary>
''' Opening wizard page labelled Welcome; it never blocks moving to the next step.
''' </summary>
Public Class usr_PNImport_welcome_2

    Public Overrides ReadOnly Property LeftName() As String
        Get
            Return "Welcome"
        End Get
    End Property

    Public Overrides Function AllowNext() As Boolean
        Return True
    End Function
End Class
