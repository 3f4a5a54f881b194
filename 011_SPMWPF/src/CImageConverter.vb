' Picks an image resource path for a bound number by range, for use as an icon source.
Imports System
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Data

Public Class CImageConverter
    Implements IValueConverter

    Public Function Convert(ByVal value As Object, ByVal targetType As Type, ByVal parameter As Object, ByVal culture As System.Globalization.CultureInfo) _
        As Object Implements IValueConverter.Convert
        ' The tests run in order, so each branch only sees values above the previous bound. For
        ' example, 10 fails the first two tests and gets the third image.
        If value < 0 Then
            Return ("/SPM_WPF;component/_Images/offer_1_16.png")
        ElseIf value <= 7 Then
            Return ("/SPM_WPF;component/_Images/bomb_16.png")
        ElseIf value <= 15 Then
            Return ("/SPM_WPF;component/_Images/bomb(small) copy.png")
        ElseIf value <= 31 Then
            Return ("/SPM_WPF;component/_Images/bomb very small.png")
        End If
    End Function

    Public Function ConvertBack(ByVal value As Object, ByVal targetType As Type, ByVal parameter As Object, ByVal culture As System.Globalization.CultureInfo) _
        As Object Implements IValueConverter.ConvertBack
    End Function
End Class
