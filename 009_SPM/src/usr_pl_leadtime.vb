' Collects the price list's lead time on one wizard page, either as a single constant or as a
' column of the raw imported table. The page shares the wizard's data object and binds a grid to
' that object's raw table whenever it is entered from either direction. Radio buttons switch which
' input is active, and clicking a grid cell records the chosen column. AllowNext validates the
' choice, and onGoNext stores it on the shared object.
Imports Microsoft.Office.Interop
Imports AMS.Tools.ExcelTools

Public Class usr_pl_leadtime
    Inherits AMS_Wizard.USR_Wizard


#Region " Code généré par le Concepteur Windows Form "

    Private m_obj As CWiz_PriceListObject
    Private m_bind As New CBindingSourceNotSortable
    ''' <summary>
    ''' Column chosen by clicking the grid; it stays 0, the first column, until a cell is clicked.
    ''' </summary>
    Private m_col As Integer

    Public Overrides ReadOnly Property LeftName() As String
        Get
            Return "Lead time"
        End Get
    End Property

#End Region

    Private Sub usr_pl_leadtime_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        m_obj = Process.DataObject
        grid.Visible = False
        LBL.Enabled = False
        Me.RB_LeadtimeConstant.Checked = True
    End Sub

    Public Overrides Sub EnterFromNext()
        setData()
    End Sub

    Public Overrides Sub EnterFromBack()
        setData()
    End Sub

    Private Sub setData()

        m_bind.DataSource = m_obj.DTSRaw
        m_bind.DataMember = m_obj.DTSRaw.Tables(0).TableName

        Me.grid.DataSource = m_bind
        grid.ClearSelection()
        ' Reselects the chosen column on the part-number start row, so returning to the page shows
        ' the earlier pick highlighted.
        grid.Rows(m_obj.PNRowIndex).Cells(m_col).Selected = True
        Me.grid.Rows(m_obj.PNRowIndex).DefaultCellStyle.BackColor = Color.LightSteelBlue

    End Sub

    Public Overrides Sub onGoNext()
        ' saving
        m_obj.LTFixedMode = Me.RB_LeadtimeConstant.Checked
        If m_obj.LTFixedMode Then
            m_obj.LTFixe = Me.TBX_LeadtimeConstant.Text
        Else
            ' Only one of LTFixe or LTColIndex is written, depending on the mode.
            m_obj.LTColIndex = m_col
        End If
    End Sub

    Private Sub RB_LeadtimeConstant_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_LeadtimeConstant.CheckedChanged
        grid.Visible = False
        LBL.Enabled = False

        TBX_LeadtimeConstant.Enabled = True
        TBX_NumeroColonne.Enabled = False
    End Sub

    Private Sub RB_LeadtimeAuto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_LeadtimeAuto.CheckedChanged
        grid.Visible = True
        LBL.Enabled = True

        TBX_LeadtimeConstant.Enabled = False
        TBX_NumeroColonne.Enabled = True
    End Sub

    Private Sub grid_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grid.CellMouseClick
        ' Clicks in the row header column give a negative index and are ignored.
        If e.ColumnIndex < 0 Then Return
        m_col = e.ColumnIndex
        Dim l_name = grid.Columns(grid.SelectedCells(0).ColumnIndex).Name

        TBX_NumeroColonne.Text = l_name
    End Sub

    Public Overrides Function AllowNext() As Boolean
        Dim l_i As Integer = 0
        Me.EP.Clear()

        Dim l_isl As New frm_wizard_invalidFields
        Dim l_bRet As Boolean = True

        ' The mode is set here as well, since validation runs before onGoNext.
        m_obj.LTFixedMode = Me.RB_LeadtimeConstant.Checked
        If m_obj.LTFixedMode Then
            If Not Integer.TryParse(Me.TBX_LeadtimeConstant.Text, l_i) OrElse l_i < 0 Then
                Me.EP.SetError(Me.TBX_LeadtimeConstant, "The field must be numeric, value '0' or greater")
                l_bRet = False
            End If
        Else
            Dim l_dts As DataSet = m_obj.getPNConfirmationDTS
            ' Only rows from the part-number start row to the end of the table are checked.
            For l_row = m_obj.PNRowIndex To m_obj.DTSRaw.Tables(0).Rows.Count - 1
                ' Confirmation rows are offset by PNRowIndex: with PNRowIndex 3, raw row 5 reads
                ' confirmation row 2. Rows not marked found are skipped.
                If Not l_dts.Tables(0).Rows(l_row - m_obj.PNRowIndex)("found") Then
                    Continue For
                End If

                Dim l_str As String = m_obj.DTSRaw.Tables(0).Rows(l_row).Item(m_col).ToString
                ' Every failing cell's text is collected, so the dialog lists all bad values, not
                ' just the first.
                If Not Integer.TryParse(l_str, l_i) OrElse l_i < 0 Then
                    l_bRet = False
                    l_isl.add(l_str)
                End If
            Next

            If Not l_bRet Then
                Me.EP.SetError(Me.TBX_NumeroColonne, "The leadtime must be numeric, value '0' or greater")
                l_isl.ShowDialog()
            End If
        End If
        ' The dialog is created and disposed on every call, even when it is never shown.
        l_isl.Dispose()

        Return l_bRet
    End Function

End Class
