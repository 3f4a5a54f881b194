''' <summary>
''' Page of the price list wizard where the user clicks a cell of the imported sheet to choose a
''' column (the PN, the MOQ, the price...). Each page of this kind says which column it reads and
''' where it keeps it; in the sheet the first PN row stays highlighted once it is known.
''' </summary>
Public Class usr_pl_columnChoice
    Inherits AMS_Wizard.USR_Wizard

    Protected m_obj As CWiz_PriceListObject
    Private m_bind As New CBindingSourceNotSortable
    ''' <summary>Column (and row) of the last clicked cell; -1 until a cell is clicked.</summary>
    Protected m_col As Integer = -1
    Protected m_row As Integer = -1

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub usr_pl_columnChoice_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        m_obj = Process.DataObject
    End Sub

    ''' <summary>
    ''' False for a page that does not apply to the price mode chosen before (vertical or
    ''' horizontal): the wizard then passes over it.
    ''' </summary>
    Protected Overridable ReadOnly Property Applicable() As Boolean
        Get
            Return True
        End Get
    End Property

    Public Overrides Sub EnterFromNext()
        If m_obj Is Nothing Then m_obj = Process.DataObject
        If Not Applicable Then
            Process.WizForm.goNext()
            Return
        End If
        setData()
    End Sub

    Public Overrides Sub EnterFromBack()
        If Not Applicable Then
            Process.MovePrevious(1)
            Return
        End If
        setData()
    End Sub

    Private Sub setData()
        m_bind.DataSource = m_obj.DTSRaw
        m_bind.DataMember = m_obj.DTSRaw.Tables(0).TableName
        grid.DataSource = m_bind
        grid.ClearSelection()
        If m_obj.PNRowIndex < grid.Rows.Count Then grid.Rows(m_obj.PNRowIndex).DefaultCellStyle.BackColor = Color.LightSteelBlue
        If m_col >= 0 AndAlso m_row >= 0 AndAlso m_row < grid.Rows.Count AndAlso m_col < grid.Columns.Count Then grid.Rows(m_row).Cells(m_col).Selected = True
    End Sub

    Private Sub grid_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grid.CellMouseClick
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
        m_col = e.ColumnIndex
        m_row = e.RowIndex
        TBX_Colonne.Text = grid.Columns(m_col).Name
        EP.Clear()
    End Sub

    Public Overrides Function AllowNext() As Boolean
        If Not Applicable Then Return True
        EP.Clear()
        If m_col < 0 Then
            EP.SetError(TBX_Colonne, "Please click a cell of the column")
            Return False
        End If
        Return True
    End Function
End Class
