' Lets the user choose which sheet column holds descriptions and stores that choice on the shared
' import object. On entry it binds the raw dataset to the grid, preselects the stored column on
' the current row, tints that row and numbers the row headers. Selection changes record the column
' in m_col and show its name. AllowNext commits the column only if it differs from the part-number
' column. m_chargement is raised in AllowNext so that selection events fired while leaving are
' ignored, and lowered again on entry or on refusal.
Option Explicit On
Imports SPM_Core.Module1
Imports System.Windows.Forms
Imports SPM_Core
Public Class usr_PNImport_description
    ''' <summary>
    ''' m_col is the column chosen so far; it reaches m_obj.ColDESCIndex only when AllowNext accepts
    ''' it.
    ''' </summary>
    Dim m_col As Integer, m_row As Integer
    Dim m_obj As CWiz_importObject_PNImport
    Private m_chargement As Boolean = False

    Private Sub usr_PNImport_description_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' m_obj is set only at Load, so EnterFromNext and AllowNext depend on Load having run
        ' first.
        m_obj = CType(m_process.DataObject, CWiz_importObject_PNImport)
    End Sub

    Public Overrides Sub EnterFromNext()
        m_chargement = False
        m_col = m_obj.ColDESCIndex
        m_row = m_obj.rowIndex

        Dim ds As DataSet = m_obj.DtsRaw
        bind.DataSource = ds
        bind.DataMember = ds.Tables(0).TableName
        grid.DataSource = bind
        grid.ClearSelection()

        ' Shows the stored column as preselected, if the sheet has it, and highlights the row at
        ' rowIndex.
        If m_col < grid.ColumnCount Then grid.Rows(m_row).Cells(m_col).Selected = True
        grid.Rows(m_obj.rowIndex).DefaultCellStyle.BackColor = Drawing.Color.LightSteelBlue

        Dim i As Integer
        For i = 0 To grid.RowCount - 1
            ' Row headers are 1-based: row 0 shows "1".
            Dim text As String = CStr(i + 1)
            grid.Rows(i).HeaderCell.Value = text
        Next
    End Sub

    Private Sub grid_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grid.SelectionChanged
        If m_chargement Then Exit Sub
        Try
            ' An empty selection makes this index fail, and the empty Catch then leaves m_col and
            ' the text box unchanged.
            m_col = grid.SelectedCells(0).ColumnIndex
            Dim Name As String = grid.Columns(grid.SelectedCells(0).ColumnIndex).Name
            TBX_DESCColumn.Text = "[" & Name & "]"
        Catch ex As Exception

        End Try
    End Sub


    Public Overrides ReadOnly Property LeftName() As String
        Get
            Return "Description"
        End Get
    End Property

    Public Overrides Function AllowNext() As Boolean
        m_chargement = True
        EP.Clear()
        ' Refuses an empty selection or a column equal to ColPNIndex, e.g. PN at column 0 and the
        ' user picks column 0.
        If m_col <> m_obj.ColPNIndex AndAlso grid.SelectedCells.Count > 0 Then
            m_obj.ColDESCIndex = m_col
            Return True
        Else
            EP.SetError(TBX_DESCColumn, "This column has been already selected in an other step")
            m_chargement = False
            Return False
        End If
    End Function

    Public Overrides Sub EnterFromBack()
        m_chargement = False
    End Sub
End Class
