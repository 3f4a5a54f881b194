' Wizard step that decides where each imported line's batch number comes from: either no batch
' number at all, or a column the user picks in a grid of the raw import data. The
' CWiz_StockImportObject taken from the process on load holds the state shared with other steps:
' the chosen column in BNCol, the highlighted row in rowIndex, and the per-line Result entries
' that AllowNext fills. The radio buttons show or hide the grid, a cell click echoes the column
' name, and the entry handlers restore the earlier selection when the user returns.
Imports System.Windows.Forms

Public Class usr_SIBN
    Inherits AMS_Wizard.USR_Wizard
    Dim m_row, m_col As Integer
    Dim m_obj As CWiz_StockImportObject
    Dim m_chargement As Boolean = False
    Dim m_bind As New CBindingSourceNotSortable


#Region " constructor "
    ''' <summary>
    ''' Binds the grid through the non-sortable binding source to the first table of DtsRaw, so row
    ''' positions stay as loaded; the constant choice is checked first, which keeps the grid hidden
    ''' until the user switches to the column choice.
    ''' </summary>
    Private Sub usr_SIBN_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.grid.Visible = False
        LBL.Enabled = False
        LBL.Visible = False
        Me.RB_FamilyConstant.Checked = True
        '-----------------------------------------------------------------
        m_obj = m_process.DataObject
        '-----------------------------------------------------------------
        '  donnees du datagrid
        m_bind.DataSource = m_obj.DtsRaw
        m_bind.DataMember = m_obj.DtsRaw.Tables(0).TableName
        grid.DataSource = m_bind
        '--------------------------------------------------------------------------------------------
        TBX_CondColonne.ReadOnly = True
    End Sub
#End Region

#Region " Entrances "
    Public Overrides Sub EnterFromNext()
        ' A BNCol of 0 is what the constant choice stores, so only a column past the first one is
        ' reselected.
        If m_obj.BNCol > 0 Then
            grid.ClearSelection()
            grid.Rows(m_obj.rowIndex).Cells(m_obj.BNCol).Selected = True
        End If
    End Sub

#End Region

#Region " others "


    Private Sub RB_FamilyConstant_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RB_FamilyConstant.CheckedChanged

        Me.grid.Visible = False
        LBL.Enabled = False
        LBL.Visible = False
        Me.TBX_CondColonne.Enabled = False
    End Sub
    Private Sub RB_FamilyAuto_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RB_FamilyAuto.CheckedChanged

        Me.grid.Visible = True
        LBL.Enabled = True
        LBL.Visible = True
        Me.TBX_CondColonne.Enabled = True
        ' The row at rowIndex in the shared object is tinted so it stands out while a column is
        ' picked.
        grid.Rows(m_obj.rowIndex).DefaultCellStyle.BackColor = System.Drawing.Color.LightSteelBlue

    End Sub

    Public Overrides ReadOnly Property LeftName() As String
        Get
            Return "Batch Number"
        End Get
    End Property

    Private Sub grid_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grid.CellMouseClick
        ' Only the column of the first selected cell matters; the clicked row is ignored.
        Dim colname As String = grid.Columns(grid.SelectedCells(0).ColumnIndex).Name
        TBX_CondColonne.Text = colname

    End Sub


    Public Overrides Function AllowNext() As Boolean
        Dim result As Boolean = True
        Dim FamCode As String
        Dim fam As String
        EP.Clear()

        ' The constant choice means no batch number: BNCol is reset to 0 and every Result line
        ' loses its BN.
        If Me.RB_FamilyConstant.Checked Then
            m_obj.BNCol = 0
            For Each ligne As CImportPN In m_obj.Result
                ligne.BN = Nothing
            Next
        End If

        If Me.RB_FamilyAuto.Checked Then
            FamCode = grid.Columns(grid.SelectedCells(0).ColumnIndex).Name
            Dim dt As DataSet = DirectCast(Process.DataObject, CWiz_StockImportObject).DtsRawFiltre

            ' The column comes from the grid selection, not from the text box, and its index is
            ' applied to DtsRawFiltre although the grid shows DtsRaw, so both tables must share
            ' column order.
            m_obj.BNCol = grid.SelectedCells(0).ColumnIndex
            ' Row i of the filtered table fills Result(i), so Result needs at least as many
            ' entries as that table has rows; each cell is stored as its string form.
            For i As Integer = 0 To dt.Tables(0).Rows.Count - 1

                fam = dt.Tables(0).Rows(i).Item(m_obj.BNCol).ToString

                m_obj.Result(i).BN = fam

            Next


            If Not result Then
                EP.SetError(Me.TBX_CondColonne, "This family column contains unknown family(ies)")
                result = False
            End If

        End If

        'FINI LIEN AVEC LA GRILLE
        Return result
    End Function



    Public Overrides Sub EnterFromBack()
        If m_obj.BNCol > 0 Then
            grid.ClearSelection()
            grid.Rows(m_obj.rowIndex).Cells(m_obj.BNCol).Selected = True
        End If
        ' Unlike EnterFromNext, coming back here also tints the rowIndex row.
        grid.Rows(m_obj.rowIndex).DefaultCellStyle.BackColor = System.Drawing.Color.LightSteelBlue

    End Sub

    Public Overrides Sub onGoNext()
    End Sub

#End Region


End Class
