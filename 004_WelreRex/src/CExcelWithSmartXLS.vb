' Exports grid contents to an .xls workbook through SmartXLS and reads a workbook back into a
' DataSet. Both ExportGrid overloads follow the same path: ask for a file name, show a wait
' cursor, write a bold header row and then one sheet row per data item for each visible column,
' save, restore the cursor, and offer to open the file. The WPF overload takes column order,
' visibility and width from the binder's column rows, while the WinForms overload uses the
' DataGridView's own columns. ImportDataTable renames the imported columns to spreadsheet letters
' through ColumnLetters.
Imports SmartXLS

Public Class CExcelWithSmartXLS

    Shared Sub ExportGrid(ByVal grid As Microsoft.Windows.Controls.DataGrid, ByVal gb As LorneNo.CGridBinderWPF, Optional ByVal title As String = "")

        gb.updateDescriptor()

        ' Slashes cannot appear in a file name, so a title such as "Sales 1/2" is suggested as
        ' "Sales 1-2".
        title = title.Replace("/", "-")

        ' Choose filename
        Dim dlg As New System.Windows.Forms.SaveFileDialog()
        dlg.Filter = "Excel file (*.xls)|*.xls"

        If (title <> "") Then
            dlg.FileName = title
        End If
        ' Cancelling the dialog returns before the cursor changes or any workbook is built, so
        ' nothing is written.
        If (dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            title = dlg.FileName
        Else : Exit Sub
        End If


        ' Grid export wait
        Dim currentCursor As System.Windows.Forms.Cursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Dim book As New WorkBook()

        ' Style for title
        Dim style As RangeStyle = book.getRangeStyle()
        style.FontBold = True
        style.HorizontalAlignment = 2

        ' Columns order
        Dim i As Integer = 0
        ' Private and compulsory column rows are never exported, whatever their visibility.
        Dim cols = From row As PeldeRex.DTS_SpreadColonnes.TBL_SpreadColonneRow In gb.Rows
                   Where Not (row._PRIVATE OrElse row.COMPULSORY)
                   Select row

        Dim orderedCols As IList(Of PeldeRex.DTS_SpreadColonnes.TBL_SpreadColonneRow)
        ' With preferences available the user's rang order is used; otherwise the default
        ' RANGDEFAUT order.
        If gb.isPrefAvailaible Then
            orderedCols = (From row In cols
                     Order By row.rang
                     Select row).ToList
        Else
            orderedCols = (From row In cols
                     Order By row.RANGDEFAUT
                     Select row).ToList
        End If

        For Each col As PeldeRex.DTS_SpreadColonnes.TBL_SpreadColonneRow In orderedCols.ToList

            ' Visibility
            Dim visibility As Boolean
            Dim width As Integer

            ' Visibility and width come from per-column preferences when the binder has them for
            ' this column, otherwise from the column's defaults.
            If gb.isPrefAvailaible(col) Then
                visibility = col.visible
                width = col.width
            Else
                visibility = col.VISIBLEDEFAUT
                width = col.WIDTHDEFAUT
            End If

            ' Hidden columns do not advance i, so exported columns stay contiguous: if the second
            ' of three columns is hidden, the third lands in sheet column 1.
            If Not visibility Then
            Else

                ' Header
                Dim c As Integer = 0
                book.setText(c, i, gb.TextTranslator.getLocalStr(col.HEADER))
                ' The grid width is multiplied by 50 for the sheet column width; a width of 100
                ' gives 5000.
                book.setColWidth(i, width * 50)
                book.setRangeStyle(style, c, i, c, i)

                ' Datas
                For Each item As Object In grid.Items
                    Dim row As DataRowView = TryCast(item, DataRowView)
                    ' Items that are not DataRowView are skipped before c advances, so they leave
                    ' no blank rows.
                    If row Is Nothing Then Continue For
                    c += 1
                    ' DBNull values leave the cell empty, but c has already advanced, so later
                    ' rows keep their positions.
                    If Not TypeOf row(col.NOMCHAMPS) Is DBNull Then
                        If TypeOf row(col.NOMCHAMPS) Is String Then
                            book.setText(c, i, row(col.NOMCHAMPS).ToString)
                        ElseIf TypeOf row(col.NOMCHAMPS) Is DateTime Then
                            ' Dates are stored as OLE Automation serial numbers, with a per-cell
                            ' short-date format from the installed UI culture, so the sheet shows
                            ' them as dates rather than as numbers.
                            book.setNumber(c, i, CDate(row(col.NOMCHAMPS)).ToOADate)
                            Dim s As RangeStyle = book.getRangeStyle
                            s.FontBold = False
                            s.CustomFormat = System.Globalization.CultureInfo.InstalledUICulture.DateTimeFormat.ShortDatePattern
                            book.setRangeStyle(s, c, i, c, i)
                        Else
                            ' Any other type must convert through CDbl, or the conversion throws.
                            book.setNumber(c, i, CDbl(row(col.NOMCHAMPS)))
                        End If
                    End If
                Next
                i += 1
            End If
        Next

        ' Save document
        book.write(title)
        ' The saved cursor is restored only after the file has been written.
        System.Windows.Forms.Cursor.Current = currentCursor


        ' Open Book is required
        If MsgBox("Excel file is successfully exported. Would you like to open it ? ", MsgBoxStyle.YesNo, "Excel") = MsgBoxResult.Yes Then
            ' Process.Start on the file path opens it with whatever application is associated with
            ' .xls files.
            System.Diagnostics.Process.Start(title)
        End If

    End Sub

    Shared Sub ExportGrid(ByVal grid As System.Windows.Forms.DataGridView, Optional ByVal title As String = "")

        title = title.Replace("/", "-")

        ' Choose filename
        Dim dlg As New System.Windows.Forms.SaveFileDialog
        dlg.Filter = "Excel file (*.xls)|*.xls"
        If (title <> "") Then
            dlg.FileName = title
        End If
        If (dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            title = dlg.FileName
        Else : Exit Sub
        End If


        ' Grid export wait
        Dim currentCursor As System.Windows.Forms.Cursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Dim book As New WorkBook()

        ' Style for title
        Dim style As RangeStyle = book.getRangeStyle()
        style.FontBold = True
        style.HorizontalAlignment = 2

        ' Columns order
        Dim i As Integer = 0
        ' Columns are taken in the order of the Columns collection, not their display order.
        For Each col As System.Windows.Forms.DataGridViewColumn In grid.Columns

            If Not col.Visible Then
            Else

                ' Header
                Dim c As Integer = 0
                book.setText(c, i, col.HeaderText)
                book.setColWidth(i, col.Width * 50)
                book.setRangeStyle(style, c, i, c, i)

                ' Datas
                For Each row As System.Windows.Forms.DataGridViewRow In grid.Rows
                    ' Every row, including an empty new-row placeholder, advances c; cells holding
                    ' Nothing or DBNull are left blank.
                    c += 1
                    If Not TypeOf row.Cells(col.Index).Value Is DBNull _
                        AndAlso row.Cells(col.Index).Value IsNot Nothing Then
                        ' String and combo box columns write EditedFormattedValue, so a combo box
                        ' exports its displayed text rather than its underlying value.
                        If col.ValueType Is GetType(String) _
                            OrElse TypeOf col Is System.Windows.Forms.DataGridViewComboBoxColumn Then
                            book.setText(c, i, row.Cells(col.Index).EditedFormattedValue.ToString)
                        ElseIf col.ValueType Is GetType(DateTime) Then
                            book.setNumber(c, i, CDate(row.Cells(col.Index).Value).ToOADate)
                            Dim s As RangeStyle = book.getRangeStyle
                            s.FontBold = False
                            s.CustomFormat = System.Globalization.CultureInfo.InstalledUICulture.DateTimeFormat.ShortDatePattern
                            book.setRangeStyle(s, c, i, c, i)
                        Else
                            book.setNumber(c, i, CDbl(row.Cells(col.Index).Value))
                        End If
                    End If
                Next
                i += 1
            End If
        Next

        ' Save document
        book.write(title)
        System.Windows.Forms.Cursor.Current = currentCursor


        ' Open Book is required
        If MsgBox("Excel file is successfully exported. Would you like to open it ? ", MsgBoxStyle.YesNo, "Excel") = MsgBoxResult.Yes Then
            System.Diagnostics.Process.Start(title)
        End If

    End Sub

    Shared Function ImportDataTable(ByVal filename As String) As System.Data.DataSet

        Dim wb As New WorkBook
        wb.read(filename)

        ' Import dans un DataSet
        ImportDataTable = New System.Data.DataSet
        ' The sheet that was read becomes the DataSet's only table, which is why the loop below
        ' uses Tables(0).
        ImportDataTable.Tables.Add(wb.ExportDataTable())

        ' Renomme les colonnes
        For Each col As System.Data.DataColumn In ImportDataTable.Tables(0).Columns
            ' Columns are renamed A, B, C and so on by ordinal, so callers can address them as in
            ' a spreadsheet.
            col.ColumnName = ColumnLetters(col.Ordinal)
        Next

    End Function

    ''' <summary>
    ''' Converts a zero-based ordinal to spreadsheet column letters: 0 gives A, 25 gives Z, 26 gives
    ''' AA. For 27, n starts at 28, becomes 27, yields B, then n is 1, becomes 0 and yields A,
    ''' giving AB.
    ''' </summary>
    Private Shared Function ColumnLetters(ByVal ordinal As Integer) As String
        Dim name As String = ""
        Dim n As Integer = ordinal + 1
        While n > 0
            ' Decrementing before Mod makes each digit run from 1 to 26 instead of 0 to 25,
            ' because the letters have no zero.
            n -= 1
            name = Chr(65 + (n Mod 26)) & name
            n \= 26
        End While
        Return name
    End Function

End Class
