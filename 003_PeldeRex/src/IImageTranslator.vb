' Supplies a cell's image; CColumnManager uses it when formatting image columns.
Imports System
Imports System.Drawing
Imports System.Windows.Forms
Public Interface IImageTranslator
    Function getImage(idSpread As Integer, ColumnName As String, value As Object, cell As DataGridViewCell) As Image
End Interface
