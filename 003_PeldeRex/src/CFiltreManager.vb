' Sets up list-mode filtering. Columns switch to programmatic sorting, and rows are sorted by
' filter marker descending so the entry row becomes row 0. The filter is reapplied whenever an
' edit ends in row 0, and the handler is removed before it is added so repeated init calls keep a
' single subscription.
Imports System
Imports System.Windows.Forms
Public Class CFiltreManager

    Private m_gb As CGridBinder2
    Private m_filtre As CFiltre

    Public Sub New(gb As CGridBinder2)
        m_gb = gb
        m_filtre = New CFiltre(m_gb)
    End Sub

    Public Sub init()
        For Each col As DataGridViewColumn In m_gb.Grid.Columns
            col.SortMode = DataGridViewColumnSortMode.Programmatic
        Next

        m_gb.Bind.Sort = CConst.colFiltre & " desc"
        m_gb.DataSource.Row.initGrid()

        RemoveHandler m_gb.Grid.CellEndEdit, AddressOf runFiltre
        AddHandler m_gb.Grid.CellEndEdit, AddressOf runFiltre
    End Sub

    Private Sub runFiltre(sender As Object, e As DataGridViewCellEventArgs)
        If e.RowIndex <> 0 Then Exit Sub
        m_filtre.applyFiltre(m_gb.Grid.Rows(0))
    End Sub


End Class
