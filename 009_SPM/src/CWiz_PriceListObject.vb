' Holds the state of a price-list import: the spreadsheet loaded as a raw DataSet, the row and
' column positions the user picks, and cached PN and UOM validation results. Index setters raise
' dirty flags (CheckPNValid, CheckUOMValid) so the confirmation methods rebuild their results only
' after an input changes. Call order matters: FileName loads the data, and getPNConfirmationDTS
' fills the PN results that the UOM, invalid-price, count and preview methods index by row offset.
' In vertical mode, price columns are unpivoted into appended MOQ and Price columns, and
' MOQColIndex and PriceColIndex are overwritten to point at them.
Imports System.ComponentModel
Imports TalvoVia
Imports SPM_Core.Module1

Public Class CWiz_PriceListObject


#Region "Members"
    Private m_fileName As String
    Private m_dtsRaw As DataSet
    ''' <summary>
    ''' True means the PN results are stale and must be rebuilt on the next getPNConfirmationDTS
    ''' call, not that they are valid.
    ''' </summary>
    Private m_checkPNValid As Boolean = True
    ''' <summary>
    ''' Later methods read entry (row - PNRowIndex) for raw row "row", so they rely on one entry per
    ''' raw row from PNRowIndex onward, in row order.
    ''' </summary>
    Private m_resultPNValid As List(Of CPriceList_PN)
    Private m_checkUOMValid As Boolean = True
    Private m_checkLTValid As Boolean = True
    Private m_dtsPNValid As DataSet
    Private m_dtsUOMValid As DataSet
    Private m_resultUOMValid As List(Of CImportPN)
    Private m_cert As CCert = New CCert

    Private m_PNRowIndex As Integer
    Private m_PNColIndex As Integer
    Private m_UOMColIndex As Integer
    Private m_PriceColIndex As Integer
    Private m_UOMFixeID As Integer
    Private m_UOMFixedMode As Boolean = True
    Private m_LTFixedMode As Boolean = True
    Private m_LTFixe As Integer
    Private m_LTColIndex As Integer
    Private m_idVendor As Integer
    Private m_idCond As Integer
    Private m_idDevise As Integer
    Private m_dateImport As Date
    Private m_replace As Boolean
    Private m_MOQColIndex As Integer

    ''' <summary>
    ''' In vertical mode, each entry names a raw column holding prices, and its MinValue becomes the
    ''' MOQ of every price read from that column.
    ''' </summary>
    Private m_ColPrices As BindingList(Of CColPrice) = New BindingList(Of CColPrice)
    Private m_modeVertical As Boolean = True

    Private m_result As CPriceList_Result

#End Region

#Region "Property"

    Public ReadOnly Property Results As List(Of CPriceList_PN)
        Get
            Return m_resultPNValid
        End Get
    End Property
    Public Property Certif As CCert
        Get
            Return m_cert
        End Get
        Set(value As CCert)
            m_cert = value.Copy()
        End Set
    End Property
    Public Property CheckPNValid As Boolean
        Get
            Return m_checkPNValid
        End Get
        Set(value As Boolean)
            m_checkPNValid = value
            ' Stale PN results also make the UOM results stale, because getUOMConfirmationDTS
            ' copies its PN data from the PN results.
            If m_checkPNValid Then Me.CheckUOMValid = True
        End Set
    End Property
    Public Property CheckUOMValid As Boolean
        Get
            Return m_checkUOMValid
        End Get
        Set(value As Boolean)
            m_checkUOMValid = value
        End Set
    End Property
    Public Property CheckLTValid As Boolean
        Get
            Return m_checkLTValid
        End Get
        Set(value As Boolean)
            m_checkLTValid = value
        End Set
    End Property
    Public Property FileName As String
        Get
            Return m_fileName
        End Get
        Set(value As String)
            ' Assigning the same name keeps the loaded data. A new name reloads the sheet and
            ' invalidates the PN results, and through CheckPNValid the UOM results too.
            If value = Me.FileName Then
            Else
                m_fileName = value
                Me.CheckPNValid = True
                createDTSRaw()
            End If
        End Set
    End Property
    Private Sub createDTSRaw()
        m_dtsRaw = WelreRex.CExcelWithSmartXLS.ImportDataTable(m_fileName)
        ' Marks every imported row as Unchanged so the DataSet starts with no pending changes.
        m_dtsRaw.AcceptChanges()
    End Sub
    Public ReadOnly Property DTSRaw As DataSet
        Get
            Return m_dtsRaw
        End Get
    End Property
    ''' <summary>
    ''' Index of the first data row; rows before it are treated as headers and skipped by the PN,
    ''' UOM and preview loops.
    ''' </summary>
    Public Property PNRowIndex As Integer
        Get
            Return m_PNRowIndex
        End Get
        Set(value As Integer)
            If m_PNRowIndex = value Then
            Else
                m_PNRowIndex = value
                Me.CheckPNValid = True
            End If
        End Set
    End Property
    Public Property PNColIndex As Integer
        Get
            Return m_PNColIndex
        End Get
        Set(value As Integer)
            If m_PNColIndex = value Then
            Else
                m_PNColIndex = value
                Me.CheckPNValid = True
            End If
        End Set
    End Property
    ''' <summary>
    ''' Changing the UOM column invalidates only the UOM results, because the PN results do not
    ''' depend on it.
    ''' </summary>
    Public Property UOMColIndex As Integer
        Get
            Return m_UOMColIndex
        End Get
        Set(value As Integer)
            If m_UOMColIndex = value Then
            Else
                m_UOMColIndex = value
                Me.CheckUOMValid = True
            End If
        End Set
    End Property
    ''' <summary>
    ''' No flag is raised here, and getInvalidPrices and getDTSRawInLine overwrite this value in
    ''' vertical mode.
    ''' </summary>
    Public Property PriceColIndex As Integer
        Get
            Return m_PriceColIndex
        End Get
        Set(value As Integer)
            If m_PriceColIndex = value Then
            Else
                m_PriceColIndex = value
            End If
        End Set
    End Property
    Public Property UOMFixeID As Integer
        Get
            Return m_UOMFixeID
        End Get
        Set(value As Integer)
            If m_UOMFixeID = value Then
            Else
                m_UOMFixeID = value
                Me.CheckUOMValid = True
            End If
        End Set
    End Property
    Public Property UOMFixedMode As Boolean
        Get
            Return m_UOMFixedMode
        End Get
        Set(value As Boolean)
            If value = m_UOMFixedMode Then
            Else
                m_UOMFixedMode = value
                Me.CheckUOMValid = True
            End If
        End Set
    End Property
    Public Property LTFixedMode As Boolean
        Get
            Return m_LTFixedMode
        End Get
        Set(value As Boolean)
            If value = m_LTFixedMode Then
            Else
                m_LTFixedMode = value
                Me.CheckLTValid = True
            End If
        End Set
    End Property
    Public Property LTFixe As Integer
        Get
            Return m_LTFixe
        End Get
        Set(value As Integer)
            If m_LTFixe = value Then
            Else
                m_LTFixe = value
                Me.CheckLTValid = True
            End If
        End Set
    End Property
    Public Property LTColIndex As Integer
        Get
            Return m_LTColIndex
        End Get
        Set(value As Integer)
            If m_LTColIndex = value Then
            Else
                m_LTColIndex = value
                Me.CheckLTValid = True
            End If
        End Set
    End Property
    Public Property IDVendor As Integer
        Get
            Return m_idVendor
        End Get
        Set(value As Integer)
            If m_idVendor = value Then
            Else
                m_idVendor = value
            End If
        End Set
    End Property
    Public Property IDCond As Integer
        Get
            Return m_idCond
        End Get
        Set(value As Integer)
            If m_idCond = value Then
            Else
                m_idCond = value
            End If
        End Set
    End Property
    Public Property IDDevise As Integer
        Get
            Return m_idDevise
        End Get
        Set(value As Integer)
            If m_idDevise = value Then
            Else
                m_idDevise = value
            End If
        End Set
    End Property
    Public Property DateImport As Date
        Get
            Return m_dateImport
        End Get
        Set(value As Date)
            If m_dateImport = value Then
            Else
                m_dateImport = value
            End If
        End Set
    End Property
    Public Property Replace As Boolean
        Get
            Return m_replace
        End Get
        Set(value As Boolean)
            m_replace = value
        End Set
    End Property
    Public Property MOQColIndex As Integer
        Get
            Return m_MOQColIndex
        End Get
        Set(value As Integer)
            If m_MOQColIndex = value Then
            Else
                m_MOQColIndex = value
            End If
        End Set
    End Property
    Public Property ColPrices As BindingList(Of CColPrice)
        Get
            Return m_ColPrices
        End Get
        Set(value As BindingList(Of CColPrice))
            m_ColPrices = value
        End Set
    End Property
    Public Property ModeVertical As Boolean
        Get
            Return m_modeVertical
        End Get
        Set(value As Boolean)
            m_modeVertical = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Returns the cached table unless the PN inputs changed. Otherwise it collects the PN cell of
    ''' every row from PNRowIndex down, asks rs_PN which ones exist, and turns the answers into a
    ''' two-column PN/Found table. For example, with PNRowIndex 2 and 10 raw rows, cells of rows 2
    ''' to 9 are checked, giving 8 entries.
    ''' </summary>
    Public Function getPNConfirmationDTS() As DataSet
        If Me.CheckPNValid = False Then
            Return m_dtsPNValid
        Else


            Dim arr As New ArrayList

            For i As Integer = PNRowIndex To m_dtsRaw.Tables(0).Rows.Count - 1
                ' Raw cell objects are passed as they are, with no trimming or string conversion.
                arr.Add(m_dtsRaw.Tables(0).Rows(i)(Me.PNColIndex))
            Next


            ' These results feed every later method, so this method must run before them.
            m_resultPNValid = rs_PN.IsPnFound(arr)

            m_dtsPNValid = New DataSet
            Dim dts As DataTable = New DataTable
            dts.Columns.Add("PN")
            dts.Columns.Add("Found", GetType(Boolean))
            m_dtsPNValid.Tables.Add(dts)

            For i As Integer = 0 To Me.m_resultPNValid.Count - 1
                Dim dtr As DataRow = m_dtsPNValid.Tables(0).NewRow
                dtr(0) = m_resultPNValid(i).PN
                dtr(1) = m_resultPNValid(i).ISFound
                m_dtsPNValid.Tables(0).Rows.Add(dtr)
            Next

            ' Clearing the flag makes the next call return the cached table until a setter marks
            ' it stale again.
            CheckPNValid = False
            Return m_dtsPNValid
        End If

    End Function

    ''' <summary>
    ''' Needs the PN results from getPNConfirmationDTS, since each row's reference, PN and found
    ''' flag are copied from them. In fixed mode, every row gets the same chosen UOM id and label.
    ''' Otherwise the UOM text is read from UOMColIndex and its id is looked up per row.
    ''' </summary>
    Public Function getUOMConfirmationDTS() As DataSet
        If CheckUOMValid = False Then
            Return m_dtsUOMValid
        Else
            m_resultUOMValid = New List(Of CImportPN)


            If Me.UOMFixedMode Then
                Dim idUOM As Integer = UOMFixeID
                Dim uom As String = DonneesStandard.getLibelleFromId(CDonneeStandard.eTypeDonneeStandard.UOM, idUOM)

                For j As Integer = PNRowIndex To m_dtsRaw.Tables(0).Rows.Count - 1
                    ' The offset maps a raw row to its PN result: with PNRowIndex 3, raw row 3
                    ' reads entry 0.
                    Dim rp As CPriceList_PN = m_resultPNValid(j - m_PNRowIndex)
                    Dim r As New CImportPN
                    r.IDRef = rp.IDREF
                    r.PN = rp.PN
                    r.PNISFound = rp.ISFound
                    r.idUOM = idUOM
                    r.UOM = uom
                    m_resultUOMValid.Add(r)
                Next
            Else
                For i As Integer = PNRowIndex To m_dtsRaw.Tables(0).Rows.Count - 1
                    Dim uom As String = Me.DTSRaw.Tables(0).Rows(i)(Me.m_UOMColIndex).ToString
                    Dim idUOM As Integer = rs_PN.isUOMExiste(uom)
                    Dim rp As CPriceList_PN = m_resultPNValid(i - m_PNRowIndex)
                    Dim r As New CImportPN
                    r.IDRef = rp.IDREF
                    r.PN = rp.PN
                    r.PNISFound = rp.ISFound
                    r.idUOM = idUOM
                    r.UOM = uom
                    m_resultUOMValid.Add(r)
                Next
            End If

            ' The returned list is expected to hold one Boolean per entry, in order, and is copied
            ' into ISUOMFound using the same row offset.
            Dim ar As List(Of Boolean) = rs_PN.isUOMValid(m_resultUOMValid, -1)
            For i As Integer = PNRowIndex To m_dtsRaw.Tables(0).Rows.Count - 1
                m_resultUOMValid(i - m_PNRowIndex).ISUOMFound = ar(i - m_PNRowIndex)
            Next


            m_dtsUOMValid = New DataSet
            Dim dts As DataTable = New DataTable
            dts.Columns.Add("PN")
            dts.Columns.Add("UOM")
            dts.Columns.Add("Found", GetType(Boolean))
            m_dtsUOMValid.Tables.Add(dts)

            For i As Integer = 0 To Me.m_resultUOMValid.Count - 1
                Dim dtr As DataRow = m_dtsUOMValid.Tables(0).NewRow
                dtr(0) = m_resultUOMValid(i).PN
                dtr(1) = m_resultUOMValid(i).UOM
                dtr(2) = m_resultUOMValid(i).ISUOMFound
                m_dtsUOMValid.Tables(0).Rows.Add(dtr)
            Next

            ' Clears the flag so later calls reuse this table until a UOM-related setter or the PN
            ' flag marks it stale.
            CheckUOMValid = False
            Return m_dtsUOMValid
        End If
    End Function

    ''' <summary>
    ''' Counts distinct PN strings that were found; duplicates count once and unfound PNs are
    ''' excluded. For example, found A, found A and unfound B give 1. The PN results must already
    ''' exist.
    ''' </summary>
    Public Function getPNCount() As Integer
        Dim l As New List(Of String)
        For Each p As CPriceList_PN In m_resultPNValid
            If p.ISFound AndAlso Not l.Contains(p.PN) Then l.Add(p.PN)
        Next
        Return l.Count
    End Function

    ''' <summary>
    ''' In vertical mode, it counts rows of the unpivoted table after the header rows, minus each
    ''' unfound PN once per price column. Example: PNRowIndex 1, 5 raw rows and 2 price columns give
    ''' 5 + 4 = 9 unpivoted rows, minus 1 header row = 8. One unfound PN then subtracts 2, leaving
    ''' 6. In horizontal mode, it is raw rows minus headers minus unfound PNs.
    ''' </summary>
    Public Function getTotalPrices() As Integer
        If Me.ModeVertical Then
            Dim invalidPN As Integer = 0
            For Each p As CPriceList_PN In m_resultPNValid
                If Not p.ISFound Then invalidPN += 1
            Next
            invalidPN *= ColPrices.Count
            Return getDTSRawInLine.Tables(0).Rows.Count - PNRowIndex - invalidPN
        Else
            Dim invalidPN As Integer = 0
            For Each p As CPriceList_PN In m_resultPNValid
                If Not p.ISFound Then invalidPN += 1
            Next
            Return DTSRaw.Tables(0).Rows.Count - PNRowIndex - invalidPN
        End If


    End Function

    ''' <summary>
    ''' Lists every price or MOQ cell that is not a non-negative decimal, such as "abc" or "-1".
    ''' Rows whose PN was not found are skipped, since their prices cannot be imported anyway.
    ''' </summary>
    Public Function getInvalidPrices() As List(Of CInvalidPrice)
        Dim r As New List(Of CInvalidPrice)

        ' Works on a copy so that clearing rows and adding columns below leaves DTSRaw untouched.
        Dim dtsWork As DataSet = DTSRaw.Copy


        If Not Me.ModeVertical Then
            For i As Integer = Me.PNRowIndex To dtsWork.Tables(0).Rows.Count - 1
                Dim dtr As DataRow = dtsWork.Tables(0).Rows(i)
                Dim invP As New CInvalidPrice
                If Not m_resultPNValid(i - PNRowIndex).ISFound Then

                Else
                    invP.PN = m_resultPNValid(i - PNRowIndex).PN
                    invP.Value = CType(dtr(PriceColIndex), String)
                    invP.Column = dtsWork.Tables(0).Columns(PriceColIndex).ColumnName
                    If Not ((Decimal.TryParse(CType(dtr(PriceColIndex), String), Nothing) AndAlso Decimal.Parse(CType(dtr(PriceColIndex), String)) >= 0)) Then
                        r.Add(invP)
                    End If

                    If Not ((Decimal.TryParse(CType(dtr(MOQColIndex), String), Nothing) AndAlso Decimal.Parse(CType(dtr(MOQColIndex), String)) >= 0)) Then
                        Dim invM As New CInvalidPrice
                        invM.PN = invP.PN
                        invM.Column = invP.Column
                        ' MOQ problems reuse the price column name and are told apart by the
                        ' "(MOQ) " prefix on the value.
                        invM.Value = "(MOQ) " & dtr(MOQColIndex)
                        r.Add(invM)
                    End If
                End If

            Next
        Else
            'Validation verticaelt carse
            dtsWork.Clear()
            ' The copy receives the same appended MOQ and Price columns as getDTSRawInLine, so the
            ' indices set at the end match the preview layout.
            Dim colMOQ As New DataColumn("MOQ", GetType(String))
            dtsWork.Tables(0).Columns.Add(colMOQ)
            Dim colPrice As New DataColumn("Price", GetType(String))
            dtsWork.Tables(0).Columns.Add(colPrice)
            ' The first price column is scanned from row 0 and later ones from PNRowIndex,
            ' mirroring getDTSRawInLine. Header rows are visited once, but they only produce
            ' entries if their text matches a found PN.
            Dim SkipFirstColPrice As Boolean = False
            For Each cPrice As CColPrice In ColPrices
                Dim startRight As Integer = 0
                If SkipFirstColPrice Then startRight += PNRowIndex


                For i As Integer = startRight To DTSRaw.Tables(0).Rows.Count - 1
                    Dim dtr As DataRow = DTSRaw.Tables(0).Rows(i)
                    Dim invP As New CInvalidPrice
                    invP.Column = cPrice.ColumnName
                    invP.Value = CType(dtr(cPrice.ColumnName), String)
                    invP.PN = dtr(PNColIndex).ToString.Trim

                    ' Uses the first result whose PN equals the trimmed cell text. A PN that was
                    ' not found, or that has no match, adds no entry.
                    For Each pn As CPriceList_PN In m_resultPNValid
                        If pn.PN = invP.PN Then
                            'si pn non trouvée le prix sera non trouvé
                            If pn.ISFound Then
                                If Not ((Decimal.TryParse(invP.Value, Nothing) AndAlso Decimal.Parse(invP.Value) >= 0)) Then
                                    r.Add(invP)
                                End If
                            End If
                            Exit For
                        End If
                    Next
                Next
                SkipFirstColPrice = True
            Next

            ' Side effect: points MOQColIndex and PriceColIndex at the two appended columns, which
            ' is the layout getPreviewDTS reads.
            Me.MOQColIndex = dtsWork.Tables(0).Columns.Count - 2
            Me.PriceColIndex = dtsWork.Tables(0).Columns.Count - 1
        End If


        Return r
    End Function

    ''' <summary>
    ''' In horizontal mode, returns an unchanged copy. In vertical mode, it unpivots each price
    ''' column into rows carrying that column's MinValue as MOQ and its cell as Price. Example:
    ''' header row 0 and data rows 1–2 with columns P10 (MinValue 10) and P50 (MinValue 50) give the
    ''' header, row1/10, row2/10, row1/50, row2/50. Header rows come out only once, at the top, so
    ''' PNRowIndex still marks the first data row.
    ''' </summary>
    Private Function getDTSRawInLine() As DataSet
        Dim r As DataSet = DTSRaw.Copy()
        If Not ModeVertical Then Return r
        ' Clear empties the rows but keeps the columns, so the original column positions stay
        ' valid.
        r.Clear()
        Dim colMOQ As DataColumn = New DataColumn("MOQ", GetType(String))
        r.Tables(0).Columns.Add(colMOQ)
        Dim colPrice As DataColumn = New DataColumn("Price", GetType(String))
        r.Tables(0).Columns.Add(colPrice)
        Dim SkipFirstColPrice As Boolean = False
        For Each cPrice As CColPrice In ColPrices
            Dim startRight As Integer = 0
            If SkipFirstColPrice Then startRight += PNRowIndex


            For i As Integer = startRight To DTSRaw.Tables(0).Rows.Count - 1
                Dim dtr As DataRow = DTSRaw.Tables(0).Rows(i)

                Dim newR As DataRow = r.Tables(0).NewRow

                For Each c As DataColumn In DTSRaw.Tables(0).Columns
                    ' Every original column is copied, so the PN, UOM and lead-time indices keep
                    ' pointing at the same data in the new rows.
                    newR(c.ColumnName) = dtr(c.ColumnName)
                Next

                newR(colMOQ.ColumnName) = cPrice.MinValue
                newR(colPrice.ColumnName) = dtr(cPrice.ColumnName)
                r.Tables(0).Rows.Add(newR)
            Next
            SkipFirstColPrice = True
        Next
        Me.MOQColIndex = r.Tables(0).Columns.Count - 2
        Me.PriceColIndex = r.Tables(0).Columns.Count - 1
        Return r
    End Function
    ''' <summary>
    ''' Builds the preview rows from the unpivoted table, so both confirmation methods must have run
    ''' first. A row is dropped without notice when its MOQ, price or column-based lead time fails
    ''' to parse, because Continue For skips the add at the end of the loop.
    ''' </summary>
    Public Function getPreviewDTS() As dts_priceList
        Dim r As New dts_priceList
        Dim dtsLine As DataSet = getDTSRawInLine()

        Dim dicPNFound As New Dictionary(Of String, CPriceList_PN)
        Dim dicUOMFound As New Dictionary(Of String, CImportPN)


        For i As Integer = Me.PNRowIndex To dtsLine.Tables(0).Rows.Count - 1

            Dim dtr As DataRow = dtsLine.Tables(0).Rows(i)
            Dim rPrice As dts_priceList.TBL_PriceRow = r.TBL_Price.NewTBL_PriceRow()
            Dim rPN As CPriceList_PN = Nothing
            Dim rUOM As CImportPN = Nothing


            ' After the first price-column block, row indices run past the end of the PN results,
            ' so later rows must reuse the result cached under the same PN text. Example: with 4
            ' data rows and 2 price columns, row PNRowIndex + 4 repeats the first PN and is served
            ' from this dictionary.
            If dicPNFound.ContainsKey(CStr(dtr(Me.PNColIndex))) Then
                rPN = dicPNFound.Item(CStr(dtr(Me.PNColIndex)))
            Else
                rPN = m_resultPNValid(i - PNRowIndex)
                dicPNFound.Add(rPN.PN, rPN)
            End If
            rPrice.IDREF = rPN.IDREF
            rPrice.ISFOUND = rPN.ISFound

            rPrice.PN = rPN.PN

            Dim uomKey As String = CStr(dtr(Me.PNColIndex))
            ' In per-row UOM mode, the UOM text is joined to the PN with a ChrW(0) separator, so
            ' the same PN with two UOMs gets two cache entries.
            If Not Me.UOMFixedMode Then uomKey &= ChrW(0) & dtr(Me.UOMColIndex).ToString
            If dicUOMFound.ContainsKey(uomKey) Then
                rUOM = dicUOMFound.Item(uomKey)
            Else
                rUOM = m_resultUOMValid(i - PNRowIndex)
                dicUOMFound.Add(uomKey, rUOM)
            End If
            rPrice.IDUOM = rUOM.idUOM
            rPrice.UOM = rUOM.UOM
            rPrice.ISUOMFOUND = rUOM.ISUOMFound

            Dim val As Integer = 0
            ' The MOQ must parse as a non-negative Integer; "10.5" or "-3" skips the row.
            If Not (Integer.TryParse(CType(dtr(MOQColIndex), String), val) AndAlso Decimal.Parse(CType(dtr(MOQColIndex), String)) >= 0) Then
                Continue For
            End If
            Dim p As Double = 0
            ' The price must parse as a Double of at least 0; otherwise the row is skipped.
            If Not (Double.TryParse(CType(dtr(Me.PriceColIndex), String), p) AndAlso p >= 0) Then
                Continue For
            End If

            rPrice.MINVALUE = CType(dtr(MOQColIndex), Integer)
            rPrice.TARIF = CType(dtr(PriceColIndex), Double)
            rPrice.IDCOND = Me.IDCond
            ' Condition and currency labels are looked up from the standard data for every row,
            ' using the single ids chosen for the whole import.
            rPrice.COND = DonneesStandard.getLibelleFromId(CDonneeStandard.eTypeDonneeStandard.COND, Me.IDCond)
            rPrice.DATEPRICE = Me.DateImport

            ' A fixed lead time applies to every row. Otherwise, the cell at LTColIndex must parse
            ' as an Integer, or the row is skipped.
            If Me.LTFixedMode Then
                rPrice.DELAIS = Me.LTFixe
            Else
                Dim lt As Integer = 0

                If Not Integer.TryParse(CType(dtr(LTColIndex), String), lt) Then
                    Continue For
                End If
                rPrice.DELAIS = CType(dtr(Me.LTColIndex), Integer)
            End If

            rPrice.IDDevise = Me.IDDevise
            rPrice.DEVISE = DonneesStandard.getLibelleFromId(CDonneeStandard.eTypeDonneeStandard.DEVISE, Me.IDDevise)
            r.TBL_Price.AddTBL_PriceRow(rPrice)
        Next

        Return r
    End Function

    ''' <summary>
    ''' Holds an import outcome that is stored and read back here without any processing.
    ''' </summary>
    Public Property Result As CPriceList_Result
        Get
            Return m_result
        End Get
        Set(value As CPriceList_Result)
            m_result = value
        End Set
    End Property
End Class
