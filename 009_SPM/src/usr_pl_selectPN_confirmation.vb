''' <summary>
''' Price list wizard: the part numbers read from the sheet, each found in the database or not
''' (the same page as the UOM confirmation, on the PN check).
''' </summary>
Public Class usr_pl_selectPN_confirmation
    Inherits usr_pl_uom_confirmation

    Public Sub New()
        MyBase.New()
        Me.Title = "Confirm the part number list"
        Me.chk_notFound.Text = "Show only not found PNs / lines"
    End Sub

    Public Overrides Sub EnterFromNext()
        Dim ds As DataSet = CType(Process.DataObject, CWiz_PriceListObject).getPNConfirmationDTS
        bind.RemoveFilter()
        chk_notFound.Checked = False
        bind.DataSource = ds
        bind.DataMember = ds.Tables(0).TableName
        grid.DataSource = bind
        grid.Columns.Item(1).Width = 50
        grid.Columns.Item(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        Me.lbl_lignes.Text = ds.Tables(0).Rows.Count.ToString & " lines :"
        Me.lbl_found.Text = ds.Tables(0).Select("found = 1").Length.ToString & " PN found"
    End Sub
End Class
