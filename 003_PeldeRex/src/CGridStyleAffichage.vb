' Display-only style: full-row, single selection on a read-only grid, set after the base settings.
Imports System.Windows.Forms
Public Class CGridStyleAffichage
    Inherits CGridStyle

    Public Sub New(ByVal grid As DataGridView)
        MyBase.New(grid)
    End Sub
    Protected Overrides Sub applyStyle()
        Me.m_grid.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Me.m_grid.MultiSelect = False
        Me.m_grid.ReadOnly = True
    End Sub
End Class
