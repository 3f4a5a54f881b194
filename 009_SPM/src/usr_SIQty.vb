''' <summary>
''' Runs the quantity step of a stock import wizard and writes the results into the shared import
''' object taken from the process. The user either types one quantity for every line or picks a grid
''' column whose cell values become per-line quantities. The grid shows the raw dataset, and the
''' page highlights the object's rowIndex row and reselects any previously chosen column on entry.
''' AllowNext validates the choice and only then writes Qty, QtyCol and each Result line's QTY.
''' </summary>
Public Class usr_SIQty
    Inherits DRADEREX_Wizard.USR_Wizard

    Private m_row As Integer
    Private m_col As Integer
    Private m_obj As CWiz_StockImportObject
    Private m_chargement As Boolean = False
    Private m_bind As New CBindingSourceNotSortable

    ''' <summary>
    ''' Constant mode is the default, so the grid stays hidden until column mode is chosen; the
    ''' column box is read-only because only grid clicks fill it.
    ''' </summary>
    Private Sub usr_SIQty_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        grid.Visible = False
        LBL.Enabled = False
        LBL.Visible = False
        RB_FamilyConstant.Checked = True
        m_obj = m_process.DataObject

        m_bind.DataSource = m_obj.DtsRaw
        m_bind.DataMember = m_obj.DtsRaw.Tables(0).TableName
        grid.DataSource = m_bind
        TBX_CondColonne.ReadOnly = True
    End Sub

    Public Overrides Sub EnterFromNext()


        ' QtyCol is set to 0 by constant mode, so a positive value means an earlier pass chose a
        ' column, which is selected again here.
        If m_obj.QtyCol > 0 Then
            grid.ClearSelection()
            grid.Rows(m_obj.rowIndex).Cells(m_obj.QtyCol).Selected = True
        End If

        ' Every row is reset to white first so that only the rowIndex row ends up highlighted.
        For Each row As DataGridViewRow In grid.Rows
            row.DefaultCellStyle.BackColor = Color.White
        Next
        grid.Rows(m_obj.rowIndex).DefaultCellStyle.BackColor = Color.LightSteelBlue

    End Sub
    Private Sub RB_FamilyConstant_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_FamilyConstant.CheckedChanged
        grid.Visible = False
        LBL.Enabled = False
        LBL.Visible = False
        tbx_qty.Enabled = True
        TBX_CondColonne.Enabled = False
        EP.Clear()
    End Sub

    Private Sub RB_FamilyAuto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_FamilyAuto.CheckedChanged
        grid.Visible = True
        LBL.Enabled = True
        LBL.Visible = True
        tbx_qty.Enabled = False
        TBX_CondColonne.Enabled = True
        EP.Clear()
    End Sub

    Public Overrides ReadOnly Property LeftName() As String
        Get
            Return "Quantity"
        End Get
    End Property
    ''' <summary>
    ''' Unlike EnterFromNext, other rows' colours are not reset here.
    ''' </summary>
    Public Overrides Sub EnterFromBack()
        If m_obj.QtyCol > 0 Then
            grid.ClearSelection()
            grid.Rows(m_obj.rowIndex).Cells(m_obj.QtyCol).Selected = True
        End If
        grid.Rows(m_obj.rowIndex).DefaultCellStyle.BackColor = Color.LightSteelBlue
    End Sub

    ''' <summary>
    ''' The column name comes from the first selected cell, not from the clicked cell in the event
    ''' arguments.
    ''' </summary>
    Private Sub grid_CellMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grid.CellMouseClick
        Dim name As String = grid.Columns(grid.SelectedCells(0).ColumnIndex).Name
        TBX_CondColonne.Text = name
    End Sub

    Public Overrides Function AllowNext() As Boolean
        Dim isOK As Boolean = True

        Dim br As New frm_wizard_invalidFields


        EP.Clear()

        If RB_FamilyConstant.Checked = True Then
            Dim qte As Decimal
            ' OrElse stops at the first true test, so CDec runs only on text TryParse accepted;
            ' "0" or "-2" parses but still fails the positive check.
            If tbx_qty.Text = "" OrElse Decimal.TryParse(tbx_qty.Text, qte) = False OrElse CDec(tbx_qty.Text) <= 0 Then
                EP.SetError(tbx_qty, "Select the quantity")
                isOK = False
            Else
                m_obj.Qty = CDec(tbx_qty.Text)
                m_obj.QtyCol = 0
                ' Every line takes the constant quantity, as the column mode writes each row's.
                For Each ligne As CImportPN In m_obj.Result
                    ligne.QTY = m_obj.Qty
                Next
            End If
        End If

        If RB_FamilyAuto.Checked = True Then
            Dim colonne As String = grid.Columns(grid.SelectedCells(0).ColumnIndex).Name
            ' Values are read from the filtered dataset while the grid shows DtsRaw, and filtered
            ' row n is matched to Result(n), so both must line up row for row.
            Dim dtsRaw As DataSet = CType(Process.DataObject, CWiz_StockImportObject).DtsRawFiltre
            m_obj.QtyCol = grid.SelectedCells(0).ColumnIndex
            Dim invalidRow As Integer = -1

            ' In the first pass a value that is unparsable or not positive is an error only when
            ' that Result line has PNISFound set; other lines may hold anything.
            For row As Integer = 0 To dtsRaw.Tables(0).Rows.Count - 1
                Dim test As String = dtsRaw.Tables(0).Rows(row).Item(m_obj.QtyCol).ToString
                Dim qte As Decimal
                Dim isQty As Boolean = Decimal.TryParse(test, qte)
                If isQty = False Then
                    If m_obj.Result(row).PNISFound Then
                        isOK = False
                        br.Add(dtsRaw.Tables(0).Rows(row).Item(m_obj.QtyCol).ToString)
                    End If

                    'ajout de vérifié que le qty était plus que 0
                ElseIf CDec(dtsRaw.Tables(0).Rows(row).Item(m_obj.QtyCol).ToString) <= 0 Then
                    If m_obj.Result(row).PNISFound Then
                        isOK = False
                        br.Add(dtsRaw.Tables(0).Rows(row).Item(m_obj.QtyCol).ToString)
                    End If

                End If

                ' isOK never returns to True inside the loop, so invalidRow keeps the first
                ' failing row.
                If isOK = False AndAlso invalidRow = -1 Then
                    invalidRow = row
                End If
            Next
            ' Quantities are written only when every checked row passed; unparsable values on
            ' lines allowed to skip the check leave their QTY unchanged.
            If isOK = True Then
                For row As Integer = 0 To dtsRaw.Tables(0).Rows.Count - 1
                    Dim test As String = dtsRaw.Tables(0).Rows(row).Item(m_obj.QtyCol).ToString
                    Dim qte As Decimal
                    Dim isQty As Boolean = Decimal.TryParse(test, qte)
                    If isQty = False Then
                    Else
                        qte = CDec(dtsRaw.Tables(0).Rows(row).Item(m_obj.QtyCol).ToString)
                        m_obj.Result(row).QTY = qte
                    End If

                Next
            End If

            ' Column mode clears the constant quantity.
            m_obj.Qty = 0
            If isOK = False Then
                EP.SetError(TBX_CondColonne, "This column contains unvalid quantity : '" & dtsRaw.Tables(0).Rows(invalidRow).Item(m_obj.QtyCol).ToString & "' line " & invalidRow + m_obj.rowIndex + 1)
                isOK = False
            End If
        End If

        Return isOK
    End Function

    Public Overrides Sub onGoNext()

    End Sub
End Class
