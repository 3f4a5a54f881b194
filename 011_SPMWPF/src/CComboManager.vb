''' <summary>
''' Exposes the rows of a DataTable as a WPF collection view for a combo box, with a Selected row
''' that raises change notification. The stored selection is brought in step with the view both
''' through the Selected setter and whenever View is read.
''' </summary>
Public Class CComboManager
    Implements System.ComponentModel.INotifyPropertyChanged

    Protected Sub OnPropertyChanged(prop As String)
        RaiseEvent PropertyChanged(Me, New ComponentModel.PropertyChangedEventArgs(prop))
    End Sub

    Private m_view As System.ComponentModel.ICollectionView
    Private m_selected As DataRow
    Public Sub New(tba As DataTable)
        Dim lstElems As New List(Of DataRow)
        For Each row As System.Data.DataRow In tba.Rows
            lstElems.Add(row)
        Next
        m_view = System.Windows.Data.CollectionViewSource.GetDefaultView(lstElems)
        ' On a new view the current item is the first row, or Nothing when the table has no rows.
        Me.Selected = DirectCast(m_view.CurrentItem, DataRow)
    End Sub
    Public ReadOnly Property View As System.ComponentModel.ICollectionView
        Get
            ' This resync is silent, because it writes the field directly and raises no
            ' PropertyChanged.
            m_selected = DirectCast(m_view.CurrentItem, DataRow)
            Return m_view
        End Get
    End Property
    Public Overridable Property Selected As DataRow
        Get
            Return m_selected
        End Get
        Set(value As DataRow)
            m_selected = value
            OnPropertyChanged("Selected")
        End Set
    End Property

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
End Class
