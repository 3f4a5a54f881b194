''' <summary>
''' Runs the serial number step of the same stock import wizard and sets or clears each Result
''' line's SN. The constant option takes no input and clears any column choice, while the column
''' option copies the chosen grid column's filtered cell text into the lines. Entering the page
''' reselects an earlier chosen column, and entering from the next step also highlights the rowIndex
''' row.
''' </summary>
Public Class usr_SISN
    Inherits DRADEREX_Wizard.USR_Wizard

    Private m_row As Integer
    Private m_col As Integer
    Private m_obj As CWiz_StockImportObject
    Private m_chargement As Boolean = False
    Private m_bind As New CBindingSourceNotSortable

    Private Sub usr_SISN_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        grid.Visible = False
        LBL.Enabled = False
        LBL.Visible = False
        ' Constant mode is the default, keeping the grid hidden until column mode is picked.
        RB_FamilyConstant.Checked = True
        m_obj = m_process.DataObject
        m_bind.DataSource = m_obj.DtsRaw
        m_bind.DataMember = m_obj.DtsRaw.Tables(0).TableName
        grid.DataSource = m_bind
        TBX_CondColonne.ReadOnly = True

    End Sub

    Public Overrides Sub EnterFromNext()


        ' SNCol greater than 0 means a column was chosen before, since constant mode resets it to
        ' 0.
        If m_obj.SNCol > 0 Then
            grid.ClearSelection()
            grid.Rows(m_obj.rowIndex).Cells(m_obj.SNCol).Selected = True
        End If

        grid.Rows(m_obj.rowIndex).DefaultCellStyle.BackColor = Color.LightSteelBlue

    End Sub
    Public Overrides Sub EnterFromBack()
        If m_obj.SNCol > 0 Then
            grid.ClearSelection()
            grid.Rows(m_obj.rowIndex).Cells(m_obj.SNCol).Selected = True
        End If
    End Sub
    Private Sub RB_FamilyConstant_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_FamilyConstant.CheckedChanged
        grid.Visible = False
        LBL.Enabled = False
        LBL.Visible = False
        TBX_CondColonne.Enabled = False
    End Sub

    Private Sub RB_FamilyAuto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_FamilyAuto.CheckedChanged
        grid.Visible = True
        LBL.Enabled = True
        LBL.Visible = True
        TBX_CondColonne.Enabled = True
        ' The highlight is set here as well, so it shows when the grid is revealed.
        grid.Rows(m_obj.rowIndex).DefaultCellStyle.BackColor = Color.LightSteelBlue
    End Sub


    Public Overrides ReadOnly Property LeftName() As String
        Get
            Return "Serial Number"
        End Get
    End Property

    ''' <summary>
    ''' The column name comes from the first selected cell.
    ''' </summary>
    Private Sub grid_CellMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grid.CellMouseClick
        Dim name As String = grid.Columns(grid.SelectedCells(0).ColumnIndex).Name
        TBX_CondColonne.Text = name

    End Sub

    Public Overrides Function AllowNext() As Boolean
        Dim isOK As Boolean = True

        EP.Clear()

        If RB_FamilyConstant.Checked = True Then
            ' SN values read from a column on an earlier pass are cleared.
            m_obj.SNCol = 0
            For Each ligne As CImportPN In m_obj.Result
                ligne.SN = Nothing
            Next
        End If

        If RB_FamilyAuto.Checked = True Then
            Dim colonne As String = grid.Columns(grid.SelectedCells(0).ColumnIndex).Name
            Dim dtsRaw As DataSet = CType(Process.DataObject, CWiz_StockImportObject).DtsRawFiltre
            m_obj.SNCol = grid.SelectedCells(0).ColumnIndex
            ' Each filtered row's cell text is copied unvalidated into the Result line at the same
            ' index, so the filtered table and Result must have matching row order.
            For row As Integer = 0 To dtsRaw.Tables(0).Rows.Count - 1
                Dim SN As String = dtsRaw.Tables(0).Rows(row).Item(m_obj.SNCol).ToString
                m_obj.Result(row).SN = SN
            Next

        End If

        ' isOK is never set to False here, so this step always lets the wizard advance.
        Return isOK
    End Function

    Public Overrides Sub onGoNext()

    End Sub
End Class
