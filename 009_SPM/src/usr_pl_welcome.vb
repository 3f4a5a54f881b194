' Opening wizard step named "Welcome". AllowNext returns True, so Next is never blocked.
Imports DRADEREX_Wizard
Public Class usr_pl_welcome
    Inherits DRADEREX_Wizard.USR_Wizard

    Public Overrides ReadOnly Property LeftName() As String
        Get
            Return "Welcome"
        End Get
    End Property

    Public Overrides Function AllowNext() As Boolean
        Return True
    End Function

End Class
