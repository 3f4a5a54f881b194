''' <summary>
''' Collects pie slices in insertion order. addValue wraps a colour and a percentage in a
''' CDiagramValue, and Values returns the live list itself.
''' </summary>
Public Class CDiagram
    Private m_values As New Generic.List(Of CDiagramValue)
    Public ReadOnly Property Values() As Generic.List(Of CDiagramValue)
        Get
            Return m_values
        End Get
    End Property
    Public Sub addValue(ByVal color As Color, ByVal value As Decimal)
        Dim v As New CDiagramValue
        v.Color = color
        v.Value = value
        m_values.Add(v)
    End Sub
End Class
