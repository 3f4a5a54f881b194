''' <summary>
''' Holds one column name, set by the constructor and changeable afterwards through Name.
''' </summary>
Public Class CColumnInfos
    Public Sub New(name As String)
        Me.Name = name
    End Sub
    Private m_name As String
    Public Property Name() As String
        Get
            Return m_name
        End Get
        Set(value As String)
            m_name = Value
        End Set
    End Property
End Class
