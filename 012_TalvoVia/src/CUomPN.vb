''' <summary>
''' Keeps the reference id passed to its constructor; the UOMs property getter returns Nothing.
''' </summary>
Public Class CUomPN

    Private m_idRef As Integer
    Private m_datas As Dataset_Simple

    Public Sub New(idRef As Integer)
        m_idRef = idRef
    End Sub

    Public ReadOnly Property UOMs As Dataset_Simple
        Get
        End Get
    End Property

End Class
