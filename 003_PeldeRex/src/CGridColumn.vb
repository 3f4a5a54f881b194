' Wraps a grid column together with a sort order that starts as None.
Imports System.Windows.Forms
Public Class CGridColumn

    Private m_sortOrder As SortOrder = SortOrder.None
    Private m_gridColumn As DataGridViewColumn
    Public Sub New(col As DataGridViewColumn)
        m_gridColumn = col
    End Sub


End Class
