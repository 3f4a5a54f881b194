' Binds Boolean controls to an enum property. Each control passes an enum member name as its
' parameter and is checked when the property's text equals that name, ignoring case.
Imports System.Windows.Data
Imports System.Globalization
Public Class EnumBooleanConverter
    Implements IValueConverter

    Public Function Convert(ByVal value As Object, ByVal targetType As Type, ByVal parameter As Object, ByVal culture As CultureInfo) _
    As Object Implements IValueConverter.Convert

        If value Is Nothing OrElse parameter Is Nothing Then Return False

        Dim checkValue As String = value.ToString()
        Dim targetValue As String = parameter.ToString()

        Return checkValue.Equals(targetValue, StringComparison.InvariantCultureIgnoreCase)
    End Function

    Public Function ConvertBack(ByVal value As Object, ByVal targetType As Type, ByVal parameter As Object, ByVal culture As CultureInfo) _
    As Object Implements IValueConverter.ConvertBack

        If value Is Nothing OrElse parameter Is Nothing Then Return False

        Dim useValue As Boolean = CType(value, Boolean)
        Dim targetValue As String = parameter.ToString()

        ' Only a control being checked writes back, by parsing the parameter text into the target
        ' enum type, and an unknown name makes Enum.Parse throw.
        If useValue Then Return [Enum].Parse(targetType, targetValue)

        Return Nothing 'Essentiel pour éviter de passer constamment à modified
    End Function
End Class
