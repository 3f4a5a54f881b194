Option Strict Off
Option Explicit On 

Partial Public Class MDI
    Inherits System.Windows.Forms.Form

End Class
