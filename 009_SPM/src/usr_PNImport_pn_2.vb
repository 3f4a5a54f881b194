''' <summary>
''' A wizard page where the user picks the cell holding the part number in the raw imported data,
''' shown in a grid with 1-based row headers. On entry it restores the remembered row and column and
''' selects that cell. Each selection change writes the first selected cell's row and column back
''' into the shared data object. It also shows a reference built from the column name and the
''' 1-based row, so column "A" at row index 4 shows "[A5]". The page can only move on while a cell
''' is selected. m_chargement is set on leaving forward and cleared on entry, and while it is set
''' the selection handler ignores grid events.
''' </summary>
Public Class usr_PNImport_pn_2
    Private m_row As Integer
    Private m_col As Integer
    Private m_obj As CWiz_importObject_PNImport
    Private m_chargement As Boolean = False
    Private Sub usr_PNImport_pn_2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        m_obj = m_process.DataObject
    End Sub

    ''' <summary>
    ''' The stored cell is read before binding, because binding may raise SelectionChanged and
    ''' overwrite it. The stored cell is selected only if it exists in the first table.
    ''' </summary>
    Public Overrides Sub EnterFromNext()
        m_chargement = False
        m_row = m_obj.rowIndex
        m_col = m_obj.ColPNIndex

        Dim ds As DataSet = m_obj.DtsRaw
        bind.DataSource = ds
        bind.DataMember = ds.Tables(0).TableName
        grid.DataSource = bind


        grid.ClearSelection()
        If m_row >= 0 AndAlso m_row < grid.RowCount AndAlso m_col >= 0 AndAlso m_col < grid.ColumnCount Then
            grid.Rows(m_row).Cells(m_col).Selected = True
        End If

        Dim i As Integer
        Dim s As String
        For i = 0 To grid.RowCount - 1
            s = (i + 1)
            grid.Rows(i).HeaderCell.Value = s
        Next
    End Sub

    Public Overrides Function AllowNext() As Boolean
        Return grid.SelectedCells.Count > 0
    End Function

    Private Sub grid_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grid.SelectionChanged
        If m_chargement Then Return

        Try
            m_obj.rowIndex = grid.SelectedCells(0).RowIndex
            m_obj.ColIndex = grid.SelectedCells(0).ColumnIndex

            m_obj.ColPNIndex = grid.SelectedCells(0).ColumnIndex
            Dim s As String = grid.Columns(grid.SelectedCells(0).ColumnIndex).Name()
            TextBox1.Text = "[" & s & (grid.SelectedCells(0).RowIndex + 1).ToString & "]"
        Catch ex As Exception

        End Try

    End Sub
    Public Overrides ReadOnly Property LeftName() As String
        Get
            Return "Part Number"
        End Get
    End Property

    Public Overrides Sub onGoNext()
        m_chargement = True
        If m_row <> m_obj.rowIndex OrElse m_col <> m_obj.ColPNIndex Then
            m_row = m_obj.rowIndex

        End If

    End Sub

    Public Overrides Sub EnterFromBack()
        m_chargement = False
    End Sub


End Class
