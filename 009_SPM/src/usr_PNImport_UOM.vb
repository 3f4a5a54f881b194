' Wizard step of a PN import that sets the base unit of measure either as one constant chosen from
' the UOM list or per row from a column clicked in the raw data grid. Load binds the grid to the
' shared import object's raw dataset, and the two radio buttons switch which input is active.
' AllowNext validates the chosen mode and writes the outcome into that shared object, so it relies
' on Load having set m_obj. Unknown UOM values found in column mode are all collected and shown
' together in one dialog.
Imports System.Windows.Forms
Public Class usr_PNImport_UOM
    Private m_row As Integer
    Private m_col As Integer
    Private m_obj As CWiz_importObject_PNImport
    Private m_chargement As Boolean = False
    Private m_bind As New CBindingSourceNotSortable
    Private Sub usr_PNImport_UOM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        init_comboUOM()
        grid.Visible = False
        LBL.Enabled = False
        RB_UOMConstant.Checked = True
        ' The wizard's data object is cast to the PN import object. Later steps read and write
        ' this same instance.
        m_obj = DirectCast(m_process.DataObject, CWiz_importObject_PNImport)
        m_bind.DataSource = m_obj.DtsRaw
        m_bind.DataMember = m_obj.DtsRaw.Tables(0).TableName
        grid.DataSource = m_bind
        ' Highlights the grid row whose index is held in m_obj.rowIndex.
        grid.Rows(m_obj.rowIndex).DefaultCellStyle.BackColor = Color.LightSteelBlue
        CBX_UOMConstant.DroppedDown = False
        CBX_UOMConstant.DropDownStyle = ComboBoxStyle.DropDownList
        TBX_UOMColonne.ReadOnly = True
    End Sub
    Private Sub RB_UOMConstant_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_UOMConstant.CheckedChanged
        grid.Visible = False
        LBL.Enabled = False
        LBL.Visible = False
        CBX_UOMConstant.Enabled = True
        TBX_UOMColonne.Enabled = False
    End Sub
    Private Sub RB_UOMAuto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_UOMAuto.CheckedChanged
        grid.Visible = True
        LBL.Enabled = True
        LBL.Visible = True
        CBX_UOMConstant.Enabled = False
        TBX_UOMColonne.Enabled = True
    End Sub

    Public Overrides ReadOnly Property LeftName() As String
        Get
            Return "Base UOM"
        End Get
    End Property

    Private Sub grid_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grid.CellMouseClick
        ' The column of the first selected cell is shown in the read-only box. AllowNext reads the
        ' same selection again, so the click only gives the user feedback.
        Dim col As String = grid.Columns(grid.SelectedCells(0).ColumnIndex).Name
        TBX_UOMColonne.Text = col
    End Sub

    Public Overrides Function AllowNext() As Boolean
        Dim ok As Boolean = True
        Dim err As New frm_wizard_invalidFields()
        EP.Clear()
        If (RB_UOMConstant.Checked) Then
            If (CBX_UOMConstant.Text = "") Then
                EP.SetError(CBX_UOMConstant, "The base UOM must be selected")
                ok = False
            Else
                ' colUOM = -1 marks constant mode. The id comes from the combo's IDUOM value
                ' member.
                m_obj.ConstIDUOM = CDec(CBX_UOMConstant.SelectedValue)
                m_obj.ConstUOM = CBX_UOMConstant.Text
                m_obj.colUOM = -1
            End If
        End If

        If (RB_UOMAuto.Checked) Then
            Dim col As String = grid.Columns(grid.SelectedCells(0).ColumnIndex).Name
            ' Row i of the filtered table is paired with Result(i), so both must have the same
            ' count and order.
            Dim dtsRaw As DataSet = DirectCast(Process.DataObject, CWiz_importObject_PNImport).DtsRawFiltre
            m_obj.colUOM = grid.SelectedCells(0).ColumnIndex
            For i As Integer = 0 To dtsRaw.Tables(0).Rows.Count - 1
                ' Only results that are valid and new are looked up. All others are skipped and
                ' keep their UOM.
                If (m_obj.Result(i).PNIsValidAndNew = False) Then
                Else
                    Dim UOM As String = Convert.ToString(dtsRaw.Tables(0).Rows(i).Item(m_obj.colUOM))
                    Dim idUOM As Integer = SPM_Core.Module1.rs_PN.isUOMExiste(UOM)
                    ' The lookup returns 0 for an unknown UOM. The loop continues so the dialog
                    ' can list every unknown value, while known values are still written to their
                    ' results.
                    If (idUOM = 0) Then
                        ok = False
                        err.add(UOM)
                    Else
                        m_obj.Result(i).idUOM = idUOM
                        m_obj.Result(i).UOM = UOM
                    End If
                End If
            Next
            ' Column mode sets ConstUOM to "0".
            m_obj.ConstUOM = CStr(0)
            If (ok = False) Then
                EP.SetError(TBX_UOMColonne, "This column contains unknown UOM")
                ok = False
                err.ShowDialog()
            Else
                m_obj.colUOM = grid.SelectedCells(0).ColumnIndex
            End If
        End If
        ' The error dialog is disposed on every path, whether or not it was shown.
        err.Dispose()
        Return ok
    End Function

    Public Overrides Sub onGoNext()
    End Sub

    Private Sub init_comboUOM()
        ' The combo shows LIBELLE and returns IDUOM as its SelectedValue, which AllowNext reads.
        Dim dtsUOM As DataSet = SPM_Core.Module1.rs_PN.getListeAllUOM
        CBX_UOMConstant.DisplayMember = "LIBELLE"
        CBX_UOMConstant.ValueMember = "IDUOM"
        CBX_UOMConstant.DataSource = dtsUOM.Tables(0)
    End Sub
End Class
