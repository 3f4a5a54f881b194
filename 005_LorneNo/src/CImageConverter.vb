' Convert hands each bound value to the supplied IImageTranslatorWPF's getImage, together with the
' spread id and column name captured at construction, and returns the string it produces. Binding
' therefore works in one direction only.
Imports System.Windows.Data

Public Class CImageConverter
    Implements IValueConverter

    Private m_idSpread As Integer
    Private m_it As IImageTranslatorWPF
    Private m_colName As String

    Sub New(ByVal idspread As Integer, ByVal it As IImageTranslatorWPF, ByVal columnName As String)
        m_idSpread = idspread
        m_it = it
        m_colName = columnName
    End Sub

    Function Convert(ByVal value As Object, ByVal targetType As System.Type, ByVal parameter As Object, ByVal culture As System.Globalization.CultureInfo) As Object Implements System.Windows.Data.IValueConverter.Convert
        Return m_it.getImage(m_idSpread, m_colName, value)
    End Function

    Function ConvertBack(ByVal value As Object, ByVal targetType As System.Type, ByVal parameter As Object, ByVal culture As System.Globalization.CultureInfo) As Object Implements System.Windows.Data.IValueConverter.ConvertBack
        ' Writing a value back through this converter always throws.
        Throw New System.NotImplementedException
    End Function
End Class
