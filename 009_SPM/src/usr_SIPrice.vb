' A wizard step that sets the price of each imported stock item, either none (zero) or read from a
' grid column the user clicks. Load binds the grid to the raw dataset's first table and starts on
' the constant choice. The radio handlers show or hide the grid and column box, and a cell click
' copies its column name into the box. AllowNext parses the chosen column in the filtered dataset,
' writes prices into the result items by row position, and blocks moving on when a found item's
' value fails to parse.
Imports PeldeRex
Imports System.Windows.Forms
Imports TalvoVia

Public Class usr_SIPrice
    Inherits AMS_Wizard.USR_Wizard

    Private m_row, m_col As Integer
    Private m_obj As CWiz_StockImportObject
    Private m_chargement As Boolean = False
    Private m_bind As New CBindingSourceNotSortable

    Public Sub New()

        ' Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().

    End Sub

    Private Sub usr_SIPrice_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        grid.Visible = False
        LBL.Enabled = False
        LBL.Visible = False
        RB_FamilyConstant.Checked = True

        ' ColPrice, rowIndex and the item prices live on the process's data object, so a choice
        ' made here is still there when the user returns to this step.
        m_obj = m_process.DataObject

        m_bind.DataSource = m_obj.DtsRaw
        m_bind.DataMember = m_obj.DtsRaw.Tables(0).TableName

        grid.DataSource = m_bind
        TBX_CondColonne.ReadOnly = True

    End Sub

    Public Overrides Sub EnterFromNext()
        ' Only a ColPrice of 0 or more is restored as the selection, since -1 means no price.
        If m_obj.ColPrice >= 0 Then
            grid.ClearSelection()
            grid.Rows(m_obj.rowIndex).Cells(m_obj.ColPrice).Selected = True
        End If
        ' Only forward entry colours the rowIndex row; entering from back just restores the cell
        ' selection.
        grid.Rows(m_obj.rowIndex).DefaultCellStyle.BackColor = Color.LightSteelBlue

    End Sub

    Public Overrides Sub EnterFromBack()
        If m_obj.ColPrice >= 0 Then
            grid.ClearSelection()
            grid.Rows(m_obj.rowIndex).Cells(m_obj.ColPrice).Selected = True
        End If

    End Sub

    ''' <summary>
    ''' Runs whenever this button's state changes, checked or unchecked, since Checked is never
    ''' tested.
    ''' </summary>
    Private Sub RB_FamilyConstant_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_FamilyConstant.CheckedChanged
        grid.Visible = False
        LBL.Enabled = False
        LBL.Visible = False
        TBX_CondColonne.Enabled = False
        EP.Clear()

    End Sub

    Private Sub RB_FamilyAuto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_FamilyAuto.CheckedChanged
        grid.Visible = True
        LBL.Enabled = True
        LBL.Visible = True
        TBX_CondColonne.Enabled = True
        grid.Rows(m_obj.rowIndex).DefaultCellStyle.BackColor = Color.LightSteelBlue
        EP.Clear()
    End Sub

    Public Overrides ReadOnly Property LeftName() As String
        Get
            Return "Price"
        End Get
    End Property

    Private Sub grid_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grid.CellMouseClick
        ' The name comes from the first selected cell, not from e.
        Dim colName As String = grid.Columns(grid.SelectedCells(0).ColumnIndex).Name
        TBX_CondColonne.Text = colName
    End Sub

    Public Overrides Function AllowNext() As Boolean
        Dim ret As Boolean = True
        Dim frm_error As New frm_wizard_invalidFields
        EP.Clear()

        If RB_FamilyConstant.Checked Then
            ' -1 marks the no-price choice, and every item's price is reset, overwriting prices
            ' set on an earlier pass.
            m_obj.ColPrice = -1
            For Each pn As CImportPN In m_obj.Result
                pn.Price = Decimal.Zero
            Next
        End If

        If RB_FamilyAuto.Checked Then
            ' The column index picked in the grid bound to DtsRaw is used on DtsRawFiltre, so both
            ' tables need the same column order, and Result(row) must line up with the filtered
            ' rows.
            Dim name As String = grid.Columns(grid.SelectedCells(0).ColumnIndex).Name
            Dim dts As DataSet = DirectCast(Process.DataObject, CWiz_StockImportObject).DtsRawFiltre
            Dim val As Decimal
            m_obj.ColPrice = grid.SelectedCells(0).ColumnIndex
            Dim rowError As Integer = -1

            For row As Integer = 0 To dts.Tables(0).Rows.Count - 1
                Dim str As String = dts.Tables(0).Rows(row).Item(m_obj.ColPrice).ToString
                val = Decimal.Zero
                ' An unparsable cell is an error only for found items: "abc" on a found item
                ' blocks Next and is listed, while on an unfound item it is skipped and that
                ' item's price stays as it was.
                If Not Decimal.TryParse(str, val) Then
                    If m_obj.Result(row).PNISFound Then
                        ret = False
                        frm_error.add(dts.Tables(0).Rows(row).Item(m_obj.ColPrice).ToString)
                    End If
                Else
                    val = dts.Tables(0).Rows(row).Item(m_obj.ColPrice).ToString
                    m_obj.Result(row).Price = val
                End If

                If Not ret Then
                    If rowError = -1 Then rowError = row
                End If
            Next

            If Not ret Then
                EP.SetError(TBX_CondColonne, "This column contains unvalid price")
                ret = False
                frm_error.ShowDialog()
            End If

        End If

        ' The error form is created on every call and disposed here on both branches, even when it
        ' was never shown.
        frm_error.Dispose()
        Return ret

    End Function

    Public Overrides Sub onGoNext()

    End Sub
End Class
