' A price-list import wizard step that sets how each line's unit of measure is found: either one
' fixed unit picked from a combo of all known units, or a column of the raw imported grid. On load
' it takes the shared CWiz_PriceListObject from Process.DataObject and restores the radio choice.
' Entering from either direction rebinds the grid to the raw data. AllowNext checks the choice
' and, in column mode, checks each confirmed line's value against the unit list. onGoNext then
' writes the final choice back to the shared object.
Imports SPM_Core
Imports AMS.Tools.DT.Comparison

Public Class usr_pl_uom
    Private m_obj As CWiz_PriceListObject
    Private m_bind As New CBindingSourceNotSortable
    ''' <summary>
    ''' Column last clicked in the grid; it starts at 0, so the first display selects the first
    ''' column.
    ''' </summary>
    Private m_col As Integer

    Public Overrides ReadOnly Property LeftName() As String
        Get
            Return "UOM"
        End Get
    End Property

    Private Sub usr_pl_uom_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        m_obj = Process.DataObject
        init_comboUOM()
        ' Setting the radios raises their CheckedChanged handlers, which show or hide the grid and
        ' enable the combo or the column box.
        Me.RB_UOMConstant.Checked = m_obj.UOMFixedMode
        Me.RB_UOMAuto.Checked = Not m_obj.UOMFixedMode
    End Sub

    Private Sub init_comboUOM()
        Dim ds As DataSet
        ds = rs_PN.getListeAllUOM

        Me.CBX_UOMConstant.DisplayMember = "LIBELLE"
        Me.CBX_UOMConstant.ValueMember = "IDUOM"
        Me.CBX_UOMConstant.DataSource = ds.Tables(0)
    End Sub

    Public Overrides Sub EnterFromNext()
        setData()
    End Sub

    Public Overrides Sub EnterFromBack()
        setData()
    End Sub

    Public Overrides Sub onGoNext()
        m_obj.UOMFixedMode = Me.RB_UOMConstant.Checked
        If m_obj.UOMFixedMode Then
            m_obj.UOMFixeID = CInt(Me.CBX_UOMConstant.SelectedValue)
        Else
            ' Column mode keeps the column of the first selected cell, which setData and the click
            ' handler keep selected.
            m_obj.UOMColIndex = Me.grid.SelectedCells.Item(0).ColumnIndex
        End If
    End Sub

    Private Sub setData()
        Dim dts As DataSet = m_obj.DTSRaw
        m_bind.DataSource = m_obj.DTSRaw
        m_bind.DataMember = m_obj.DTSRaw.Tables(0).TableName
        Me.grid.DataSource = Me.m_bind
        Me.grid.ClearSelection()
        ' Selects the remembered column in the row at PNRowIndex, so coming back shows the earlier
        ' choice, and tints that row as the first line checked.
        Me.grid.Rows.Item(m_obj.PNRowIndex).Cells(m_col).Selected = True
        Me.grid.Rows.Item(m_obj.PNRowIndex).DefaultCellStyle.BackColor = Color.LightSteelBlue
    End Sub

    Private Sub grid_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grid.CellMouseClick
        ' The name of the selected column goes into the text box, which AllowNext marks when
        ' unknown units are found.
        m_col = Me.grid.SelectedCells.Item(0).ColumnIndex
        Dim s As String = Me.grid.Columns(m_col).Name
        Me.TBX_UOMColonne.Text = s
    End Sub

    Private Sub RB_UOMConstant_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_UOMConstant.CheckedChanged
        Me.grid.Visible = False
        Me.LBL.Enabled = False
        Me.LBL.Visible = False
        Me.CBX_UOMConstant.Enabled = True
        Me.TBX_UOMColonne.Enabled = False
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

    Public Overrides Function AllowNext() As Boolean
        Dim r As Boolean = True
        Dim invalidFields As New frm_wizard_invalidFields

        EP.Clear()
        ' The mode is stored before validation, so the shared object holds the choice even when
        ' the step is refused.
        m_obj.UOMFixedMode = Me.RB_UOMConstant.Checked

        If Me.RB_UOMConstant.Checked Then
            If CBX_UOMConstant.Text = "" Then
                EP.SetError(CBX_UOMConstant, "The uom must be selected")
                r = False
            End If
        End If

        If Me.RB_UOMAuto.Checked Then
            Dim UOMColonne As String = Me.grid.Columns.Item(Me.grid.SelectedCells(0).ColumnIndex).Name
            Dim dtsRaw As DataSet = m_obj.DTSRaw
            m_obj.UOMColIndex = Me.grid.SelectedCells(0).ColumnIndex
            Dim lignesParUOM As New List(Of ArrayList)
            '           le datatable suivant indique si la ligne a été trouvée ou non
            Dim dts_confirmation As DataSet = m_obj.getPNConfirmationDTS
            'check si tout les UOM existe
            Dim UOM As String
            Dim isUOMID As Integer
            Dim line As ArrayList

            ' Example: with PNRowIndex 3 and 10 raw rows, raw rows 3 to 9 are read against
            ' confirmation rows 0 to 6, one confirmation row per raw line from PNRowIndex on.
            For i As Integer = m_obj.PNRowIndex To dtsRaw.Tables(0).Rows.Count - 1
                ' The found value is used as a Boolean, and lines not found are skipped with no
                ' unit check.
                If Not dts_confirmation.Tables(0).Rows(i - m_obj.PNRowIndex).Item("found") Then
                    '       ligne non trouvée, on a aucun interet pas de test de UOM possibles pour cette ligne dans le fichier d'import
                Else
                    '       la ligne existe, il faut donc effectuer les tests
                    UOM = dtsRaw.Tables(0).Rows(i).Item(m_obj.UOMColIndex).ToString
                    ' A result of 0 means the text is not a known unit; any other value is kept as
                    ' its ID.
                    isUOMID = rs_PN.isUOMExiste(UOM)
                    '           UOM PN n'existe pas
                    If isUOMID = 0 Then
                        r = False
                        ' The loop goes on after a miss, so every unknown value is gathered for
                        ' one dialog.
                        invalidFields.add(UOM)
                    Else
                        line = New ArrayList
                        line.Add(isUOMID)
                        line.Add(UOM)
                        lignesParUOM.Add(line)
                    End If
                End If
            Next

            If Not r Then
                EP.SetError(Me.TBX_UOMColonne, "This column contains unknown uoms")
                r = False
                ' The modal dialog lists the gathered unknown values, and the step stays because r
                ' is False.
                invalidFields.ShowDialog()
            Else
                m_obj.UOMColIndex = Me.grid.SelectedCells(0).ColumnIndex
            End If
        End If

        ' The dialog is disposed on every path, shown or not.
        invalidFields.Dispose()
        Return r
    End Function
End Class
