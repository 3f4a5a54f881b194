''' <summary>
''' A step that always allows moving on and shows the unit-of-measure confirmation table from the
''' shared price-list object. It shows counts of all lines and of found lines, and a checkbox can
''' filter the grid down to the lines not found.
''' </summary>
Public Class usr_pl_uom_confirmation
    Inherits AMS_Wizard.USR_Wizard

    Private m_obj As CWiz_PriceListObject

    Public Overrides Function AllowNext() As Boolean
        Return True
    End Function

    Private Sub usr_pl_uom_confirmation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        m_obj = Process.DataObject
    End Sub

    Public Overrides ReadOnly Property LeftName() As String
        Get
            Return "Confirmation"
        End Get
    End Property

    Private Sub setData()
        Dim ds As DataSet = m_obj.getUOMConfirmationDTS
        bind.DataSource = ds
        bind.DataMember = ds.Tables(0).TableName
        grid.DataSource = bind
        ' Widths are set by position, so the table needs at least three columns; the first one
        ' fills the space left.
        grid.Columns.Item(2).Width = 50
        grid.Columns.Item(1).Width = 50
        grid.Columns.Item(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

        Me.lbl_lignes.Text = ds.Tables(0).Rows.Count.ToString & " lines :"
        ' Counts rows whose found column equals 1, the counterpart of the "found = 0" filter
        ' below.
        Me.lbl_found.Text = ds.Tables(0).Select("found = 1").Length.ToString & " UOM found"
    End Sub

    Public Overrides Sub EnterFromNext()
        ' Only entering from the previous step rebuilds the grid and counts here.
        setData()
    End Sub

    Private Sub chk_notFound_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_notFound.CheckedChanged
        If Me.chk_notFound.Checked Then
            Me.bind.Filter = "found = 0"
        Else
            ' Removing the filter shows all lines again.
            bind.RemoveFilter()
        End If
    End Sub
End Class
