' Wraps a date-time picker in a bindable SelectedDate property. The picker's change handler writes
' into the property, and the property's change callback writes back into the picker, so both stay
' in step.
#Region "Imports"
Imports System.Windows
#End Region

Public Class Usr_Date

#Region "Dependency property"

    Public Shared ReadOnly SelectedDateProperty As DependencyProperty =
        DependencyProperty.Register("SelectedDate", GetType(Date?), GetType(Usr_Date),
                                     New PropertyMetadata(AddressOf test))


    Public Property SelectedDate As Date?
        Get
            Return GetValue(SelectedDateProperty)
        End Get
        Set(ByVal value As Date?)
            SetValue(SelectedDateProperty, value)
        End Set
    End Property


#End Region

#Region "initialisation"

#End Region

#Region "Light Events"

    Private Sub DateTimePicker_ValueChanged(sender As System.Object, e As System.EventArgs)
        SelectedDate = dtp.Value
    End Sub
#End Region

#Region "Strong Events"
    ''' <summary>
    ''' WPF calls this on every SelectedDate change, including changes that came from the picker
    ''' itself.
    ''' </summary>
    Private Shared Sub test(o As DependencyObject, e As DependencyPropertyChangedEventArgs)
        CType(o, Usr_Date).dtp.Value = e.NewValue
    End Sub
#End Region
End Class
