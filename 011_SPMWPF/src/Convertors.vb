' Holds two binding converters, one that maps a stored user id to a check box state and back, and
' one that formats a date field for display.
Imports System.Windows.Data
Imports PeldeRex

Public Class BoolToIDConverter
    Implements IValueConverter

    Public Function Convert(ByVal value As Object, ByVal targetType As Type, ByVal parameter As Object, ByVal culture As System.Globalization.CultureInfo) _
    As Object Implements IValueConverter.Convert
        ' A database null, or any id of zero or less, reads as unchecked.
        If TypeOf value Is DBNull Then Return False
        If CInt(value) > 0 Then Return True
        Return False
    End Function

    Public Function ConvertBack(ByVal value As Object, ByVal targetType As Type, ByVal parameter As Object, ByVal culture As System.Globalization.CultureInfo) _
    As Object Implements IValueConverter.ConvertBack
        ' The round trip is lossy, because any positive id reads as checked but checking writes
        ' User.IDUser rather than the original id.
        If CBool(value) Then Return User.IDUser
        Return DBNull.Value
    End Function

End Class
Public Class DateConverter
    Implements IValueConverter

    Public Function ConvertBack(ByVal value As Object, ByVal targetType As System.Type, ByVal parameter As Object, ByVal culture As System.Globalization.CultureInfo) As Object Implements System.Windows.Data.IValueConverter.ConvertBack
        ' The edited value goes back to the source as it is, with no parsing.
        Return (value)
    End Function


    Public Function Convert(ByVal value As Object, ByVal targetType As System.Type, ByVal parameter As Object, ByVal culture As System.Globalization.CultureInfo) As Object Implements System.Windows.Data.IValueConverter.Convert
        If TypeOf value Is DBNull Then
            Return Nothing
        Else
            Return (CDate(value).ToString(DateFormat))
        End If

    End Function
End Class
