' Maps a spread id, column name and cell value to an image string.
Option Explicit On
Option Strict On
Public Interface IImageTranslatorWPF
    Function getImage(ByVal idSpread As Integer, ByVal ColumnName As String, ByVal value As Object) As String
End Interface
