Partial Public Class FRM_Liste
    Inherits System.Windows.Forms.Form

#Region "Declaration"

#End Region

End Class
