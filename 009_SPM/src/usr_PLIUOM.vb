' Lets the user choose the unit of measure for imported price lines, either as one constant unit
' picked from a combo or as a column of the raw import sheet shown in a grid. On load, the grid is
' bound to the shared import object's raw data set, and the row at its rowIndex is highlighted.
' The two radio-button handlers switch which input is enabled. AllowNext validates the choice and
' writes it into the import object and its BreakManager, and the confirmation step later reads
' ColUOM, ConstIDUOM and ConstUOM from there.
Imports AMS_Wizard
Public Class usr_PLIUOM
    Inherits AMS_Wizard.USR_Wizard

    Private m_row As Integer
    Private m_col As Integer
    ''' <summary>
    ''' The shared wizard data object, taken from the process on load; AllowNext writes the chosen
    ''' unit or column into it.
    ''' </summary>
    Private m_obj As CWiz_importObject

    Private m_chargement As Boolean = False
    ''' <summary>
    ''' The binding source through which the grid shows the first table of the raw data set.
    ''' </summary>
    Dim m_bind As CBindingSourceNotSortable = New CBindingSourceNotSortable

    Private Sub usr_PLIUOM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        init_comboUOM()

        grid.Visible = False
        LBL.Enabled = False
        ' Setting Checked raises the radio button's CheckedChanged handler, which sets the
        ' starting visibility and enabled state of the grid, combo and column box.
        RB_UOMConstant.Checked = True
        m_obj = Me.m_process.DataObject

        m_bind.DataSource = m_obj.DtsRaw
        m_bind.DataMember = m_obj.DtsRaw.Tables(0).TableName
        grid.DataSource = m_bind

        ' rowIndex is stored in the import object by an earlier step; EnterFromNext and
        ' EnterFromBack repeat this highlight whenever the step is re-entered.
        grid.Rows(m_obj.rowIndex).DefaultCellStyle.BackColor = Color.LightSteelBlue

        Me.CBX_UOMConstant.DroppedDown = False
        ' DropDownList allows no free text, so the combo's Text is empty only when no unit is
        ' selected, which is the case AllowNext rejects.
        Me.CBX_UOMConstant.DropDownStyle = ComboBoxStyle.DropDownList
        ' The column box is filled only by clicking a grid cell.
        Me.TBX_UOMColonne.ReadOnly = True

    End Sub

    ''' <summary>
    ''' Constant mode hides the sheet grid and clears any error mark left by an earlier validation.
    ''' </summary>
    Private Sub RB_UOMConstant_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_UOMConstant.CheckedChanged
        Me.grid.Visible = False
        Me.LBL.Enabled = False
        Me.LBL.Visible = False

        Me.CBX_UOMConstant.Enabled = True
        Me.TBX_UOMColonne.Enabled = False

        Me.EP.Clear()

    End Sub

    ''' <summary>
    ''' Column mode shows the grid, so the user can pick a column by clicking one of its cells.
    ''' </summary>
    Private Sub RB_UOMAuto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_UOMAuto.CheckedChanged
        Me.grid.Visible = True
        Me.LBL.Enabled = True
        Me.LBL.Visible = True
        Me.CBX_UOMConstant.Enabled = False
        Me.TBX_UOMColonne.Enabled = True

        Me.EP.Clear()
    End Sub

    Public Overrides ReadOnly Property LeftName() As String
        Get
            Return "UOM"
        End Get
    End Property

    ''' <summary>
    ''' Copies the clicked cell's column name into the read-only box; AllowNext reads the column
    ''' from the grid selection itself, not from this text.
    ''' </summary>
    Private Sub grid_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grid.CellMouseClick
        Dim str As String
        str = grid.Columns(grid.SelectedCells(0).ColumnIndex).Name
        Me.TBX_UOMColonne.Text = str
    End Sub

    Public Overrides Function AllowNext() As Boolean
        Dim ret As Boolean = True
        Me.EP.Clear()
        ' In constant mode ColUOM is set to -1, since 0 is the sheet's first column. The confirmation
        ' step reads ColUOM = -1 as constant mode and then uses ConstIDUOM and ConstUOM.
        If (RB_UOMConstant.Checked) Then
            If Me.CBX_UOMConstant.Text = "" Then
                Me.EP.SetError(Me.CBX_UOMConstant, "The uom must be selected")
                ret = False
            Else
                m_obj.ConstIDUOM = CInt(CBX_UOMConstant.SelectedValue)
                m_obj.ConstUOM = Me.CBX_UOMConstant.Text
                m_obj.ColUOM = -1
                m_obj.BreakManager.setUOM(m_obj.ConstIDUOM, m_obj.ConstUOM)
            End If
        End If

        If (RB_UOMAuto.Checked) Then
            Dim coluom As String
            coluom = grid.Columns(grid.SelectedCells(0).ColumnIndex).Name
            Dim ds As DataSet = CType(Process.DataObject, CWiz_importObject).DtsRaw

            ' ColUOM is the column's position in the raw table, and the loop below uses it to read
            ' each row's cell by index.
            m_obj.ColUOM = grid.SelectedCells(0).ColumnIndex

            Dim colUOMValue As String
            Dim UOMID As Integer
            Dim uoms As New List(Of ArrayList)
            Dim constrowInfo As ArrayList

            ' Rows whose cell lookup returns 0 are left out of the list, so cells "KG", "XX",
            ' "KG", where "XX" returns 0, give two [ID, text] entries.
            For index As Integer = 0 To ds.Tables(0).Rows.Count - 1
                colUOMValue = ds.Tables(0).Rows(index).Item(m_obj.ColUOM).ToString
                UOMID = SPM_Core.Module1.rs_PN.isUOMExiste(colUOMValue)

                If UOMID = 0 Then
                Else
                    constrowInfo = New ArrayList
                    constrowInfo.Add(UOMID)
                    constrowInfo.Add(colUOMValue)
                    uoms.Add(constrowInfo)
                End If
            Next

            ' The BreakManager's Boolean result becomes this step's result; False puts an error on
            ' the column box and keeps the user on this step.
            ret = m_obj.BreakManager.setUOMs(uoms)

            ' In column mode ConstUOM becomes the string "0"; the confirmation step tells the
            ' modes apart by ColUOM, not by this value.
            m_obj.ConstUOM = CStr(0)

            If ret = False Then
                Me.EP.SetError(Me.TBX_UOMColonne, "This column contains unknown uoms")
                ret = False
            Else
                m_obj.ColUOM = grid.SelectedCells(0).ColumnIndex
            End If

        End If

        Return ret
    End Function

    Public Overrides Sub onGoNext()

    End Sub

    Private Sub init_comboUOM()
        ' The combo shows each unit's LIBELLE and returns its IDUOM as SelectedValue, which
        ' AllowNext converts with CInt.
        Dim ds As DataSet = SPM_Core.Module1.rs_PN.getListeAllUOM()
        Me.CBX_UOMConstant.DisplayMember = "LIBELLE"
        Me.CBX_UOMConstant.ValueMember = "IDUOM"
        Me.CBX_UOMConstant.DataSource = ds.Tables(0)
    End Sub
    Public Overrides Sub EnterFromNext()
        grid.Rows(m_obj.rowIndex).DefaultCellStyle.BackColor = Color.LightSteelBlue
    End Sub
    Public Overrides Sub EnterFromBack()
        grid.Rows(m_obj.rowIndex).DefaultCellStyle.BackColor = Color.LightSteelBlue
    End Sub
End Class
