' Shows or collapses an element depending on whether a bound numeric code matches the case named
' by the converter parameter. REQ matches 0, RRQ matches 1 and EXC matches 2, and every unmatched
' combination falls through to Collapsed.
Imports System
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Data

Public Class CCustomerInvoiceTabVisibilityConverter
    Implements IValueConverter

    Public Function Convert(ByVal value As Object, ByVal targetType As Type, ByVal parameter As Object, ByVal culture As System.Globalization.CultureInfo) _
        As Object Implements IValueConverter.Convert

        ' The binding must supply a parameter, because calling ToString on Nothing throws.
        Select Case parameter.ToString()
            Case "REQ"
                ' Only REQ treats a database null as a match, so a null code shows the REQ element
                ' and hides the other two. For example, the value 1 shows the RRQ element, while
                ' with REQ it reaches the final Collapsed.
                If TypeOf value Is DBNull Then
                    Return Visibility.Visible
                End If
                If value = 0 Then
                    Return Visibility.Visible
                End If
            Case "RRQ"
                If TypeOf value Is DBNull Then
                    Return Visibility.Collapsed
                End If
                If value = 1 Then
                    Return Visibility.Visible
                End If
            Case "EXC"
                If TypeOf value Is DBNull Then
                    Return Visibility.Collapsed
                End If
                If value = 2 Then
                    Return Visibility.Visible
                End If
        End Select
        Return Visibility.Collapsed
    End Function

    Public Function ConvertBack(ByVal value As Object, ByVal targetType As Type, ByVal parameter As Object, ByVal culture As System.Globalization.CultureInfo) _
        As Object Implements IValueConverter.ConvertBack
    End Function
End Class
