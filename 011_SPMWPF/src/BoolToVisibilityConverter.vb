' Maps a bound Boolean to Visibility for WPF bindings, where true gives Visible and false or a
' missing value gives Hidden.
Imports System
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Data

Public Class BoolToVisibilityConverter
    Implements IValueConverter


    Public Function Convert(ByVal value As Object, ByVal targetType As Type, ByVal parameter As Object, ByVal culture As System.Globalization.CultureInfo) _
        As Object Implements IValueConverter.Convert

        ' A missing value counts as false, so the element stays hidden but still takes up layout
        ' space.
        If value = Nothing Then Return Visibility.Hidden

        If value = False Then
            Return Visibility.Hidden
        Else
            Return Visibility.Visible
        End If
    End Function

    Public Function ConvertBack(ByVal value As Object, ByVal targetType As Type, ByVal parameter As Object, ByVal culture As System.Globalization.CultureInfo) _
        As Object Implements IValueConverter.ConvertBack

    End Function

End Class
