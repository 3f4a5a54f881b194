' Lets the user say whether imported part numbers are repairable: not repairable, repairable, or
' read per row from a column of the raw import sheet. The shared import object from m_process is
' both the grid's data source and the place where the choice is stored, as FlgReparable and
' colReparable. The radio buttons only show or hide the grid, label and text box. The choice is
' written to the import object only in AllowNext.
Imports DRADEREX_Wizard
Imports DRADEREX_DBTools

Public Class usr_PNImport_reparable

    Private m_row As Integer
    Private m_col As Integer

    Private m_obj As CWiz_importObject_PNImport

    Private m_chargement As Boolean = False
    Private m_bind As CBindingSourceNotSortable = New CBindingSourceNotSortable
    ''' <summary>
    ''' Set by a cell click and cleared by EnterFromBack. AllowNext reads a new column only while
    ''' this is True; otherwise it keeps a colReparable stored on an earlier pass.
    ''' </summary>
    Private m_change As Boolean = False

    Private Sub usr_PNImport_reparable_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        grid.Visible = False
        LBL.Enabled = False
        LBL.Visible = False
        RB_Noreparable.Checked = True

        ' m_obj is set only here, so the automatic-mode handler, which reads m_obj.rowIndex, needs
        ' this line to have run before it fires.
        m_obj = m_process.DataObject

        m_bind.DataSource = m_obj.DtsRaw
        m_bind.DataMember = m_obj.DtsRaw.Tables(0).TableName
        grid.DataSource = m_bind
        TBX_ReparableColonne.ReadOnly = True
    End Sub

    Public Overrides ReadOnly Property LeftName() As String
        Get
            Return "Repairable"
        End Get
    End Property

    Private Sub grid_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grid.CellMouseClick
        Dim lColName As String
        ' A mouse click selects the clicked cell, so SelectedCells(0) gives that cell's column.
        ' Only the column name is shown here, while AllowNext stores the column index.
        lColName = grid.Columns.Item(grid.SelectedCells(0).ColumnIndex).Name
        TBX_ReparableColonne.Text = lColName
        m_change = True
    End Sub

    ''' <summary>
    ''' Returns False when column mode has no column; otherwise writes the choice to m_obj. colReparable 0 means no column, and
    ''' the confirmation step then skips validation.
    ''' </summary>
    Public Overrides Function AllowNext() As Boolean
        AllowNext = True

        EP.Clear()

        If RB_Noreparable.Checked = True Then
            m_obj.FlgReparable = False
            m_obj.colReparable = 0
        End If

        If RB_Reparable.Checked = True Then
            m_obj.FlgReparable = True
            m_obj.colReparable = 0
        End If

        If RB_ReparableAuto.Checked = True Then
            ' Index 0 is refused because colReparable 0 already means no column. Example: clicking
            ' a cell in the third column stores 2, while clicking one in the first column leaves
            ' m_change True and falls through to the error below.
            If m_change = True AndAlso grid.SelectedCells(0).ColumnIndex > 0 Then
                Dim lColName As String
                lColName = grid.Columns.Item(grid.SelectedCells(0).ColumnIndex).Name

                Dim dts As DataSet = CType(Process.DataObject, CWiz_importObject_PNImport).DtsRaw
                m_obj.colReparable = grid.SelectedCells(0).ColumnIndex
            ElseIf m_change OrElse m_obj.colReparable = 0 Then
                EP.SetError(TBX_ReparableColonne, "Select a cell of the repairable column; the first column cannot be used.")
                AllowNext = False
            End If
        End If
    End Function

    Public Overrides Sub onGoNext()


    End Sub

    Public Overrides Sub EnterFromBack()
        MyBase.EnterFromBack()
        ' Clearing the flag makes AllowNext keep the column chosen before, unless the user clicks
        ' a cell again.
        m_change = False

    End Sub

    Private Sub RB_NoReparable_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_Noreparable.CheckedChanged
        grid.Visible = False
        LBL.Enabled = False
        LBL.Visible = False
        TBX_ReparableColonne.Enabled = False

    End Sub

    Private Sub RB_Reparable_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_Reparable.CheckedChanged
        grid.Visible = False
        LBL.Enabled = False
        LBL.Visible = False
        TBX_ReparableColonne.Enabled = False
    End Sub

    Private Sub RB_ReparableAuto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_ReparableAuto.CheckedChanged
        grid.Visible = True
        LBL.Enabled = True
        LBL.Visible = True
        TBX_ReparableColonne.Enabled = True

        ' Colours the row at m_obj.rowIndex in the raw sheet. CheckedChanged also fires when this
        ' button loses its check, so the colour is applied then too.
        grid.Rows(m_obj.rowIndex).DefaultCellStyle.BackColor = Color.LightSteelBlue


    End Sub
End Class
