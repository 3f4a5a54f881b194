' ICommand that hands Execute and CanExecute to the delegates given at construction. Without a
' canExecute predicate, the command can always execute.
Imports System.Windows.Input

Public Class RelayCommand
    Implements ICommand

    Private m_execute As Action(Of Object)
    Private m_canExecute As Predicate(Of Object)

    Public Sub New(execute As Action(Of Object))
        Me.New(execute, Nothing)
    End Sub

    Public Sub New(execute As Action(Of Object), canExecute As Predicate(Of Object))
        ' Execute is required, so a null delegate fails at construction rather than at first use.
        If execute Is Nothing Then Throw New ArgumentNullException("execute")
        m_execute = execute
        m_canExecute = canExecute
    End Sub

    Public Function CanExecute(parameter As Object) As Boolean Implements ICommand.CanExecute
        If m_canExecute Is Nothing Then
            Return True
        Else
            Return m_canExecute(parameter)
        End If
    End Function

    Public Event CanExecuteChanged As EventHandler Implements ICommand.CanExecuteChanged

    Public Sub Execute(parameter As Object) Implements ICommand.Execute
        m_execute(parameter)
    End Sub
End Class
