' Wizard page that shows the raw imported data in a grid so the user can pick the cell where part
' numbers start. The picked row and column are written straight into the shared
' CWiz_StockImportObject, so other pages see the choice. On entry the stored position is selected
' again. The m_chargement flag is set in onGoNext and cleared on entry, so selection events that
' fire after leaving the page cannot overwrite the stored indices. Next stays disabled until a
' cell is selected.
Imports DRADEREX_Wizard
Public Class usr_SIPN
    Inherits USR_Wizard

    Private m_row As Integer
    Private m_col As Integer
    Private m_obj As CWiz_StockImportObject
    Private m_chargement As Boolean = False

    Private Sub usr_SIPN_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        m_obj = DirectCast(m_process.DataObject, CWiz_StockImportObject)
        Dim dts As DataSet = m_obj.DtsRaw
        bind.DataSource = dts
        bind.DataMember = dts.Tables(0).TableName
        Me.grid.DataSource = bind
    End Sub

    Public Overrides Sub EnterFromNext()

        m_chargement = False
        m_row = m_obj.rowIndex
        m_col = m_obj.ColIndex

        Me.grid.ClearSelection()

        ' A negative stored row means nothing was chosen yet, so no cell is selected; the column
        ' index is not checked.
        If m_row >= 0 Then
            Me.grid.Rows(m_row).Cells(m_col).Selected = True
        End If

        For i = 0 To Me.grid.RowCount - 1
            ' Row headers are 1-based so they match the label built in grid_SelectionChanged; grid
            ' row 0 shows "1".
            Dim txt As String = i + 1
            Me.grid.Rows(i).HeaderCell.Value = txt
        Next

    End Sub

    Public Overrides Function AllowNext() As Boolean
        Return Me.grid.SelectedCells.Count > 0
    End Function

    Private Sub grid_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grid.SelectionChanged

        ' True only between onGoNext and the next entry, so the stored position stays as it was
        ' when the page was left.
        If m_chargement Then Exit Sub

        ' Any exception, for example when SelectedCells is empty after ClearSelection, is
        ' swallowed and the stored indices are left unchanged.
        Try
            m_obj.rowIndex = Me.grid.SelectedCells(0).RowIndex
            m_obj.ColIndex = Me.grid.SelectedCells(0).ColumnIndex

            Dim letter As String = grid.Columns(grid.SelectedCells(0).ColumnIndex).Name
            ' Builds a spreadsheet-style reference from the column name and the 1-based row, e.g.
            ' column "B" with RowIndex 4 gives "[B5]".
            Me.TextBox1.Text = "[" & letter & (Me.grid.SelectedCells(0).RowIndex + 1).ToString & "]"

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
        m_row = Me.m_obj.rowIndex
        m_col = Me.m_obj.ColIndex

    End Sub

    Public Overrides Sub EnterFromBack()
        m_chargement = False
    End Sub

End Class
