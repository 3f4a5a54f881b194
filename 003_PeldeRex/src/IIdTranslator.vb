' Contract that returns an associated field string for a column, tag and target column.
Imports System
Imports System.Data
Public Interface IIdTranslator
    Function getAssociatedField(ByVal colName As String, ByVal tag As String, ByVal targetCol As String, ByRef dtrow As DataRow) As String

End Interface
