' Lists the booking records for one part number in a read-only grid and lets the user open the
' document behind a row. On load, the grid columns are laid out first and only then is the data
' bound, so each column's data field already matches a field of the returned set. Rows are given
' alternating colours. Clicks are forced to select a whole row. A double-click or the context menu
' opens the row's document for viewing.
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Microsoft
Imports TalvoVia
Imports SPM_Core

Public Class FRM_BookingParts
#Region "Variables"
    ''' <summary>
    ''' Each of these indexes is used as the slot in the column array and as the sheet column
    ''' number. The slot of each column must agree with the Champs field it is bound to.
    ''' </summary>
    Dim m_col_idReq As Integer = 0
    Dim m_col_numdoc As Integer = 1
    Dim m_col_qte As Integer = 2
    Dim m_col_uom As Integer = 3
    Dim m_col_date As Integer = 4
    ''' <summary>
    ''' Part number id given to the constructor and passed to the booking query when data is loaded.
    ''' </summary>
    Dim m_idpn As Integer
#End Region
    Sub New(ByVal idpn As Integer)
        MyBase.New()
        InitializeComponent()

        m_idpn = idpn
    End Sub
    Private Sub btn_quit_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Me.Close()
    End Sub

    Private Sub miseEnFormeSpread()
        ' The array has six slots, so initSpread creates a sheet with six columns.
        Dim cols(6 - 1) As SpreadColumn

        cols(m_col_idReq).HeaderText = ""
        cols(m_col_idReq).Width = Constantes.FPS_COLWIDTH_ID
        cols(m_col_idReq).Visible = False
        cols(m_col_idReq).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        ' Hidden column holding the document id that openReq passes to openDoc.
        cols(m_col_idReq).Champs = "idCmdclient"

        cols(m_col_numdoc).HeaderText = GetLocalStr("Header_Numdoc")
        cols(m_col_numdoc).Width = Constantes.FPS_COLWIDTH_NUMDOC
        cols(m_col_numdoc).Visible = True
        cols(m_col_numdoc).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        cols(m_col_numdoc).Champs = "Numdoc"
       
        cols(m_col_qte).HeaderText = GetLocalStr("Header_Qty")
        cols(m_col_qte).Width = Constantes.FPS_COLWIDTH_QTY
        cols(m_col_qte).Visible = True
        cols(m_col_qte).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        cols(m_col_qte).Champs = "qte"

        cols(m_col_uom).HeaderText = GetLocalStr("Header_UOM")
        cols(m_col_uom).Width = Constantes.FPS_COLWIDTH_UOM
        cols(m_col_uom).Visible = True
        cols(m_col_uom).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        cols(m_col_uom).Champs = "uom"
        cols(m_col_uom).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center

        Dim datetime2 As New FarPoint.Win.Spread.CellType.DateTimeCellType()
        datetime2.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        datetime2.UserDefinedFormat = "dd-MM-yy"
        cols(m_col_date).HeaderText = GetLocalStr("Header_Date")
        cols(m_col_date).Width = 60
        cols(m_col_date).Visible = True
        cols(m_col_date).CellType = datetime2
        cols(m_col_date).Champs = "datecmd"
        cols(m_col_date).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        initSpread(fps, cols)
    End Sub
    ''' <summary>
    ''' Sheets are set to ReadOnly while being configured and switched to SingleSelect at the end,
    ''' which leaves the mode that stays in effect. Every column is locked, so cells can never be
    ''' edited.
    ''' </summary>
    Private Sub initSpread(ByVal Spread As FarPoint.Win.Spread.FpSpread, ByVal Cols() As SpreadColumn)
        Dim ss As FarPoint.Win.Spread.SheetView
        Dim i As Integer

        Spread.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Spread.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded

        Spread.EditModeReplace = True
        Dim gridLine1 As New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None)

        Spread.ActiveSheet.HorizontalGridLine = gridLine1

        Spread.ScrollBarMaxAlign = True
        Spread.BackColor = System.Drawing.Color.Gray
        For Each ss In Spread.Sheets
            ss.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors
            ss.SelectionBackColor = Constantes.K_COLOR_SPREAD_SELECTIONBACKCOLOR
            ss.DataAutoCellTypes = False
            ss.DataAutoHeadings = False
            ss.DataAutoSizeColumns = False
            ss.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly

            ss.Rows.Default.Height = 15
            ss.RowCount = 20
            ss.RowHeaderAutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
            ss.ColumnHeaderAutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
            ss.AutoGenerateColumns = False
            ss.Rows.Default.Resizable = False
            ' AutoGenerateColumns is off, so binding creates no extra columns and only these
            ' columns show data.
            ss.ColumnCount = Cols.GetUpperBound(0) + 1
            ss.ColumnHeader.RowCount = 1
            ss.ColumnHeader.Rows.Item(0).Height = 20
            ' A width of 0 hides the row header.
            ss.RowHeader.Columns(0).Width = 0
            For i = 0 To Cols.GetUpperBound(0)
                ss.Columns(i).AllowAutoSort = False
                If Cols(i).HeaderText <> "" Then ss.ColumnHeader.Cells(0, i).Value = Cols(i).HeaderText
                ' An Integer compared with Nothing is compared with 0, so a width of 0 keeps the
                ' sheet's default width.
                If Cols(i).Width <> Nothing Then ss.Columns(i).Width = Cols(i).Width
                ss.Columns(i).Visible = Cols(i).Visible

                If Cols(i).Champs <> "" Then ss.Columns(i).DataField = Cols(i).Champs
                ss.Columns(i).HorizontalAlignment = Cols(i).HAlign
                ss.Columns(i).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
                ss.Columns(i).CellType = Cols(i).CellType
                ss.Columns(i).Locked = True
            Next i
            ss.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
            ss.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Next
    End Sub
    Private Sub traiteSpread()
        ' The counter starts at 1, so the first row gets the odd-row colour and the second row
        ' gets white. For example, i=0 gives compteur 1, which is odd, so it uses choix0. Then i=1
        ' gives compteur 2 and uses choix1.
        Dim choix0 As Color = Constantes.K_COLOR_SPREAD_ODDROWBACKCOLOR
        Dim choix1 As Color = System.Drawing.Color.FromArgb(255, 255, 255)
        ' The sheet's data source is read back as a DataSet, and its first table sets how many
        ' rows are coloured. This needs loadDatas to have bound the data first.
        Dim ds As DataSet = fps_Sheet1.DataSource
        Dim compteur As Integer = 1
        For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
            Dim Row As DataRow = ds.Tables(0).Rows(i)
            If compteur Mod 2 = 0 Then
                fps_Sheet1.Rows(i).BackColor = choix1
            Else
                fps_Sheet1.Rows(i).BackColor = choix0
            End If
            compteur += 1
            Row = Nothing
        Next

      
    End Sub

#Region "Initialisation"
    Private Sub initForm()
        Module1.DebutAttente()

        InitMenuExtender(MenuExtender1)
        afficheIcones()
        ' The layout must come before loadDatas, because binding depends on each column's
        ' DataField.
        miseEnFormeSpread()
        loadDatas()

        Module1.FinAttente(False)

    End Sub

    Private Sub loadDatas()
        fps.DataSource = SPM_Core.Module1.rs_PN.getBookingParts(m_idpn)
        traiteSpread()
    End Sub

    Private Sub selectFirstLine()
        ' Nothing is selected when the sheet is empty. The whole active row is selected, which may
        ' not be row 0.
        If fps_Sheet1.RowCount = 0 Then Exit Sub
        fps_Sheet1.ClearSelection()
        fps_Sheet1.AddSelection(fps_Sheet1.ActiveRowIndex, -1, 1, -1)
    End Sub

    Private Sub openReq(ByVal idLigneSpread As Integer)
        ' The guard checks the active row, but the cells are read from the row passed in.
        If fps_Sheet1.ActiveRow Is Nothing Then Exit Sub
        Dim id As Integer = fps_Sheet1.Cells(idLigneSpread, m_col_idReq).Value
        Dim numdoc As String = fps_Sheet1.Cells(idLigneSpread, m_col_numdoc).Value
        ' The document type comes from the document number text, and the document opens in
        ' consultation mode.
        m_MDI.openDoc(MDI.GetDocType(numdoc), id, SPM_Core.Module1.ModeOuverture.Consultation)

    End Sub
#End Region
#Region "Events"
    Private Sub FPS_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles fps.CellDoubleClick
        ' The row is opened first and then highlighted, so the selection shows the row that was
        ' opened.
        openReq(e.Row)
        fps_Sheet1.ClearSelection()
        fps_Sheet1.AddSelection(e.Row, -1, 1, -1)
    End Sub

    Private Sub ctx_View_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_view.Click
        ' Opens the active row, which FPS_CellClick sets whenever the user clicks a cell.
        openReq(fps_Sheet1.ActiveRowIndex)

    End Sub

    Private Sub BTN_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Me.Close()

    End Sub

    Private Sub FPS_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles fps.CellClick
        ' The click sets the active row, and then the selection handler is reused with empty
        ' arguments to select that whole row.
        fps_Sheet1.ActiveRowIndex = e.Row
        FPS_SelectionChanged(Nothing, Nothing)
    End Sub

    Private Sub FPS_SelectionChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles fps.SelectionChanged
        ' Any selection made by the user is replaced with the full active row.
        fps_Sheet1.ClearSelection()
        fps_Sheet1.AddSelection(fps_Sheet1.ActiveRowIndex, -1, 1, -1)
    End Sub

#End Region

    Private Sub FRM_BookingParts_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        initForm()
    End Sub

    Private Sub afficheIcones()
        AjouteIcones(ctx, MenuExtender1)
    End Sub
End Class
