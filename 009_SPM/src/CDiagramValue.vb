''' <summary>
''' Holds one pie slice, its fill colour and its Decimal share, which the pie control reads as a
''' percentage where 100 fills the circle.
''' </summary>
Public Class CDiagramValue
    Public Property Color() As Color
        Get
            Return m_color
        End Get
        Set(ByVal value As Color)
            m_color = value
        End Set
    End Property
    Private m_color As Color
    Public Property Value() As Decimal
        Get
            Return m_value
        End Get
        Set(ByVal newValue As Decimal)
            m_value = newValue
        End Set
    End Property
    Private m_value As Decimal

End Class
