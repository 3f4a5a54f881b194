Imports System.IO
Imports WelreRex
Imports Xunit

Public Class CExcelWithSmartXLSTests

    ''' <summary>
    ''' Answers the dialogs that ExportGrid opens, as Mono draws them: the save dialog gets the file
    ''' name and Save, the question whether to open the file gets No.
    ''' </summary>
    Private Shared Function AnswerDialogs(ByVal fileName As String) As Timer
        ' A WinForms Timer ticks on the UI thread, so its handler runs while the modal dialogs
        ' opened by ExportGrid pump messages.
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick,
            Sub()
                ' ToList copies the open forms first, because clicking Save or No closes a dialog
                ' and changes Application.OpenForms during the loop.
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                    ' Removing "&" lets the match ignore the mnemonic marker in the button's text.
                    Dim save As Button = FindControl(Of Button)(f, Function(b) b.Text.Replace("&", "") = "Save")
                    If save IsNot Nothing Then
                        ' Only an exact ComboBox in DropDown style matches, which skips derived
                        ' types and drop-down lists. The file name is typed there before Save is
                        ' clicked.
                        FindControl(Of ComboBox)(f, Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = fileName
                        save.PerformClick()
                    End If
                    Dim no As Button = FindControl(Of Button)(f, Function(b) b.Text.Replace("&", "") = "No")
                    If no IsNot Nothing Then no.PerformClick()
                Next
            End Sub
        t.Start()
        Return t
    End Function

    ''' <summary>
    ''' Searches depth first: a control is tested before its children, and the first match in
    ''' Controls order is returned, or Nothing if there is none.
    ''' </summary>
    Private Shared Function FindControl(Of T As Control)(ByVal parent As Control, ByVal match As Func(Of T, Boolean)) As T
        For Each c As Control In parent.Controls
            If TypeOf c Is T AndAlso match(DirectCast(c, T)) Then Return DirectCast(c, T)
            Dim found As T = FindControl(c, match)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub Grid_exported_to_a_file_reads_back_with_the_header_row_first()
        Dim fileName As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".xls")

        Dim data As New DataTable
        data.Columns.Add("PN", GetType(String))
        data.Columns.Add("INTERNAL", GetType(String))
        data.Columns.Add("DUE", GetType(DateTime))
        data.Columns.Add("QTY", GetType(Decimal))
        data.Columns.Add("IDSITE", GetType(Integer))
        data.Rows.Add("BOLT-12", "x", New DateTime(2020, 5, 17), 12.5D, 2)
        data.Rows.Add("NUT-4", "y", DBNull.Value, 3D, 1)

        Using frm As New Form
            ' With AllowUserToAddRows off, the grid has no empty new row to export.
            Dim grid As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False}
            frm.Controls.Add(grid)
            frm.Show()
            grid.DataSource = data
            grid.Columns("INTERNAL").Visible = False
            ' IDSITE is replaced by a combo box column bound to the same field, so the export
            ' writes the text it shows rather than the stored number.
            grid.Columns.Remove("IDSITE")
            Dim site As New DataGridViewComboBoxColumn With {.Name = "SITE", .HeaderText = "Site", .DataPropertyName = "IDSITE"}
            site.Items.AddRange(1, 2)
            grid.Columns.Add(site)
            ' DoEvents lets the grid bind to the data and build its rows before the export.
            Application.DoEvents()

            Dim answers As Timer = AnswerDialogs(fileName)
            Try
                CExcelWithSmartXLS.ExportGrid(grid, "Stock")
            Finally
                ' Stopping the timer in Finally ends the clicking even when ExportGrid throws.
                answers.Stop()
            End Try
        End Using

        Try
            ' The import names its columns by letter and gives the header row as the first data
            ' row.
            Dim table As DataTable = CExcelWithSmartXLS.ImportDataTable(fileName).Tables(0)

            ' The hidden column leaves no gap; the combo box column gives text, not numbers.
            Assert.Equal({"A", "B", "C", "D"}, table.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).ToArray)
            Assert.Equal(3, table.Rows.Count)
            Assert.Equal({"PN", "DUE", "QTY", "Site"}, table.Rows(0).ItemArray)
            ' The decimal QTY comes back as a Double (12.5R), and the site comes back as the text
            ' "2".
            Assert.Equal({"BOLT-12", New DateTime(2020, 5, 17), 12.5R, "2"}, table.Rows(1).ItemArray)
            Assert.Equal({"NUT-4", DBNull.Value, 3.0R, "1"}, table.Rows(2).ItemArray)
        Finally
            ' The exported file is deleted even when an assert fails.
            File.Delete(fileName)
        End Try
    End Sub

End Class
