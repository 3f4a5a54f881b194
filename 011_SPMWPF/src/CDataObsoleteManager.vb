''' <summary>
''' Holds a notifying Visibility flag for an obsolete-data indicator. The flag starts Hidden, and
''' setDataObsolete switches it to Visible.
''' </summary>
Public Class CDataObsoleteManager
    Implements System.ComponentModel.INotifyPropertyChanged

    Public Sub New()
        m_IsDataObsolete = Windows.Visibility.Hidden
    End Sub
    Private Sub pr(name As String)
        RaiseEvent PropertyChanged(Me, New ComponentModel.PropertyChangedEventArgs(name))
    End Sub
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    Public Sub setDataObsolete()
        Me.IsDataObsolete = Windows.Visibility.Visible
    End Sub

    Private m_IsDataObsolete As Windows.Visibility
    Public Property IsDataObsolete As Windows.Visibility
        Get
            Return m_IsDataObsolete
        End Get
        Set(value As Windows.Visibility)
            ' Because unchanged values are skipped, repeated setDataObsolete calls raise
            ' PropertyChanged only the first time.
            If m_IsDataObsolete = value Then Return
            m_IsDataObsolete = value
            pr("IsDataObsolete")
        End Set
    End Property

End Class
