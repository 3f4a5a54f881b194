''' <summary>
''' Builds a read-only FarPoint Spread grid of discrepancies and fills it from one SQL query when
''' the form is created. The constructor wraps this setup in DebutAttente and FinAttente.
''' MiseEnFormeSpread describes nine columns as SpreadColumn entries, hands them to initSpread to
''' shape every sheet of FPS_RESULT, then binds the first table of the query result to the active
''' sheet. Columns bind by name, so each Champs value must match a column name in that table.
''' ExportToExcel saves the grid to an Excel file the user picks.
''' </summary>
Public Class FRM_Discrepancy

    Private Class ColHeader
        Public m_Libelle As String
        Public m_NbCol As Integer

        Sub New(ByVal Libelle As String, ByVal NbCol As Integer)
            m_Libelle = Libelle
            m_NbCol = NbCol
        End Sub

    End Class

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        DebutAttente()
        ' Layout and data loading both run inside the wait bracket, so FinAttente is reached only
        ' after the query has returned or its error message has been closed.
        MiseEnFormeSpread(0)
        FinAttente(True)

    End Sub

    Private Sub MiseEnFormeSpread(ByVal Choice As Integer)
        ' VB array bounds are inclusive, so this array has ten slots, 0 to 9, and initSpread makes
        ' one grid column per slot.
        Dim SPColums(9) As SpreadColumn
        Dim ds As DataSet
        Dim cellType As FarPoint.Win.Spread.CellType.DateTimeCellType
        Dim i As Integer
        Dim strsql As String
        Dim w As Integer = 110
        i = 0
        ' One date cell type is built here and shared by both date columns, so changing its format
        ' changes both; values show as month/day/two-digit year.
        cellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        cellType.UserDefinedFormat = "MM/dd/yy"
        cellType.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        'colonne 0
        With SPColums(i)
            ' Column 0 binds to numdoc1, a name the query never writes out: discrepancy.NUMDOC and
            ' rece.numdoc both come back as numdoc, so this column fills only if the second one
            ' reaches the table renamed numdoc1.
            .HeaderText = ressource.GetString("DISHeader_numdoc1")
            .Width = 95
            .Champs = "numdoc1"
            .CellType = New FarPoint.Win.Spread.CellType.TextCellType()
            .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            .Visible = True
        End With
        ' i moves to the next slot after each block, and the slot index is the grid column
        ' position, so a new column goes in as a block placed in display order.
        i += 1
        With SPColums(i)
            .HeaderText = ressource.GetString("DISHeader_dateDiscrepancy")
            .Width = 80
            .Champs = "datediscrepancy"
            .CellType = cellType
            .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
            .Visible = True

        End With
        i += 1
        With SPColums(i)
            .HeaderText = ressource.GetString("DISHeader_pn")
            .Width = w
            .Champs = "pn"
            .CellType = New FarPoint.Win.Spread.CellType.TextCellType()
            .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            .Visible = True
        End With
        i += 1
        With SPColums(i)
            .HeaderText = ressource.GetString("DISHeader_qte")
            .Width = 50
            .Champs = "qte"
            .CellType = New FarPoint.Win.Spread.CellType.TextCellType()
            .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
            .Visible = True
        End With
        i += 1
        With SPColums(i)
            .HeaderText = ressource.GetString("DISHeader_libelle")
            .Width = 50
            ' Binds to uom.libelle, which keeps its unaliased name libelle in the result.
            .Champs = "libelle"
            .CellType = New FarPoint.Win.Spread.CellType.TextCellType()
            .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            .Visible = True
        End With
        i += 1
        With SPColums(i)
            .HeaderText = ressource.GetString("DISHeader_condition")
            .Width = 60
            ' CONDITION is the alias given to cond.libelle in the query; without it that column
            ' would share the name libelle with uom.libelle.
            .Champs = "CONDITION"
            .CellType = New FarPoint.Win.Spread.CellType.TextCellType()
            .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            .Visible = True
        End With
        i += 1
        With SPColums(i)
            .HeaderText = ressource.GetString("DISHeader_comDiscrepancy")
            .Width = 270
            .Champs = "comdiscrepancy"
            .CellType = New FarPoint.Win.Spread.CellType.TextCellType()
            .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            .Visible = True
        End With
        i += 1
        With SPColums(i)
            .HeaderText = ressource.GetString("DISHeader_dateLimite")
            .Width = 80
            .Champs = "datelimite"
            .CellType = cellType
            .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
            .Visible = True
        End With
        i += 1
        With SPColums(i)
            ' NUMDOC is discrepancy.NUMDOC, the first column of the query, shown here as the last
            ' grid column.
            .HeaderText = ressource.GetString("DISHeader_numdoc2")
            .Width = 100
            .Champs = "NUMDOC"
            .CellType = New FarPoint.Win.Spread.CellType.TextCellType()
            .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            .Visible = True
        End With
        i += 1

        ' Columns must be shaped before the DataSource is set, because initSpread turns off
        ' automatic columns and binding then relies on the DataField names set from these entries.
        initSpread(FPS_RESULT, SPColums)


        ' Left joins keep discrepancies that have no lgne row, with null line fields; a
        ' discrepancy with several lgne rows gives one grid row per line. Only rows whose
        ' idoperateurcorrection is 0 are returned.
        strsql = "select discrepancy.NUMDOC," _
        & "datediscrepancy, " _
        & "pn," _
        & "qte," _
        & "uom.libelle," _
        & "cond.libelle as CONDITION," _
        & "comdiscrepancy," _
        & "datelimite," _
        & "rece.numdoc " _
        & "from discrepancy left join lgne on lgne.iddiscrepancy=discrepancy.iddiscrepancy left join ref on ref.idref=lgne.idref left join rece " _
        & "on rece.idrece=lgne.idrece left join cond on cond.idcond=lgne.idcond left join uom on uom.iduom=lgne.iduom where idoperateurcorrection=0"
        Try
            ds = webFreeRequest.ExecuteRequest(strsql)
            ' With no rows the DataSource is left unset, so the sheet keeps the 15 empty rows
            ' initSpread gave it.
            If ds.Tables(0).Rows.Count <> 0 Then
                Me.FPS_RESULT.ActiveSheet.DataSource = ds.Tables(0)
            End If
        Catch ex As Exception
            ' Any failure in the request or the binding ends here with a fixed message, and the
            ' grid keeps its empty layout.
            MsgBox("Erreur Base de Données", "Erreur", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub

    ''' <summary>
    ''' Applies the same layout to every sheet of the spread, not only the active one, from the
    ''' column descriptions in Cols.
    ''' </summary>
    Private Sub initSpread(ByRef Spread As FarPoint.Win.Spread.FpSpread, ByVal Cols() As SpreadColumn)

        ' With both scroll bars hidden, content beyond the control's size cannot be reached by
        ' scroll bar.
        Spread.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Spread.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never

        Spread.EditModeReplace = True
        For Each s As FarPoint.Win.Spread.SheetView In Spread.Sheets

            s.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionRenderer
            ' Turning off the DataAuto options and AutoGenerateColumns stops binding from
            ' replacing the cell types, header text and widths set from Cols below.
            s.DataAutoCellTypes = False
            s.DataAutoHeadings = False
            s.DataAutoSizeColumns = False
            s.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly

            s.Rows.Default.Height = 17
            ' These 15 rows are what the sheet shows while no data source is bound.
            s.RowCount = 15
            s.RowHeaderAutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
            s.ColumnHeaderAutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
            s.AutoGenerateColumns = False

            s.Rows.Default.Resizable = False

            ' One column per array slot: an array declared with upper bound 9 gives 10 columns.
            s.ColumnCount = Cols.GetUpperBound(0) + 1

            s.ColumnHeader.RowCount = 1

            s.ColumnHeader.Rows(0).Height = 45

            Dim i As Integer

            For i = 0 To Cols.GetUpperBound(0)

                s.Columns(i).AllowAutoSort = True

                ' An empty HeaderText, a zero Width or an empty Champs leaves the sheet's default
                ' for that column in place instead of overwriting it.
                If Cols(i).HeaderText <> "" Then
                    s.ColumnHeader.Cells(0, i).Value = Cols(i).HeaderText
                End If

                If Cols(i).Width <> 0 Then
                    s.Columns(i).Width = Cols(i).Width
                End If

                s.Columns(i).Visible = Cols(i).Visible

                If Cols(i).Champs <> "" Then
                    s.Columns(i).DataField = Cols(i).Champs
                End If


                s.Columns(i).HorizontalAlignment = Cols(i).HAlign
                s.Columns(i).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
                s.Columns(i).CellType = Cols(i).CellType
                ' Locked is copied from Cols as it stands; MiseEnFormeSpread never sets it, so
                ' each entry's default value applies.
                s.Columns(i).Locked = Cols(i).Locked
            Next

        Next


    End Sub

    Private Sub ExportToExcel()

        Dim saveFileDialog1 As SaveFileDialog = New SaveFileDialog()


        saveFileDialog1.Filter = "Excel files (*.xls)|*.xls"
        ' Cancelling the dialog leaves without saving and without the completion message.
        If (saveFileDialog1.ShowDialog() <> DialogResult.OK) Then
            Exit Sub
        End If

        Dim newName As String = saveFileDialog1.FileName
        FPS_RESULT.SaveExcel(newName, FarPoint.Win.Spread.Model.IncludeHeaders.BothCustomOnly)

        MessageBox.Show(ressource.GetString("Various_ExportComplete"), ressource.GetString("Title_ExcelExport"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Delegates to ExportToExcel, so the save dialog and the confirmation message come from
        ' one place.
        ExportToExcel()

    End Sub


End Class
