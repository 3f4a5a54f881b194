''' <summary>
''' Exposes a _CPrefManager property and InitColumns; neither stores nor changes any state.
''' </summary>
Public Class _CColumnManager

    Public Property _CPrefManager() As _CPrefManager
        Get
        End Get
        Set(ByVal value As _CPrefManager)
        End Set
    End Property

    Public Sub InitColumns()

    End Sub

End Class
