''' <summary>
''' Settings of a CMLRowManager: the column of the lines table that holds each line's rank.
''' </summary>
Public Class CMLConfig
    Private m_rangColumnName As String

    Public Property RangColumnName() As String
        Get
            Return m_rangColumnName
        End Get
        Set(ByVal value As String)
            m_rangColumnName = value
        End Set
    End Property
End Class
