' Shows traceability for one receipt line. On load it appends the part and document numbers to the
' title and sets up the context menu icons. It then defines the read-only grid columns, fetches
' the traceability result for the line id, binds its data source to the grid, and fills four
' quantity boxes and four unit labels. Double-clicking a row, or choosing View in the menu, opens
' the delivery form for that row's hidden expedition id. The click and selection handlers keep the
' active row selected as a single full row.
Option Explicit On
Imports TalvoVia

Public Class FRM_Traca_Receipt

#Region "attributs"

    ''' <summary>
    ''' Column indexes into the cols array built in miseEnFormeSpread; they also fix grid column
    ''' positions, so openDN reads the hidden id through m_col_idExp.
    ''' </summary>
    Private m_col_idExp As Int32 = 0
    Private m_col_DN As Int32 = 1
    Private m_col_Qte As Int32 = 2
    Private m_col_Item As Int32 = 3
    Private m_col_Dateexp As Int32 = 4

    Private m_idLgne As Int32
    Private m_iduom As Int32
    Private m_pn, m_numdoc As String

    ''' <summary>
    ''' Result of the last getTraceability call; its DataSource feeds the grid and its quantity
    ''' properties feed the text boxes.
    ''' </summary>
    Private datas As RSReceipt.CTraceabilityResultObject

#End Region

#Region "Constructeurs"

    ''' <summary>
    ''' Only stores the arguments; the data is fetched later, when Load runs initForm, which uses
    ''' idlgne for the service call and pn and numdoc for the title.
    ''' </summary>
    Public Sub New(ByVal idlgne As Int32, ByVal iduom As Int32, ByVal pn As String, ByVal numdoc As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        m_idLgne = idlgne
        m_pn = pn
        m_iduom = iduom
        m_numdoc = numdoc

    End Sub

#End Region

#Region "methodes"

    Private Sub afficheIcones()
        AjouteIcones(ctx, MenuExtender1)
    End Sub

    Private Sub miseEnFormeSpread()

        Dim cols(5) As SpreadColumn
        ' Zero-decimal number type, shared only by the item column; the quantity column gets a
        ' default NumberCellType.
        Dim NumCellType As New FarPoint.Win.Spread.CellType.NumberCellType
        NumCellType.DecimalPlaces = 0

        With cols(m_col_idExp)
            .HeaderText = ""
            .Width = FPS_COLWIDTH_ID
            .Visible = False
            .CellType = New FarPoint.Win.Spread.CellType.NumberCellType
            .Champs = "idexp"
        End With

        With cols(m_col_DN)
            .HeaderText = GetLocalStr("Header_BL")
            .Width = FPS_COLWIDTH_NUMDOC
            .Visible = True
            .CellType = New FarPoint.Win.Spread.CellType.TextCellType
            .Champs = "Numdoc"
        End With

        With cols(m_col_Qte)
            .HeaderText = GetLocalStr("Header_Qty")
            .Width = FPS_COLWIDTH_QTY
            .Visible = True
            .CellType = New FarPoint.Win.Spread.CellType.NumberCellType
            .Champs = "qte"
        End With

        Dim NumberDateTime As FarPoint.Win.Spread.CellType.DateTimeCellType
        With cols(m_col_Item)
            .HeaderText = GetLocalStr("POStatus_Item")
            .Width = FPS_COLWIDTH_QTY
            .Visible = True
            .CellType = NumCellType
            .Champs = "rang"
            .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        End With

        ' The date column shows two-digit day, month and year separated by hyphens.
        NumberDateTime = New FarPoint.Win.Spread.CellType.DateTimeCellType
        NumberDateTime.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        NumberDateTime.UserDefinedFormat = "dd-MM-yy"

        With cols(m_col_Dateexp)
            .HeaderText = GetLocalStr("Header_Date")
            .Width = 60
            .Visible = True
            .CellType = NumberDateTime
            .Champs = "dateexp"
            .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        End With

        ' Applies the column definitions to every sheet of FPS before any data is bound.
        initSpread(FPS, cols)

    End Sub

    ''' <summary>
    ''' The operation mode is first ReadOnly, then switched to SingleSelect with row selection after
    ''' the columns are set, so the final state is single full-row selection.
    ''' </summary>
    Private Sub initSpread(ByVal Spread As FarPoint.Win.Spread.FpSpread, ByVal Cols() As SpreadColumn)

        Spread.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Spread.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Spread.EditModeReplace = True

        Dim HorizontalGlidLine As New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None)
        Spread.ActiveSheet.HorizontalGridLine = HorizontalGlidLine

        Spread.ScrollBarMaxAlign = True
        Spread.BackColor = Color.Gray

        For Each s As FarPoint.Win.Spread.SheetView In Spread.Sheets

            s.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors
            s.SelectionBackColor = K_COLOR_SPREAD_SELECTIONBACKCOLOR
            s.DataAutoCellTypes = False
            s.DataAutoHeadings = False
            s.DataAutoSizeColumns = False
            s.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
            s.Rows.Default.Height = 15
            s.RowCount = 20
            s.RowHeaderAutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
            s.ColumnHeaderAutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
            s.AutoGenerateColumns = False
            s.Rows.Default.Resizable = False
            ' The column count follows the array's upper bound, so an array declared with upper
            ' bound 5 yields six grid columns.
            s.ColumnCount = Cols.GetUpperBound(0) + 1
            s.ColumnHeader.RowCount = 1
            s.ColumnHeader.Rows(0).Height = 20
            ' A zero width hides the row header column.
            s.RowHeader.Columns.Item(0).Width = 0

            For i As Int32 = 0 To Cols.GetUpperBound(0)

                With Cols(i)

                    s.Columns.Item(i).AllowAutoSort = False
                    ' An empty header text or a zero width leaves the grid's default in place
                    ' instead of overwriting it.
                    If .HeaderText <> "" Then s.ColumnHeader.Cells(0, i).Value = .HeaderText
                    If .Width <> 0 Then s.Columns.Item(i).Width = .Width
                    s.Columns.Item(i).Visible = .Visible
                    ' DataField ties the column to the named field of the bound data source, so
                    ' binding in getDatas fills columns by name, not by position.
                    If .Champs <> "" Then s.Columns.Item(i).DataField = .Champs
                    s.Columns.Item(i).HorizontalAlignment = .HAlign
                    s.Columns.Item(i).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
                    s.Columns.Item(i).CellType = .CellType
                    s.Columns.Item(i).Locked = True
                End With

            Next

            s.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
            s.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect

        Next

    End Sub

    ''' <summary>
    ''' Must run after miseEnFormeSpread so the column DataField mappings exist when the data source
    ''' is assigned.
    ''' </summary>
    Private Sub getDatas()
        datas = webReceipt.getTraceability(m_idLgne)
        FPS_Sheet1.DataSource = datas.DataSource

        tbx_BookQty.Text = datas.BookedQty
        tbx_StockQty.Text = datas.StockQty
        tbx_DispoQty.Text = datas.DispoQty
        tbx_ReceivedQty.Text = datas.ReceivedQty

        ' The same base unit is shown beside each of the four quantity boxes.
        lbl_UomBase1.Text = datas.BaseUom
        lbl_UomBase2.Text = datas.BaseUom
        lbl_UomBase3.Text = datas.BaseUom
        lbl_UomBase4.Text = datas.BaseUom

        ' Selects the active row, which is not necessarily row 0.
        selectFirstLine()
    End Sub

    Private Sub setError()
        ' Removes the "$S" placeholder from the localized message and attaches it to the stock
        ' quantity box through the error provider.
        Err.SetError(tbx_StockQty, GetLocalStr("Error_NegativeStockQty").Replace("$S", ""))
    End Sub

    Private Sub selectFirstLine()
        ' An empty grid has no row to select.
        If FPS_Sheet1.RowCount = 0 Then Exit Sub
        FPS_Sheet1.ClearSelection()
        ' The -1 column arguments select the whole row, one row high.
        FPS_Sheet1.AddSelection(FPS_Sheet1.ActiveRowIndex, -1, 1, -1)
    End Sub

    Private Sub openDN(ByVal idLigneSpread As Int32)
        Dim f As New FRM_DELIVERY
        ' Reads the expedition id from the hidden column of the given row; the delivery form opens
        ' under the same MDI parent as this form.
        f.IDExpedition = FPS_Sheet1.Cells(idLigneSpread, m_col_idExp).Value
        f.MdiParent = Me.MdiParent
        f.open()
    End Sub

    ''' <summary>
    ''' Colors rows alternately. Because k starts at 1, row 0 gets the odd-row color, row 1 white,
    ''' row 2 the odd-row color again. DataSource must be a DataSet with at least one table.
    ''' </summary>
    Private Sub traiteSpread()
        Dim coul1 As Color = K_COLOR_SPREAD_ODDROWBACKCOLOR
        Dim coul2 As Color = Color.FromArgb(255, 255, 255)

        Dim ds As DataSet = FPS_Sheet1.DataSource

        Dim k As Int32 = 1
        For j As Int32 = 0 To ds.Tables(0).Rows.Count - 1

            Dim row As DataRow = ds.Tables(0).Rows(j)
            If k Mod 2 = 0 Then FPS_Sheet1.Rows(j).BackColor = coul2 Else FPS_Sheet1.Rows(j).BackColor = coul1
            row = Nothing
            k += 1

        Next

    End Sub

    Private Sub initForm()

        ' Wait state brackets the whole setup, including the web service call in getDatas.
        DebutAttente()
        ' With part "P1" and document "D1", the title becomes the existing text followed by " --
        ' P1 -- D1".
        Text &= " -- " & m_pn & " -- " & m_numdoc

        InitMenuExtender(MenuExtender1)
        afficheIcones()

        miseEnFormeSpread()

        getDatas()
        FinAttente(False)
    End Sub

#End Region

#Region "Events"

    Private Sub FRM_Traca_Receipt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        initForm()

    End Sub

    Private Sub FPS_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS.CellDoubleClick

        ' Reselects the double-clicked row after opening the delivery form.
        openDN(e.Row)
        FPS_Sheet1.ClearSelection()
        FPS_Sheet1.AddSelection(e.Row, -1, 1, -1)

    End Sub

    Private Sub ctx_View_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctx_View.Click
        ' Opens the delivery form for whichever row is active, as the double-click does.
        openDN(FPS_Sheet1.ActiveRowIndex)
    End Sub

    Private Sub BTN_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Close.Click
        Me.Close()
    End Sub

    Private Sub FPS_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS.CellClick
        ' Makes the clicked row active, then reuses the selection handler, which ignores its
        ' arguments, to select that whole row.
        FPS_Sheet1.ActiveRowIndex = e.Row
        FPS_SelectionChanged(Nothing, Nothing)
    End Sub

    Private Sub FPS_SelectionChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles FPS.SelectionChanged
        ' Any selection change is replaced by a full-row selection of the active row.
        FPS_Sheet1.ClearSelection()
        FPS_Sheet1.AddSelection(FPS_Sheet1.ActiveRowIndex, -1, 1, -1)
    End Sub

#End Region

End Class
