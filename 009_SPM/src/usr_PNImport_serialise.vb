''' <summary>
''' Lets the user say whether the imported part numbers are serialised: not at all, all of them, or
''' read per row from a grid column they click. On load it shows the raw import table from the
''' shared import object through a non-sortable binding source. The radio buttons' CheckedChanged
''' handlers show or hide the grid. A cell click records the chosen column and sets m_change.
''' AllowNext writes the choice into FlgSerialise and colSerialise on the shared object, and
''' EnterFromBack reads them back to restore the radio state.
''' </summary>
Public Class usr_PNImport_serialise
    Inherits AMS_Wizard.USR_Wizard
    Dim m_row, m_col As Integer
    Dim m_obj As CWiz_importObject_PNImport
    Dim m_chargement As Boolean = False
    Dim m_bind As New CBindingSourceNotSortable
    Private Sub usr_PNImport_serialise_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        grid.Visible = False
        LBL.Enabled = False
        LBL.Visible = False
        RB_NoSerialise.Checked = True
        ' The shared import object is where the later confirmation step reads FlgSerialise and
        ' colSerialise.
        m_obj = m_process.DataObject
        m_bind.DataSource = m_obj.DtsRaw
        m_bind.DataMember = m_obj.DtsRaw.Tables(0).TableName
        grid.DataSource = m_bind
        TBX_SerialiseColonne.ReadOnly = True
    End Sub

    Public Overrides ReadOnly Property LeftName() As String
        Get
            Return "Serialized"
        End Get
    End Property

    ''' <summary>
    ''' True only after a grid click since the page was last entered from back. AllowNext uses it to
    ''' tell a new pick from a column kept from an earlier pass.
    ''' </summary>
    Dim m_change As Boolean = False

    Private Sub grid_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grid.CellMouseClick

        Dim colname As String = grid.Columns(grid.SelectedCells(0).ColumnIndex).Name
        TBX_SerialiseColonne.Text = colname
        m_change = True
    End Sub

    Public Overrides Function AllowNext() As Boolean
        Dim isOK As Boolean = True
        EP.Clear()
        Dim colname As String
        Dim dst As DataSet
        If Me.RB_NoSerialise.Checked Then
            m_obj.FlgSerialise = False
            ' A colSerialise of 0 means no column was chosen, which is why column 0 can never
            ' serve as the flag column.
            m_obj.colSerialise = 0
        End If
        If Me.RB_Serialise.Checked Then
            m_obj.FlgSerialise = True
            m_obj.colSerialise = 0
        End If
        If Me.RB_SerialiseAuto.Checked Then
            ' If a column past the first was clicked, its index is stored. If column 0 was
            ' clicked, or nothing was clicked and no column is stored, an error is shown. If
            ' nothing was clicked but a column is already stored (say 3), it is kept.
            If m_change AndAlso grid.SelectedCells(0).ColumnIndex > 0 Then
                colname = grid.Columns(grid.SelectedCells(0).ColumnIndex).Name
                dst = CType(Process.DataObject, CWiz_importObject_PNImport).DtsRaw
                m_obj.colSerialise = grid.SelectedCells(0).ColumnIndex
            ElseIf m_change OrElse m_obj.colSerialise = 0 Then
                EP.SetError(TBX_SerialiseColonne, "Click the column holding the serialized flag; the first column cannot be used.")
                isOK = False
            End If
        End If


        Return isOK
    End Function
    Public Overrides Sub onGoNext()

    End Sub

    Private Sub RB_NoSerialise_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_NoSerialise.CheckedChanged
        grid.Visible = False
        LBL.Enabled = False
        LBL.Visible = False
        Me.TBX_SerialiseColonne.Enabled = False
    End Sub

    Private Sub RB_Serialise_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_Serialise.CheckedChanged
        grid.Visible = False
        LBL.Enabled = False
        LBL.Visible = False
        Me.TBX_SerialiseColonne.Enabled = False
    End Sub

    Private Sub RB_SerialiseAuto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_SerialiseAuto.CheckedChanged
        grid.Visible = True
        LBL.Enabled = True
        LBL.Visible = True
        Me.TBX_SerialiseColonne.Enabled = True
        ' Highlights the row at the import object's rowIndex so the user can spot it among the
        ' grid rows.
        grid.Rows(m_obj.rowIndex).DefaultCellStyle.BackColor = Color.LightSteelBlue
    End Sub

    Public Overrides Sub EnterFromBack()
        m_change = False
        ' Rebuilds the radio choice from stored state: colSerialise 0 selects the fixed no or yes
        ' option, and any other value selects the per-column option.
        If m_obj.colSerialise = 0 Then
            If Not m_obj.FlgSerialise Then
                RB_NoSerialise.Checked = True
            Else
                Me.RB_Serialise.Checked = True
            End If
        Else
            RB_SerialiseAuto.Checked = True
        End If
    End Sub

End Class
