' Builds a preview of the parsed stock import on one wizard page. Load creates the empty table
' once. Each time the page is entered from the previous step, bins are looked up first, then the
' rows are rebuilt from the shared wizard data object. The grid shows only rows whose part number
' and unit were found, but moving on hands the whole table, hidden rows included, back to the data
' object.
Imports SPM_Core

Public Class usr_SIPreview
    Inherits DRADEREX_Wizard.USR_Wizard

    Private m_row As Integer
    Private m_col As Integer
    Private m_obj As CWiz_StockImportObject
    Private m_chargement As Boolean = False
    Private m_bind As New CBindingSourceNotSortable
    Private dataset As New DataSet
    Public Overrides ReadOnly Property LeftName() As String
        Get
            Return "Result preview"
        End Get
    End Property

    Private Sub usr_SIPreview_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Columns given no type hold strings, so IDUOM and IDCOND are stored here as text.
        Dim t As New DataTable
        t.Columns.Add("PN")
        t.Columns.Add("PNISFOUND", GetType(Boolean))
        t.Columns.Add("ISUOMFOUND", GetType(Boolean))
        t.Columns.Add("QTY", GetType(Decimal))
        t.Columns.Add("IDUOM")
        t.Columns.Add("UOM")
        t.Columns.Add("SN")
        t.Columns.Add("BN")
        t.Columns.Add("IN")
        t.Columns.Add("IDCOND")
        t.Columns.Add("COND")
        t.Columns.Add("PRICE", GetType(Decimal))
        t.Columns.Add("CURRENCY")
        t.Columns.Add("BIN")
        ' EnterFromNext reads Tables(0), so this table must exist before the page is first
        ' entered.
        dataset.Tables.Add(t)

    End Sub

    Public Overrides Sub EnterFromNext()
        m_obj = m_process.DataObject

        ' Clearing first lets the page be entered again without duplicating rows.
        dataset.Tables(0).Rows.Clear()

        ' Bin lists are matched to results by position. Item 0 is parsed with CInt as the bin ID
        ' and item 1 is the bin name. Both are written onto the result objects before the loop
        ' below copies Bin into the rows.
        Dim LibBins As List(Of List(Of String)) = rs_PN.getBinNumberPreview_StockImport(m_obj.Result, m_obj.IDStore, m_obj.BinUpdateMode)

        For i = 0 To LibBins.Count - 1
            Dim bin As List(Of String) = LibBins.Item(i)
            m_obj.Result.Item(i).IDBin = CInt(bin.Item(0))
            m_obj.Result.Item(i).Bin = bin.Item(1)
        Next

        For i = 0 To m_obj.Result.Count - 1
            Dim row As DataRow = dataset.Tables(0).NewRow
            row("PN") = m_obj.Result(i).PN
            row("PNISFOUND") = m_obj.Result(i).PNISFound
            row("ISUOMFOUND") = m_obj.Result(i).ISUOMFound
            row("QTY") = m_obj.Result(i).QTY


            ' When this column setting is -1, every row takes the constant value. Condition and
            ' currency below follow the same rule.
            If m_obj.colUOM = -1 Then
                row("IDUOM") = m_obj.ConstIDUOM
                row("UOM") = m_obj.ConstUOM
            Else
                row("IDUOM") = m_obj.Result(i).idUOM
                row("UOM") = m_obj.Result(i).UOM
            End If


            row("SN") = m_obj.Result(i).SN
            row("BN") = m_obj.Result(i).BN
            row("IN") = m_obj.Result(i).IN

            If m_obj.ColCond = -1 Then
                row("IDCOND") = m_obj.ConstIDCond
                row("COND") = m_obj.ConstCond
            Else
                row("IDCOND") = m_obj.Result(i).IDCond
                row("COND") = m_obj.Result(i).Cond
            End If


            row("PRICE") = m_obj.Result(i).Price

            If m_obj.ColCurrency = -1 Then
                row("CURRENCY") = m_obj.ConstCurrency
            Else
                row("CURRENCY") = m_obj.Result(i).Currency
            End If

            row("BIN") = m_obj.Result(i).Bin
            dataset.Tables(0).Rows.Add(row)
        Next : Bind.DataSource = dataset


        Bind.DataMember = dataset.Tables(0).TableName
        ' The filter only hides rows in the view. Rows with an unknown part number or unit stay in
        ' the table.
        Bind.Filter = "PNISFOUND = 1 and ISUOMFOUND = 1"
        ' Mono maps the grid's columns to the fields only when the grid's own DataSource is set.
        grid.DataSource = Nothing : grid.DataSource = Bind


    End Sub

    Public Overrides Sub onGoNext()
        ' The full table is passed on, unaffected by the grid filter.
        m_obj.DtsFin = dataset
    End Sub
End Class
