''' <summary>
''' Converts values for hand-built SQL text: ConvertDBNull swaps DBNull for a fallback, and
''' ValueToDbString renders a literal.
''' </summary>
<System.Serializable()> Public Class CConvert
    Public Function ConvertDBNull(ByVal Valeur As Object, Optional ByVal Chaine As Object = Nothing) As Object
        If TypeOf Valeur Is DBNull Then
            Return Chaine
        End If
        Return Valeur
    End Function

    Public Shared Function ValueToDbString(ByVal value As Object, Optional ByVal ToConvertNull As Object = Nothing) As String
        If value IsNot Nothing AndAlso ((TypeOf value Is String AndAlso value IsNot ToConvertNull) OrElse Not (value = ToConvertNull)) Then
            ' Dates become 'yyyyMMdd HH:mm:ss' in the invariant culture, strings are quoted with
            ' apostrophes doubled (l'avion becomes 'l''avion'), numbers use invariant formatting
            ' (1.5 stays 1.5), and Nothing gives NULL.
            If TypeOf value Is Date Then Return "'" + CDate(value).ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) + "'"
            If TypeOf value Is String Then
                Return "'" + value.ToString().Replace("'", "''") + "'"
            End If
            Return Convert.ToString(value, System.Globalization.CultureInfo.InvariantCulture)
        End If
        Return "NULL"
    End Function
End Class
