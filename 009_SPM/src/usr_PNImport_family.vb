' Lets the user choose how imported part-number rows get their family: either one family picked
' from a combo filled with every known family, or a column of the raw import grid whose per-row
' text is looked up. On load, the grid is bound to the first table of the shared import object's
' raw data set, and the radio buttons switch which controls are active. AllowNext checks the
' chosen mode and writes the result into the shared import object: the constant family fields in
' one mode, or the column index plus each row's family id and name in the other.
Imports SPM_Core

Public Class usr_PNImport_family

    Private m_row As Integer, m_col As Integer
    Private m_obj As CWiz_importObject_PNImport
    Private m_chargement As Boolean = False
    Private m_bind As New CBindingSourceNotSortable

    Private Sub usr_PNImport_family_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        init_comboFamille()
        grid.Visible = False
        LBL.Enabled = False
        LBL.Visible = False
        RB_FamilyConstant.Checked = True

        ' The import object comes from the wizard process and is shared with the other steps;
        ' DtsRaw must already hold at least one table.
        Me.m_obj = Me.m_process.DataObject
        Me.m_bind.DataSource = Me.m_obj.DtsRaw
        Me.m_bind.DataMember = Me.m_obj.DtsRaw.Tables(0).TableName
        grid.DataSource = m_bind
        CBX_FamilyConstant.DroppedDown = False
        CBX_FamilyConstant.DropDownStyle = ComboBoxStyle.DropDownList
        TBX_CondColonne.ReadOnly = True

    End Sub

    Private Sub RB_FamilyConstant_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_FamilyConstant.CheckedChanged
        grid.Visible = False
        LBL.Enabled = False
        LBL.Visible = False

        CBX_FamilyConstant.Enabled = True
        TBX_CondColonne.Enabled = False
    End Sub

    Private Sub RB_FamilyAuto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_FamilyAuto.CheckedChanged
        grid.Visible = True
        LBL.Enabled = True
        LBL.Visible = True

        CBX_FamilyConstant.Enabled = False
        TBX_CondColonne.Enabled = True

        ' Highlights the row whose index the import object holds in rowIndex; that index must fall
        ' within the grid's rows.
        Me.grid.Rows(Me.m_obj.rowIndex).DefaultCellStyle.BackColor = Color.LightSteelBlue
    End Sub

    Public Overrides ReadOnly Property LeftName() As String
        Get
            Return "Family"
        End Get
    End Property


    Private Sub grid_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grid.CellMouseClick
        Dim name As String

        ' Shows the clicked cell's column name as the chosen family column; AllowNext reads the
        ' grid selection again rather than this text.
        name = grid.Columns(grid.SelectedCells(0).ColumnIndex).Name
        TBX_CondColonne.Text = name
    End Sub

    Public Overrides Function AllowNext() As Boolean

        Dim retour As Boolean = True
        Dim err As New frm_wizard_invalidFields()

        EP.Clear()
        If RB_FamilyConstant.Checked Then
            If CBX_FamilyConstant.Text = "" Then
                EP.SetError(CBX_FamilyConstant, "Select the family")
                retour = False
            Else
                m_obj.ConstFamille = CBX_FamilyConstant.Text
                m_obj.ConstIDFamille = CBX_FamilyConstant.SelectedValue
                ' A colFamille of -1 marks constant mode, unlike the column index stored in auto
                ' mode.
                m_obj.colFamille = -1
            End If

       End If

        If RB_FamilyAuto.Checked Then

            Dim name As String
            Dim dts As DataSet
            Dim t As String, i As Integer, idFam As Integer

            name = grid.Columns(grid.SelectedCells(0).ColumnIndex).Name
            dts = CType(Me.Process.DataObject, CWiz_importObject_PNImport).DtsRawFiltre

            ' The column comes from the first selected cell, so a cell must be selected when Next
            ' is pressed.
            m_obj.colFamille = grid.SelectedCells(0).ColumnIndex
                
            ' Rows of the filtered data set are paired with Result by the same index i, and rows
            ' that are not valid and new are skipped without a lookup.
            For i = 0 To dts.Tables(0).Rows.Count - 1 Step 1
                t = dts.Tables(0).Rows(i)(m_obj.colFamille).ToString()
                If Not m_obj.Result(i).PNIsValidAndNew Then
                    Continue For
                End If
                
                ' An id of 0 means the name is unknown; every unknown name is collected and blocks
                ' the step, while known rows still get their id and name stored.
                idFam = rs_PN.isFamillyExiste(t)
                If idFam = 0 Then
                    retour = False
                    err.add(t)
                Else

                    m_obj.Result(i).idFamille = idFam
                    m_obj.Result(i).Famille = t

                End If
            Next
            m_obj.ConstFamille = 0

            If Not retour Then
                EP.SetError(TBX_CondColonne, "This family column contains unknown family(ies)")
                retour = False
                ' Shown once after the loop, listing every unknown family found.
                err.ShowDialog()
            End If

        End If

        err.Dispose()
        Return retour
    End Function

    Public Overrides Sub onGoNext()

    End Sub

    Private Sub init_comboFamille()
        Dim dts As DataSet
        dts = rs_PN.getListeAllFamilly

        ' SelectedValue then yields IDFAMILLE, which AllowNext stores as ConstIDFamille.
        CBX_FamilyConstant.DisplayMember = "LIBELLE"
        CBX_FamilyConstant.ValueMember = "IDFAMILLE"
        CBX_FamilyConstant.DataSource = dts.Tables(0)

    End Sub


End Class
