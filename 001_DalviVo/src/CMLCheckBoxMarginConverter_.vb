''' <summary>
''' Holds a column name with a value, and separately turns a CMLRow into a WPF left margin that
''' grows by five units per row level, so deeper rows are indented further.
''' </summary>
Public Class CColNameValue
    Public colName As String
    Public value As Object
    Public Sub New(ByVal col As String, ByVal val As Object)
        colName = col
        value = val
    End Sub

End Class

Public Class CMLCheckBoxMarginConverter
    Implements System.Windows.Data.IValueConverter

    ''' <summary>
    ''' The value must be a CMLRow; a different type makes CType throw, and Nothing fails when Level
    ''' is read.
    ''' </summary>
    Public Function Convert(ByVal value As Object, ByVal targetType As System.Type, ByVal parameter As Object, ByVal culture As System.Globalization.CultureInfo) As Object Implements System.Windows.Data.IValueConverter.Convert

        Dim row As CMLRow = CType(value, CMLRow)
        Dim mar As Integer = 5
        ' The left margin is 5 * (Level - 1): level 0 gives -5, level 1 gives 0, level 3 gives 10.
        Dim j As Integer = mar - (mar * 2)
        j = j + (mar * row.Level)

        ' Only the left edge is indented; top, right and bottom stay zero.
        Return New System.Windows.Thickness(j, 0, 0, 0)

    End Function

    ''' <summary>
    ''' This converter is one-way, so binding back throws.
    ''' </summary>
    Public Function ConvertBack(ByVal value As Object, ByVal targetType As System.Type, ByVal parameter As Object, ByVal culture As System.Globalization.CultureInfo) As Object Implements System.Windows.Data.IValueConverter.ConvertBack
        Throw New System.NotSupportedException()
    End Function
End Class
