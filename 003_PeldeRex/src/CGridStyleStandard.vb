' Standard style: on top of the base settings it only turns off multi-selection.
Imports System.Windows.Forms
Public Class CGridStyleStandard
    Inherits CGridStyle
    Public Sub New(ByVal grid As DataGridView)
        MyBase.New(grid)
    End Sub

    Protected Overrides Sub applyStyle()
        Me.m_grid.MultiSelect = False

    End Sub
End Class
