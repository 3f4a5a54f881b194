' Manages the two marker rows that list mode adds to the data, and the grid's selection behaviour.
' addRows appends an entry row and a separator row with marker values in the filter column.
' initGrid sets their heights in the grid, and CDataSourceListe removes them later through the
' references kept here. Selection handling keeps row 0, which is the entry row once sorted first,
' editable cell by cell, while every other row is read-only and selected as a whole.
Imports System
Imports System.Data
Imports System.Linq
Imports System.Xml.Linq
Imports System.Windows.Forms

#If MYSPREAD <> 1 Then
'manip le dataset et le grid

Public Class CRow

#Region "gestion ajout/suppression des lignes entetes"
    Private m_rowPrincipale As DataRow
    Private m_rowSecondaire As DataRow
    Private m_gb As CGridBinder2
    Private WithEvents m_grid As DataGridView
    Private flagRowChanged As Boolean = False

    Public Sub New(gb As CGridBinder2)
        m_gb = gb
        m_grid = m_gb.Grid
    End Sub

    Public Sub addRows(value As DataSet)
        ' The filter column must already exist, because the marker values are stored in it.
        If Not value.Tables(0).Columns.Contains(CConst.colFiltre) Then Throw New Exception("CRow.addRows: pas encore de colonne filtre")

        Dim entryRow As DataRow = value.Tables(0).NewRow()
        entryRow(CConst.colFiltre) = CConst.rowPrincipaleValue
        value.Tables(0).Rows.Add(entryRow)

        ' The references are kept so getDataSource can remove exactly these rows.
        m_rowPrincipale = entryRow

        Dim separatorRow As DataRow = value.Tables(0).NewRow()
        separatorRow(CConst.colFiltre) = CConst.rowSecondaireValue
        value.Tables(0).Rows.Add(separatorRow)
        m_rowSecondaire = separatorRow
    End Sub

    Public Sub initGrid()
        'ajuste la hauteur des lignes d'entête : la principale est agrandie, la secondaire réduite
        For Each row As DataGridViewRow In m_gb.Grid.Rows
            ' Data rows have DBNull in the filter column and keep their height; only the marker
            ' values 20 and 19 change a row's height.
            If TypeOf (CType(row.DataBoundItem, DataRowView).Row(CConst.colFiltre)) Is DBNull Then Continue For

            Dim flagType As Integer = CType(CType(row.DataBoundItem, DataRowView).Row(CConst.colFiltre), Integer)

            If flagType = CConst.rowPrincipaleValue Then
                row.Height = 30
            ElseIf flagType = CConst.rowSecondaireValue Then
                row.Height = 2
            End If
        Next
    End Sub

    Private Sub m_grid_SelectionChanged(sender As Object, e As EventArgs) Handles m_grid.SelectionChanged
        ' Changing SelectionMode and selecting cells raise SelectionChanged again; the flag makes
        ' those nested calls return immediately.
        If flagRowChanged Then Exit Sub
        flagRowChanged = True
        If Not m_grid.CurrentRow Is Nothing Then
            If (m_grid.CurrentRow.Index = 0) Then
                m_grid.SelectionMode = DataGridViewSelectionMode.CellSelect
                m_grid.ReadOnly = False
                m_grid.CurrentRow.ReadOnly = False
                ' The cell under the mouse is selected; HitTest gives column -1 when the pointer
                ' is not over a column, and then no cell is selected.
                Dim p As System.Drawing.Point = m_grid.PointToClient(Cursor.Position)
                Dim hti As DataGridView.HitTestInfo = m_grid.HitTest(p.X, p.Y)
                Dim currentCol As Integer = hti.ColumnIndex
                If Not currentCol = -1 Then
                    m_grid.CurrentRow.Cells(currentCol).Selected = True
                End If
            Else
                m_grid.SelectionMode = DataGridViewSelectionMode.FullRowSelect
                m_grid.ReadOnly = True
                m_grid.CurrentRow.Selected = True
            End If
            ' Whichever row was chosen, every row is then made read-only except row 0.
            For Each row As DataGridViewRow In m_grid.Rows
                row.ReadOnly = True
            Next
            m_grid.Rows(0).ReadOnly = False
        End If
        flagRowChanged = False
    End Sub

    Public ReadOnly Property RowPrincipale As DataRow
        Get
            Return m_rowPrincipale
        End Get
    End Property
    Public ReadOnly Property RowSecondaire As DataRow
        Get
            Return m_rowSecondaire
        End Get
    End Property
#End Region

End Class
#End If
