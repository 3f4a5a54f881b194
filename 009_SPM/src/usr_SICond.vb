' Wizard step that sets each imported line's condition, either one constant picked from the
' standard conditions list or a grid column whose values are looked up per line. The
' CWiz_StockImportObject taken from the process on load is shared with the other steps: AllowNext
' writes ConstIDCond, ConstCond and ColCond there, plus IDCond and Cond on each Result line, and
' the entry handlers read ColCond and rowIndex back to restore the grid selection. In column mode,
' values that cannot be resolved are gathered and shown in a dialog while the step stays blocked.
Imports System.Windows.Forms
Imports SPM_Core

Public Class usr_SICond
    Inherits AMS_Wizard.USR_Wizard
    Dim m_row, m_col As Integer
    Dim m_obj As CWiz_StockImportObject
    Dim m_chargement As Boolean = False
    Dim m_bind As New CBindingSourceNotSortable

#Region " constructor "
    ''' <summary>
    ''' The combo list is bound before the constant choice is checked, and DropDownList limits the
    ''' constant to entries of that list.
    ''' </summary>
    Private Sub usr_SICond_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        init_comboUOM()
        Me.grid.Visible = False
        LBL.Enabled = False
        Me.RB_UOMConstant.Checked = True
        '-----------------------------------------------------------------
        m_obj = m_process.DataObject
        '-----------------------------------------------------------------
        '  donnees du datagrid
        m_bind.DataSource = m_obj.DtsRaw
        m_bind.DataMember = m_obj.DtsRaw.Tables(0).TableName
        grid.DataSource = m_bind
        '-----------------------------------------------------------------
        CBX_UOMConstant.DroppedDown = False
        CBX_UOMConstant.DropDownStyle = ComboBoxStyle.DropDownList
        '-----------------------------------------------------------------
        TBX_UOMColonne.ReadOnly = True
    End Sub
#End Region

#Region " Entrances "
    Public Overrides Sub EnterFromBack()
        ' A ColCond of -1 stands for the constant choice, so no cell is reselected.
        If m_obj.ColCond >= 0 Then
            grid.ClearSelection()
            grid.Rows(m_obj.rowIndex).Cells(m_obj.ColCond).Selected = True
        End If
        ' The row at rowIndex is tinted on both entries, whichever choice is active.
        grid.Rows(m_obj.rowIndex).DefaultCellStyle.BackColor = System.Drawing.Color.LightSteelBlue
    End Sub
    Public Overrides Sub EnterFromNext()
        If m_obj.ColCond >= 0 Then
            grid.ClearSelection()
            grid.Rows(m_obj.rowIndex).Cells(m_obj.ColCond).Selected = True
        End If
        grid.Rows(m_obj.rowIndex).DefaultCellStyle.BackColor = System.Drawing.Color.LightSteelBlue
    End Sub
#End Region
#Region " others "
    Private Sub RB_UOMConstant_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RB_UOMConstant.CheckedChanged
        Me.grid.Visible = False
        LBL.Enabled = False
        LBL.Visible = False
        Me.CBX_UOMConstant.Enabled = True
        Me.TBX_UOMColonne.Enabled = False
        ' Switching choice clears any error left by the previous AllowNext.
        EP.Clear()
    End Sub
    Private Sub RB_UOMAuto_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RB_UOMAuto.CheckedChanged
        Me.grid.Visible = True
        LBL.Enabled = True
        LBL.Visible = True
        Me.CBX_UOMConstant.Enabled = False
        Me.TBX_UOMColonne.Enabled = True
        EP.Clear()
    End Sub

    Public Overrides ReadOnly Property LeftName() As String
        Get
            Return "Condition"
        End Get
    End Property
    Private Sub grid_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grid.CellMouseClick
        'Traitement du cas ou on affecte la condition disponible dans une colonne du tableau
        Dim colname As String = grid.Columns(grid.SelectedCells(0).ColumnIndex).Name
        TBX_UOMColonne.Text = colname

    End Sub


    
    ''' <summary>
    ''' Validates the chosen source and writes it into the shared object; a False result keeps the
    ''' wizard on this step.
    ''' </summary>
    Public Overrides Function AllowNext() As Boolean
        Dim result As Boolean = True
        Dim frm As New frm_wizard_invalidFields
        EP.Clear()
        'VERIFICATION UOM CONDITION
        If Me.RB_UOMConstant.Checked Then
            ' An empty text means no condition was picked from the list.
            If Me.CBX_UOMConstant.Text = "" Then
                EP.SetError(Me.CBX_UOMConstant, "The condition must be selected")
                result = False
            Else
                ' SelectedValue is the ID column of DonneesStandard.Conditions set up in
                ' init_comboUOM.
                m_obj.ConstIDCond = CInt(Me.CBX_UOMConstant.SelectedValue)
                m_obj.ConstCond = Me.CBX_UOMConstant.Text
                m_obj.ColCond = -1
            End If
        End If
        If Me.RB_UOMAuto.Checked Then
                Dim colname As String = grid.Columns(grid.SelectedCells(0).ColumnIndex).Name
                Dim dt As DataSet = DirectCast(Process.DataObject, CWiz_StockImportObject).DtsRawFiltre
                Dim Cond As String
                Dim condCode As Integer

                ' ColCond is set before the loop because every row is read through it; the index
                ' comes from the grid, which shows DtsRaw, but is applied to DtsRawFiltre, so both
                ' tables must share column order, and row i is matched to Result(i).
                m_obj.ColCond = grid.SelectedCells(0).ColumnIndex
                For i As Integer = 0 To dt.Tables(0).Rows.Count - 1
                    Cond = Convert.ToString(dt.Tables(0).Rows(i).Item(m_obj.ColCond))
                    ' A code of 0 marks a value getCondID does not recognise. It only fails the
                    ' step when that line's part number was found; other lines just keep their
                    ' previous condition. For example, if row 3 holds an unmatched value and
                    ' Result(3).PNISFound is True, result becomes False and the value goes into
                    ' the dialog list.
                    condCode = rs_PN.getCondID(Cond)
                    If condCode = 0 Then
                        If m_obj.Result(i).PNISFound Then
                            result = False
                            frm.add(Cond)
                        End If
                    Else
                        ' Matching values are written as they are met, so a failing pass still
                        ' leaves every matched line updated in Result.
                        m_obj.Result(i).IDCond = condCode
                        m_obj.Result(i).Cond = Cond
                    End If
                Next
                m_obj.ConstCond = 0
                If Not result Then
                    EP.SetError(Me.TBX_UOMColonne, "This column contains unknown condition")
                    result = False
                Else

                    m_obj.ColCond = grid.SelectedCells(0).ColumnIndex

                End If
        End If
        'FIN LIEN AVEC LA GRILLE
        If Me.RB_UOMAuto.Checked AndAlso Not result Then frm.ShowDialog()
        ' The dialog is created on every call and disposed whether or not it was shown.
        frm.Dispose()
        Return result
    End Function
    Public Overrides Sub onGoNext()
    End Sub
#End Region
#Region "info combobox"

    Private Sub init_comboUOM()
        ' LIBELLE is displayed and ID is the value, which AllowNext turns into ConstIDCond with
        ' CInt.
        CBX_UOMConstant.DisplayMember = "LIBELLE"
        CBX_UOMConstant.ValueMember = "ID"
        CBX_UOMConstant.DataSource = DonneesStandard.Conditions
    End Sub


#End Region
End Class
