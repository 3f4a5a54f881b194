Imports System.ComponentModel
Imports Microsoft.Windows.Controls
Imports LorneNo

Public MustInherit Class ViewModelBase
    ' Implémente INotifyPropertyChanged
    ' Remarque : Ce code se trouve dans le fichier de classe de base de plate-forme souvent utilisé de MVVM. 
    Implements INotifyPropertyChanged
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    Protected Overridable Sub OnPropertyChanged(propertyName As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
    End Sub
    ''' <summary>
    ''' Every view-model construction runs the helper init, and derived classes get it through the
    ''' base constructor.
    ''' </summary>
    Public Sub New()
        'hack to be able to set the binding context of a grid on a spread programatically
        DataGridContextHelper.init()
    End Sub
    ''' <summary>
    ''' Empty unless a derived class overrides it.
    ''' </summary>
    Public Overridable ReadOnly Property DisplayName As String
        Get
            Return ""
        End Get
    End Property

    Private m_displayName As String

    ''' <summary>
    ''' Both initGrid overloads do nothing here; derived classes override the one they use.
    ''' </summary>
    Public Overridable Sub initGrid(grid As Microsoft.Windows.Controls.DataGrid)

    End Sub
    Public Overridable Sub initGrid()

    End Sub
   
End Class
