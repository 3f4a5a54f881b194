''' <summary>
''' A column whose values group the lines of a CMLGroupLevel.
''' </summary>
Public Class CMLGroupColumn
    Private m_columnName As String

    Public Sub New(ByVal columnName As String)
        m_columnName = columnName
    End Sub

    Public ReadOnly Property ColumnName() As String
        Get
            Return m_columnName
        End Get
    End Property
End Class

''' <summary>
''' A column computed on the group rows of a CMLGroupLevel.
''' </summary>
Public Class CMLCalcColumn
End Class
