' Declares an untyped ArrayList and a Boolean flag starting True, shared by every MDI instance.
Partial Public Class MDI
    Inherits System.Windows.Forms.Form
    Public Shared DocumentsInfos As New ArrayList
    Public Shared RefreshDocInfos As Boolean = True

#Region "Menus"

#Region "Accounting"

#End Region

#End Region

End Class
