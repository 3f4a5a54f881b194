''' <summary>
''' Holds one price break as a subset of rows in the shared TBL_Price table, tagged by an IDBREAK
''' taken from a counter shared by all instances, so each break made in the process gets a distinct
''' id. The constructor copies every PN row of a template dataset into the target table and then
''' stamps MinValue on the new rows. setUOMs, setPrices and setLeadtime walk the table in row order
''' and consume list entries by position, so each list must follow the order of this break's rows.
''' Delete and removeDoublons work on the same subset, and setUOMs and removeDoublons commit pending
''' changes for the whole dataset.
''' </summary>
Public Class CBreak
    Private m_dts As TalvoVia.dts_priceList
    Private m_id As Integer
    ''' <summary>
    ''' Shared counter: each constructor takes its current value and then increments it.
    ''' </summary>
    Private Shared id As Integer = 0
    Private m_minValue As Integer
    Private m_columnName As String
    Public ReadOnly Property IDBREAK() As Integer
        Get
            Return m_id
        End Get
    End Property
    Public Sub New(ByRef dts As TalvoVia.dts_priceList, ByVal dtsPN As TalvoVia.dts_priceList, ByVal columnName As String, ByVal minValue As Integer)
        m_dts = dts
        m_id = id
        m_columnName = columnName
        id += 1
        addPN(dtsPN)
        ' Runs after addPN so that the setter finds this break's new rows and writes MINVALUE into
        ' each of them.
        Me.MinValue = minValue
    End Sub

    Public Property MinValue() As Integer
        Get
            Return m_minValue
        End Get
        Set(ByVal value As Integer)
            m_minValue = value
            ' Every row carrying this break's id receives the value. Rows of other breaks are
            ' untouched.
            For Each row As TalvoVia.dts_priceList.TBL_PriceRow In m_dts.TBL_Price.Rows
                If (row.IDBREAK = m_id) Then
                    row.MINVALUE = m_minValue
                End If
            Next
        End Set
    End Property

    Private Sub addPN(ByVal dtsPN As TalvoVia.dts_priceList)
        For Each row As TalvoVia.dts_priceList.TBL_PriceRow In dtsPN.TBL_Price.Rows

            ' The new row is created from the target table, not from dtsPN, so only PN, IDREF and
            ' ISFOUND come from the template. Every other column keeps its default.
            Dim rowPN As TalvoVia.dts_priceList.TBL_PriceRow = m_dts.TBL_Price.NewTBL_PriceRow
            rowPN.PN = row.PN
            rowPN.IDBREAK = m_id
            rowPN.IDREF = row.IDREF
            rowPN.ISFOUND = row.ISFOUND

            m_dts.TBL_Price.AddTBL_PriceRow(rowPN)
        Next

    End Sub
    Public Function setUOMs(ByVal uoms As List(Of ArrayList)) As Boolean
        Dim index As Integer = 0
        Dim success As Boolean = True
        For Each row As TalvoVia.dts_priceList.TBL_PriceRow In m_dts.TBL_Price.Rows
            ' Only found rows consume an entry, so uoms needs one entry per found row, in row
            ' order, with item 0 the UOM id and item 1 its label.
            If (row.IDBREAK = m_id AndAlso row.ISFOUND = True) Then
                ' A short list leaves the remaining found rows unchanged and makes the result
                ' False. An id of zero or less is still stored but also gives False.
                If (uoms.Count <= index) Then
                    success = False
                Else
                    row.IDUOM = CInt(uoms(index)(0))
                    row.UOM = CStr(uoms(index)(1))
                    index += 1
                    If (row.IDUOM <= 0) Then
                        success = False
                    End If
                End If
            End If
        Next
        ' AcceptChanges commits pending changes in every table of the dataset, not just this
        ' break's rows.
        m_dts.AcceptChanges()
        Return success
    End Function
    Public Sub setPrices(ByVal prices As ArrayList)
        Dim index As Integer = 0
        For Each row As TalvoVia.dts_priceList.TBL_PriceRow In m_dts.TBL_Price.Rows

            ' Unlike setUOMs, every row of the break consumes one entry, found or not.
            If (row.IDBREAK = m_id) Then
                row.TARIF = 0
                If ((prices(index) Is DBNull.Value _
                    OrElse Decimal.TryParse(CStr(prices(index)), row.TARIF) = False)) Then
                    row.TARIF = -1
                    If ((prices(index) Is DBNull.Value) = False) Then
                        row.RAWVALUE = CStr(prices(index))
                    Else
                        row.RAWVALUE = ""
                    End If

                End If
                index += 1
            End If
        Next

    End Sub
    Public Sub setLeadtime(ByVal leadtime As ArrayList)
        Dim index As Integer = 0
        For Each row As TalvoVia.dts_priceList.TBL_PriceRow In m_dts.TBL_Price.Rows

            If (row.IDBREAK = m_id) Then
                row.DELAIS = 0
                If ((leadtime(index) Is DBNull.Value _
                    OrElse Decimal.TryParse(CStr(leadtime(index)), row.DELAIS) = False)) Then
                    row.DELAIS = -1
                    ' RAWVALUE is only overwritten when the price was not already flagged -1, so
                    ' the raw text of a bad price is kept over that of a bad lead time.
                    If (row.IsNull("TARIF") OrElse row.TARIF <> -1) Then
                        If ((leadtime(index) Is DBNull.Value) = False) Then
                            row.RAWVALUE = CStr(leadtime(index))
                        Else
                            row.RAWVALUE = ""
                        End If
                    End If

                End If
                index += 1
            End If
        Next

    End Sub
    Public Sub Delete()
        ' Rows are collected first and removed afterwards, because removing rows while enumerating
        ' the Rows collection would break the enumeration.
        Dim ar As New ArrayList
        For Each row As TalvoVia.dts_priceList.TBL_PriceRow In m_dts.TBL_Price.Rows
            If (row.IDBREAK = m_id) Then
                ar.Add(row)
            End If
        Next
        For Each row As DataRow In ar
            m_dts.TBL_Price.Rows.Remove(row)
        Next

    End Sub
    Public ReadOnly Property ColumnName() As String
        Get
            Return m_columnName
        End Get
    End Property
    Public Overrides Function ToString() As String
        ' For example, column "Qty" with MinValue 10 gives "column : Qty  -  Min : 10".
        Return "column : " & m_columnName & "  -  Min : " & MinValue.ToString
    End Function
    Public Sub removeDoublons()
        Dim rows() As TalvoVia.dts_priceList.TBL_PriceRow = DirectCast(m_dts.TBL_Price.Select("IDBREAK = " & m_id), TalvoVia.dts_priceList.TBL_PriceRow())
        For Each row As TalvoVia.dts_priceList.TBL_PriceRow In rows
            If (row.ISFOUND = False) Then
            Else
                For Each row2 As TalvoVia.dts_priceList.TBL_PriceRow In rows
                    If (row Is row2) Then
                    Else
                        ' Any other row matching on IDREF, IDUOM, IDDevise, IDCOND and DELAIS is
                        ' marked not found. Because ISFOUND is re-read in the outer loop, an
                        ' already marked row is skipped, so the first of identical rows A and B
                        ' survives and B is dropped.
                        If (row2.IDREF = row.IDREF And row2.IDUOM = row.IDUOM And row2.IDDevise = row.IDDevise And row2.IDCOND = row.IDCOND And row2.DELAIS = row.DELAIS) Then
                            row2.ISFOUND = False
                        End If
                    End If
                Next
            End If
        Next

        m_dts.AcceptChanges()
    End Sub

End Class
