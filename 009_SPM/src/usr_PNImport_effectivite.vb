' Lets the user choose the effectivity for imported part numbers, either as one constant picked
' from a list loaded through rs_PN.getListeAllEffectivite, or by clicking a column of the raw
' import grid. Load takes the shared import object from the wizard process, binds the grid to the
' first table of DtsRaw and starts in constant mode. The two radio handlers switch which input is
' enabled and whether the grid shows. AllowNext validates the chosen mode and writes the
' effectivity into the import object: one value for all rows, or one looked-up id per valid new
' part number.
Imports SPM_Core.Module1
Imports SPM_Core.Module1.rs_PN

Public Class usr_PNImport_effectivite
    Inherits AMS_Wizard.USR_Wizard
    Private m_row As Integer
    Private m_col As Integer
    Private m_obj As CWiz_importObject_PNImport
    Private m_chargement As Boolean = False
    Private m_bind As New CBindingSourceNotSortable

    Private Sub usr_PNImport_Effectivite_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.init_comboEffectivity()
        Me.grid.Visible = False
        Me.LBL.Enabled = False
        Me.LBL.Visible = False
        Me.RB_EffectiviteConstant.Checked = True
        ' m_obj must be set before the binding below, which reads DtsRaw from it.
        Me.m_obj = Me.m_process.DataObject

        Me.m_bind.DataSource = m_obj.DtsRaw
        Me.m_bind.DataMember = m_obj.DtsRaw.Tables(0).TableName
        Me.grid.DataSource = Me.m_bind

        Me.CBX_EffectConstant.DroppedDown = False
        ' DropDownList limits the combo to the loaded effectivities, so its Text is either empty
        ' or a known label, which AllowNext relies on.
        Me.CBX_EffectConstant.DropDownStyle = ComboBoxStyle.DropDownList

        Me.TBX_EffectiviteColonne.ReadOnly = True


    End Sub


    Public Overrides ReadOnly Property LeftName() As String
        Get
            Return "Effectivity"
        End Get
    End Property


    Public Overrides Function AllowNext() As Boolean
        Dim ret As Boolean = True
        Dim f As New frm_wizard_invalidFields()
        ' Errors from an earlier attempt are cleared so only this validation's messages remain.
        Me.EP.Clear()

        If RB_EffectiviteConstant.Checked Then
            If Me.CBX_EffectConstant.Text = "" Then
                Me.EP.SetError(Me.CBX_EffectConstant, "The Effectivity must be selected")
                ret = False
            Else
                Me.m_obj.ConstEffectivite = Me.CBX_EffectConstant.Text
                Me.m_obj.ConstIDEffectivity = Me.CBX_EffectConstant.SelectedItem("ideffectivite")
                ' -1 marks that no source column is used in constant mode.
                m_obj.colEffectivite = -1
            End If
        End If

        If RB_EffectiviteAuto.Checked AndAlso Me.TBX_EffectiviteColonne.Text = "" Then
            Me.EP.SetError(Me.TBX_EffectiviteColonne, "The effectivity column must be selected")
            ret = False
        ElseIf RB_EffectiviteAuto.Checked Then
            Dim colName As String = Me.TBX_EffectiviteColonne.Text
            Dim dsFiltre As DataSet = CType(Process.DataObject, CWiz_importObject_PNImport).DtsRawFiltre
            Dim eff As String
            Dim ideffectivite As Integer
            ' The index comes from the grid, which is bound to DtsRaw, but it is used to read
            ' DtsRawFiltre, so both tables are expected to share column order; row i of the
            ' filtered table is matched to Result(i).
            Me.m_obj.colEffectivite = Me.grid.Columns(colName).Index
            For i As Integer = 0 To dsFiltre.Tables(0).Rows.Count - 1
                ' Only part numbers flagged valid and new get an effectivity; other rows are
                ' skipped and cannot make the page fail.
                If Me.m_obj.Result(i).PNIsValidAndNew = False Then Continue For
                eff = dsFiltre.Tables(0).Rows(i)(Me.m_obj.colEffectivite).ToString
                ideffectivite = rs_PN.isEffectiviteExiste(eff)
                ' A lookup result of zero or below counts as unknown: a value returning 0 goes to
                ' the dialog list and leaves that Result entry unchanged, while one returning 12
                ' stores id 12 and the text.
                If ideffectivite = 0 Or ideffectivite < 0 Then
                    ret = False
                    f.add(eff)
                Else
                    Me.m_obj.Result(i).idEffectivite = ideffectivite
                    Me.m_obj.Result(i).Effectivite = eff
                End If
            Next
            Me.m_obj.ConstEffectivite = 0
            ' The dialog is shown once after the loop, listing every unknown value collected, not
            ' once per row.
            If Not ret Then
                Me.EP.SetError(Me.TBX_EffectiviteColonne, "This column contains unknown effectivity(ies)")
                ret = False
                f.ShowDialog()
            End If


        End If

        f.Dispose()
        Return ret

    End Function


    Private Sub grid_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grid.CellMouseClick
        ' The first selected cell after the click gives the column; its name fills the read-only
        ' text box, the only way to set the column.
        Dim colName As String = Me.grid.Columns(Me.grid.SelectedCells(0).ColumnIndex).Name
        Me.TBX_EffectiviteColonne.Text = colName
    End Sub

    Public Overrides Sub onGoNext()
    End Sub

    Private Sub init_comboEffectivity()
        Dim ds As DataSet = SPM_Core.Module1.rs_PN.getListeAllEffectivite()
        Me.CBX_EffectConstant.DataSource = ds.Tables(0)
        Me.CBX_EffectConstant.DisplayMember = "LIBELLE"
        Me.CBX_EffectConstant.ValueMember = "IDEFFECTIVITE"
        Me.CBX_EffectConstant.DataSource = ds.Tables(0)
    End Sub

    Private Sub RB_EffectiviteConstant_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_EffectiviteConstant.CheckedChanged
        Me.grid.Visible = False
        Me.LBL.Enabled = False
        Me.LBL.Visible = False
        Me.CBX_EffectConstant.Enabled = True
        Me.TBX_EffectiviteColonne.Enabled = False
    End Sub

    Private Sub RB_EffectiviteAuto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_EffectiviteAuto.CheckedChanged
        Me.grid.Visible = True
        Me.LBL.Enabled = True
        Me.LBL.Visible = True
        Me.CBX_EffectConstant.Enabled = False
        Me.TBX_EffectiviteColonne.Enabled = True
        ' Highlights the row at the import object's rowIndex, so that index must exist in the
        ' grid.
        grid.Rows(m_obj.rowIndex).DefaultCellStyle.BackColor = Color.LightSteelBlue
    End Sub

End Class
