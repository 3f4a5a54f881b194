' Lets the user give the unit of measure for a stock import, either one fixed unit from a combo
' filled by rs_pn.getListeAllUOM or a column of the raw data grid. Load binds the grid to the
' first table of DtsRaw on the shared CWiz_StockImportObject and starts in constant mode, and the
' two radio buttons switch which controls are usable. AllowNext checks the choice and writes it
' into that shared object. In column mode it also checks each row of DtsRawFiltre with
' rs_pn.isUOMExiste and stores the id and label on the matching Result entry. EnterFromNext and
' EnterFromBack restore the selection from the same object.
Imports System.Windows.Forms
Imports AMS_DBTools
Imports PeldeRex
Imports AMS_Wizard
Imports TalvoVia
Imports SPM_Core

''' <summary>
''' Wizard step choosing the unit of measure: one constant unit from the combo, or a grid column
''' read for every row. colUOM = -1 marks the constant unit, since 0 is the sheet's first column, as
''' read by the confirmation step and by EnterFromNext/EnterFromBack.
''' </summary>
Public Class usr_SIUOM
    Inherits USR_Wizard


    Private m_row, m_col As Integer
    Private m_obj As CWiz_StockImportObject
    Dim m_chargement As Boolean = False
    Dim m_bind As New CBindingSourceNotSortable

    ''' <summary>
    ''' m_obj is set here, and AllowNext, EnterFromNext and EnterFromBack all read it after this
    ''' point.
    ''' </summary>
    Private Sub usr_SIUOM_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        init_comboUOM()

        Me.grid.Visible = False
        Me.LBL.Enabled = False
        Me.RB_UOMConstant.Checked = True
        m_obj = m_process.DataObject
        ' The grid shows table 0 of DtsRaw, but AllowNext uses the selected column index on
        ' DtsRawFiltre, so both tables need the same column order.
        m_bind.DataSource = m_obj.DtsRaw
        m_bind.DataMember = m_obj.DtsRaw.Tables(0).TableName
        Me.grid.DataSource = m_bind

        Me.CBX_UOMConstant.DroppedDown = False
        Me.CBX_UOMConstant.DropDownStyle = ComboBoxStyle.DropDownList
        Me.TBX_UOMColonne.ReadOnly = True
    End Sub

    Private Sub RB_UOMConstant_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_UOMConstant.CheckedChanged

        Me.grid.Visible = False
        Me.LBL.Enabled = False
        Me.LBL.Visible = False
        Me.CBX_UOMConstant.Enabled = True
        Me.TBX_UOMColonne.Enabled = False
        ' Clears any error that AllowNext left on the control of the other mode.
        EP.Clear()


    End Sub

    Private Sub RB_UOMAuto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_UOMAuto.CheckedChanged

        Me.grid.Visible = True
        Me.LBL.Enabled = True
        Me.LBL.Visible = True
        Me.CBX_UOMConstant.Enabled = False
        Me.TBX_UOMColonne.Enabled = True
        EP.Clear()


    End Sub


    Public Overrides ReadOnly Property LeftName() As String
        Get
            Return "UOM"
        End Get
    End Property

    ''' <summary>
    ''' Shows the clicked column's name in the read-only box. AllowNext takes the column from the
    ''' grid selection, not from this text.
    ''' </summary>
    Private Sub grid_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grid.CellMouseClick
        Dim libelle As String = Me.grid.Columns(grid.SelectedCells().Item(0).ColumnIndex).Name
        Me.TBX_UOMColonne.Text = libelle


    End Sub

    ''' <summary>
    ''' Returns False and marks the control with EP when the choice is incomplete. In column mode,
    ''' each unknown label is added to fenül and the whole list is shown in one dialog.
    ''' </summary>
    Public Overrides Function AllowNext() As Boolean
        Dim ret As Boolean = True
        Dim fenül As New frm_wizard_invalidFields
        Dim dts As DataSet
        EP.Clear()
        If Me.RB_UOMConstant.Checked Then
            If Me.CBX_UOMConstant.Text = "" Then
                EP.SetError(Me.CBX_UOMConstant, "The uom must be selected")
                ret = False
            Else
                ' SelectedValue is the IDUOM of the chosen row, because init_comboUOM sets that as
                ' the ValueMember.
                m_obj.ConstIDUOM = CInt(Me.CBX_UOMConstant.SelectedValue)
                m_obj.ConstUOM = Me.CBX_UOMConstant.Text
                m_obj.colUOM = -1
            End If

        End If
        If Me.RB_UOMAuto.Checked AndAlso grid.SelectedCells.Count = 0 Then
            EP.SetError(Me.TBX_UOMColonne, "A column must be selected")
            ret = False
        ElseIf Me.RB_UOMAuto.Checked Then
            Dim libelle As String = Me.grid.Columns(grid.SelectedCells().Item(0).ColumnIndex).Name
            dts = CType(Process.DataObject, CWiz_StockImportObject).DtsRawFiltre
            m_obj.colUOM = grid.SelectedCells.Item(0).ColumnIndex
            ' Row ii of the table is paired with Result(ii) by position, so both need the same
            ' count and order.
            For ii As Integer = 0 To dts.Tables(0).Rows.Count - 1 '15/03/2006: on parcourt l'ensemble du fichier et non seulement l'échantillon (pour des cas où la colonne contient de nombreux unités cryptiques)
                Dim uom_Label As String = Convert.ToString(dts.Tables(0).Rows(ii).Item(m_obj.colUOM))
                Dim idUOM As Integer = rs_pn.isUOMExiste(uom_Label)
                ' An id of 0 marks a label as unknown. It blocks Next only when that row's part
                ' was found. For example, an unknown label on a row whose PNISFound is False
                ' leaves ret as it is and does not change Result.
                If idUOM = 0 Then
                    If m_obj.Result(ii).PNISFound Then
                        ret = False
                        fenül.add(uom_Label)
                    End If
                Else
                    m_obj.Result(ii).idUOM = idUOM
                    m_obj.Result(ii).UOM = uom_Label
                End If

            Next
            ' In column mode ConstUOM is set to the text "0". The confirmation step shows each
            ' row's UOM instead whenever colUOM is not -1.
            m_obj.ConstUOM = CStr(0)
            If Not ret Then
                EP.SetError(Me.TBX_UOMColonne, "This column contains unknown uoms")
                ret = False
                fenül.ShowDialog()
            Else
                m_obj.colUOM = grid.SelectedCells().Item(0).ColumnIndex
            End If
        End If
        ' fenül is disposed on every path, including after its dialog has been shown.
        fenül.Dispose()
        Return ret
    End Function

    Public Overrides Sub onGoNext()

    End Sub

    ''' <summary>
    ''' Lists every known unit. Each item displays LIBELLE and carries IDUOM as its value.
    ''' </summary>
    Private Sub init_comboUOM()
        Dim dts As DataSet
        dts = rs_pn.getListeAllUOM
        Me.CBX_UOMConstant.DisplayMember = "LIBELLE"
        Me.CBX_UOMConstant.ValueMember = "IDUOM"
        Me.CBX_UOMConstant.DataSource = dts.Tables(0)
    End Sub

    ''' <summary>
    ''' A column index of -1 is read as constant mode, so no cell is reselected then; row
    ''' m_obj.rowIndex is highlighted either way.
    ''' </summary>
    Public Overrides Sub EnterFromNext()
        If m_obj.colUOM >= 0 Then
            Me.grid.ClearSelection()
            Me.grid.Rows.Item(m_obj.rowIndex).Cells(m_obj.colUOM).Selected = True
        End If
        ' m_obj.rowIndex must be a valid row of the grid, or the Rows lookup throws.
        Me.grid.Rows.Item(m_obj.rowIndex).DefaultCellStyle.BackColor = Color.LightSteelBlue
    End Sub

    ''' <summary>
    ''' Restores the selection in the same way as EnterFromNext.
    ''' </summary>
    Public Overrides Sub EnterFromBack()
        If m_obj.colUOM >= 0 Then
            Me.grid.ClearSelection()
            Me.grid.Rows.Item(m_obj.rowIndex).Cells(m_obj.colUOM).Selected = True
        End If
        Me.grid.Rows.Item(m_obj.rowIndex).DefaultCellStyle.BackColor = Color.LightSteelBlue
    End Sub


End Class
