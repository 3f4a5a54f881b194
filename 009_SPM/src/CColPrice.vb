''' <summary>
''' Pairs a column name with a minimum quantity, both changeable after construction; ToString shows
''' them for display, e.g. column "Q10" with minimum 10 gives "column : Q10  -  Min : 10".
''' </summary>
Public Class CColPrice

    Public Sub New(ByVal colName As String, ByVal minValue As Integer)
        m_columnName = colName
        m_minValue = minValue
    End Sub


    Public Property ColumnName As String
        Get
            Return m_columnName
        End Get
        Set(value As String)
            m_columnName = value
        End Set
    End Property
    Public Property MinValue As Integer
        Get
            Return m_minValue
        End Get
        Set(value As Integer)
            m_minValue = value
        End Set
    End Property

    Private m_columnName As String
    Private m_minValue As Integer

    Public Overrides Function ToString() As String
        Return "column : " & m_columnName & "  -  Min : " & MinValue.ToString
    End Function
End Class
