' Lets XAML attach an ICommand to a Selector that runs when the selector is about to lose keyboard
' focus. Setting the attached property triggers the change callback, which subscribes a shared
' handler when a command is first set and unsubscribes it when the command is cleared. At event
' time the handler reads the command back from the element and executes it with the element as
' parameter.
Imports System.Windows.Controls
Imports System.Windows.Controls.Primitives
Imports System.Windows
Imports System.Windows.Input

Public Class CSelectionBehavior
    Public Shared PreviewLostKeyboardFocusProperty As DependencyProperty =
       DependencyProperty.RegisterAttached("PreviewLostKeyboardFocus", _
                                           GetType(ICommand),
                                           GetType(CSelectionBehavior), _
                                           New UIPropertyMetadata(AddressOf previewLostKeyboardFocusChanged))


    Public Shared Sub SetPreviewLostKeyboardFocus(ByVal target As DependencyObject, ByVal value As ICommand)
        target.SetValue(PreviewLostKeyboardFocusProperty, value)
    End Sub

    Public Shared Sub previewLostKeyboardFocusChanged(ByVal target As DependencyObject, ByVal e As DependencyPropertyChangedEventArgs)
        Dim selector As Selector = CType(target, Selector)
        If selector Is Nothing Then
            Throw New InvalidOperationException("This behavior can be attached to Selector item only.")
        End If

        If e.NewValue IsNot Nothing AndAlso e.OldValue Is Nothing Then
            ' Only the change from no command to a command subscribes, so swapping one command for
            ' another adds no second handler, and the handler still runs whichever command is
            ' current.
            AddHandler selector.PreviewLostKeyboardFocus, AddressOf DoPreviewLostKeyboardFocusChanged
        ElseIf e.NewValue Is Nothing AndAlso e.OldValue IsNot Nothing Then
            RemoveHandler selector.PreviewLostKeyboardFocus, AddressOf DoPreviewLostKeyboardFocusChanged
        End If
    End Sub

    Private Shared Sub DoPreviewLostKeyboardFocusChanged(ByVal sender As Object, ByVal e As KeyboardFocusChangedEventArgs)
        Dim dep As UIElement = CType(sender, UIElement)
        Dim cmd As ICommand = CType(dep.GetValue(PreviewLostKeyboardFocusProperty), ICommand)
        cmd.Execute(dep)
    End Sub
End Class
