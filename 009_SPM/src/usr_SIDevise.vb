' Lets the user set the currency of each imported stock line, either as one constant currency from
' a combo of standard currencies or as a column chosen in a grid of the raw import data. Load
' binds both inputs and starts in constant mode, and the radio handlers switch which input is
' active. AllowNext checks the choice and writes it into the shared import object, including
' per-row Result entries. The Enter handlers restore the earlier selection and pass over the step
' when there is no price column.
Imports SPM_Core

Public Class usr_SIDevise
    Inherits AMS_Wizard.USR_Wizard

    Dim m_row As Integer
    Dim m_col As Integer
    Dim m_obj As CWiz_StockImportObject
    Private m_chargement As Boolean = False
    Dim m_bind As New CBindingSourceNotSortable
    Dim m_visible As Boolean = True

    Private Sub usr_SIDevise_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        init_comboUOM()
        grid.Visible = False
        Me.LBL.Enabled = False
        Me.RB_UOMConstant.Checked = True
        ' m_obj is the wizard process's data object, the same object usr_SIEnd passes on to the
        ' receipt form.
        m_obj = m_process.DataObject
        m_bind.DataSource = m_obj.DtsRaw
        m_bind.DataMember = m_obj.DtsRaw.Tables(0).TableName
        Me.grid.DataSource = m_bind

        CBX_UOMConstant.DroppedDown = False
        CBX_UOMConstant.DropDownStyle = ComboBoxStyle.DropDownList
        TBX_UOMColonne.ReadOnly = True
    End Sub

    Public Overrides Sub EnterFromBack()
        ' ColCurrency -1 means constant mode. Reselecting the saved cell keeps SelectedCells(0) on
        ' the chosen column, which AllowNext reads.
        If m_obj.ColCurrency >= 0 Then
            Me.grid.ClearSelection()
            Me.grid.Rows(m_obj.rowIndex).Cells(m_obj.ColCurrency).Selected = True
        End If
        Me.grid.Rows(m_obj.rowIndex).DefaultCellStyle.BackColor = Color.LightSteelBlue

        ' Arriving from the next step with no price column moves straight back again, so the step
        ' is skipped in both directions.
        If m_obj.ColPrice = -1 Then
            m_process.WizForm.goBack()
        End If

    End Sub

    Public Overrides Sub EnterFromNext()
        If m_obj.ColCurrency >= 0 Then
            Me.grid.ClearSelection()
            Me.grid.Rows(m_obj.rowIndex).Cells(m_obj.ColCurrency).Selected = True
        End If
        Me.grid.Rows(m_obj.rowIndex).DefaultCellStyle.BackColor = Color.LightSteelBlue
        m_visible = True

        If m_obj.ColPrice = -1 Then
            ' With no price column the currency and its column become -1 and m_visible is
            ' cleared, so AllowNext passes without checks.
            m_obj.ConstIDCurrency = -1
            m_obj.ColCurrency = -1
            m_visible = False
            m_process.WizForm.goNext()
        End If
    End Sub

    Private Sub RB_UOMConstant_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_UOMConstant.CheckedChanged
        grid.Visible = False
        Me.LBL.Enabled = False
        Me.LBL.Visible = False
        CBX_UOMConstant.Enabled = True
        TBX_UOMColonne.Enabled = False
        EP.Clear()
    End Sub

    Private Sub RB_UOMAuto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_UOMAuto.CheckedChanged
        grid.Visible = True
        Me.LBL.Enabled = True
        Me.LBL.Visible = True
        CBX_UOMConstant.Enabled = False
        TBX_UOMColonne.Enabled = True
        EP.Clear()
    End Sub


    Public Overrides ReadOnly Property LeftName() As String
        Get
            Return "Currency"
        End Get
    End Property

    Private Sub grid_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grid.CellMouseClick
        ' This only shows the clicked column's name; AllowNext reads the grid selection itself,
        ' not this text box.
        Dim ColumnName = Me.grid.Columns(Me.grid.SelectedCells.Item(0).ColumnIndex).Name
        Me.TBX_UOMColonne.Text = ColumnName
    End Sub

    Public Overrides Function AllowNext() As Boolean
        Dim fc As Boolean = True
        Dim frm As New frm_wizard_invalidFields
        ' m_visible is false only after EnterFromNext skipped the step, so nothing is checked or
        ' written to m_obj.
        If Not m_visible Then
            frm.Dispose()
            Return True
        End If
        EP.Clear()

        If RB_UOMConstant.Checked = True Then
            If CBX_UOMConstant.Text = "" Then
                EP.SetError(CBX_UOMConstant, "The condition must be selected")
                fc = False
            Else
                ' SelectedValue comes from the ID column of the currency table (ValueMember), and
                ' ColCurrency -1 marks constant mode for the Enter handlers.
                m_obj.ConstIDCurrency = CInt(CBX_UOMConstant.SelectedValue)
                m_obj.ConstCurrency = CBX_UOMConstant.Text
                m_obj.ColCurrency = -1
            End If
        End If

        If RB_UOMAuto.Checked Then
            Dim ColumnName As String = Me.grid.Columns(Me.grid.SelectedCells.Item(0).ColumnIndex).Name
            Dim dts As DataSet = CType(Process.DataObject, CWiz_StockImportObject).DtsRawFiltre
            Dim value As String
            Dim i As Integer
            ' The grid column index is used directly as the column index into the first table of
            ' DtsRawFiltre, and row i of that table is paired with Result(i).
            m_obj.ColCurrency = Me.grid.SelectedCells(0).ColumnIndex
            For i = 0 To dts.Tables(0).Rows.Count - 1

                value = Convert.ToString(dts.Tables(0).Rows(i).Item(m_obj.ColCurrency))
                ' A returned ID of 0 means the cell value is not a known currency.
                Dim l_IDCurrency = rs_PN.isCurrencyExiste(value)

                If l_IDCurrency = 0 Then
                    ' An unknown currency blocks the step only on rows where PNISFound is true;
                    ' other rows simply keep no currency.
                    If m_obj.Result(i).PNISFound Then
                        fc = False
                        frm.add(value)

                    End If
                Else
                    m_obj.Result(i).IDCurrency = l_IDCurrency
                    m_obj.Result(i).Currency = value
                End If
            Next
            m_obj.ConstCurrency = 0
            ' All unknown values gathered in frm are shown together in one dialog and the step
            ' stays blocked, although rows with known currencies have already had their Result
            ' updated.
            If Not fc Then
                EP.SetError(TBX_UOMColonne, "This column contains unknown currency")
                fc = False
                frm.ShowDialog()
            Else
                m_obj.ColCurrency = Me.grid.SelectedCells.Item(0).ColumnIndex
            End If
        End If
        frm.Dispose()
        Return fc
    End Function

    Public Overrides Sub onGoNext()
    End Sub

    Private Sub init_comboUOM()

        ' The combo lists the standard currencies, showing LIBELLE and returning ID as
        ' SelectedValue.
        Dim dt As DataTable = DonneesStandard.Devises

        CBX_UOMConstant.DisplayMember = "LIBELLE"
        CBX_UOMConstant.ValueMember = "ID"
        CBX_UOMConstant.DataSource = dt

    End Sub

End Class
