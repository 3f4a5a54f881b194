''' <summary>
''' Describes one rejected price by part number, column and raw value, with a one-line ToString.
''' </summary>
Public Class CInvalidPrice


    Public Property PN As String
    Public Property Column As String
    Public Property Value As String

    Public Overrides Function ToString() As String
        Return "PN: " & PN & " -- Col: " & Column & " -- Value: " & Value
    End Function
End Class
