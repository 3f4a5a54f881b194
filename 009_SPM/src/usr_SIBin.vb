''' <summary>
''' Wizard page that sets where imported stock is placed, reading and writing the
''' CWiz_StockImportObject held by the process. The grid shows the raw rows, and clicking a cell
''' copies its column name into the text box. The constant choice stores bin ID 1, "SP" and column
''' -1, while the column choice checks each row of DtsRawFiltre in that column with
''' isbinNumberExiste. Known bins are written into the matching Result entry and unknown ones are
''' gathered into an invalid-fields form. The update-mode radio buttons then set BinUpdateMode, and
''' the create and force modes let the page advance even when some bins are unknown.
''' </summary>
Public Class usr_SIBin
    Dim m_row, m_col As Integer
    Dim m_obj As CWiz_StockImportObject
    Dim m_chargement As Boolean = False
    Dim m_bind As New CBindingSourceNotSortable

    Private Sub usr_SIBin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        grid.Visible = False
        LBL.Enabled = False
        RB_uomConstant.Checked = True
        m_obj = CType(m_process.DataObject, CWiz_StockImportObject)
        m_bind.DataSource = m_obj.DtsRaw
        m_bind.DataMember = m_obj.DtsRaw.Tables(0).TableName
        grid.DataSource = m_bind
        TBX_uomColonne.ReadOnly = True
    End Sub

    Public Overrides Sub EnterFromBack()
        ' ColBin -1 is what the standby choice stores, so no selection is restored then.
        If m_obj.ColBin >= 0 Then
            grid.ClearSelection()
            ' Restores the chosen column on the row at rowIndex, the first data row, which is also
            ' the row highlighted below.
            grid.Rows(m_obj.rowIndex).Cells(m_obj.ColBin).Selected = True
        End If

        grid.Rows(m_obj.rowIndex).DefaultCellStyle.BackColor = Color.LightSteelBlue

    End Sub

    Public Overrides Sub EnterFromNext()
        If m_obj.ColBin >= 0 Then
            grid.ClearSelection()
            grid.Rows(m_obj.rowIndex).Cells(m_obj.ColBin).Selected = True
        End If

        grid.Rows(m_obj.rowIndex).DefaultCellStyle.BackColor = Color.LightSteelBlue

    End Sub
    Private Sub RB_UOMConstant_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RB_uomConstant.CheckedChanged
        grid.Visible = False
        LBL.Enabled = False
        LBL.Visible = False
        TBX_uomColonne.Enabled = False
    End Sub
    Private Sub RB_UOMAuto_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RB_uomAuto.CheckedChanged
        grid.Visible = True
        LBL.Enabled = True
        LBL.Visible = True
        TBX_uomColonne.Enabled = True
    End Sub
    Public Overrides ReadOnly Property LeftName() As String
        Get
            Return "Bin number"
        End Get
    End Property

    Private Sub grid_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grid.CellMouseClick
        Dim col_name As String = grid.Columns(grid.SelectedCells(0).ColumnIndex).Name

        TBX_uomColonne.Text = col_name

    End Sub
    Public Overrides Function AllowNext() As Boolean
        Dim result As Boolean = True
        Dim frm As New frm_wizard_invalidFields
      
        EP.Clear()

        If Me.RB_uomConstant.Checked Then
            m_obj.ConstIDBin = 1
            m_obj.ConstBin = "SP"
            m_obj.ColBin = -1
        End If

        If Me.RB_uomAuto.Checked Then
            Dim col_name As String = grid.Columns(grid.SelectedCells(0).ColumnIndex).Name
            Dim dts As DataSet = CType(Process.DataObject, CWiz_StockImportObject).DtsRawFiltre
            ' The grid is bound to DtsRaw but the filtered copy keeps the same columns, so the
            ' grid's column index addresses DtsRawFiltre directly.
            m_obj.ColBin = grid.SelectedCells(0).ColumnIndex
            Dim binNumber As String
            Dim binID As Integer

            For i As Integer = 0 To dts.Tables(0).Rows.Count - 1
                binNumber = Convert.ToString(dts.Tables(0).Rows(i)(m_obj.ColBin))
                ' A returned ID of 0 marks an unknown bin number; for example values "A1", "ZZ",
                ' "B2" with only "ZZ" unknown fill Result(0) and Result(2) and list "ZZ" in frm.
                binID = SPM_Core.rs_PN.isbinNumberExiste(binNumber)
                If binID = 0 Then
                    result = False
                    frm.add(binNumber)
                Else
                    m_obj.Result(i).IDBin = binID
                    m_obj.Result(i).Bin = binNumber
                End If
            Next
            m_obj.ConstBin = CStr(0)


            If Not result Then
                EP.SetError(TBX_uomColonne, "This column contains unknown bin number")
                result = False
            Else
                m_obj.ColBin = grid.SelectedCells(0).ColumnIndex
            End If
        End If

        ' The mode choice runs last so it can override the column check: letPreviousPosition keeps
        ' a False result and shows the unknown bins, while the other two modes return True
        ' regardless.
        If Me.rb_letPrevious.Checked Then
            m_obj.BinUpdateMode = TalvoVia.CPN.eBinUpdateMode.letPreviousPosition
            If Not result Then frm.ShowDialog()
        ElseIf Me.rb_createNew.Checked Then
            m_obj.BinUpdateMode = TalvoVia.CPN.eBinUpdateMode.createAndSetNewPosition
            result = True
        ElseIf Me.rb_force.Checked Then
            m_obj.BinUpdateMode = TalvoVia.CPN.eBinUpdateMode.forceCreateAndSetNewPosition
            result = True
        End If

        frm.Dispose()
        Return result

    End Function

    Public Overrides Sub onGoNext()

    End Sub
End Class
