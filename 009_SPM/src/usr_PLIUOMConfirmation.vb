''' <summary>
''' Checks the units of measure chosen in the previous step against the part numbers being imported,
''' then shows the result. On entry from the previous step, it builds one CImportPN per row of the
''' BreakManager's preview price table and asks rs_PN.isUOMValid for a list of validity flags. It
''' writes those flags back onto the rows whose part number was found. If no found row is flagged
''' invalid, it advances the wizard at once, but it still fills a grid with the found rows of the
''' first break. A check box narrows that grid to the invalid rows, and entering from the following
''' step calls MovePrevious(1) on the process.
''' </summary>
Public Class usr_PLIUOMConfirmation
    Inherits AMS_Wizard.USR_Wizard

    ''' <summary>
    ''' Holds one CImportPN per preview price row, in table order; the grid rows are read from it by
    ''' their table index.
    ''' </summary>
    Private m_result As List(Of TalvoVia.CImportPN)
    Private m_pns As New ArrayList

    Public Overrides Sub EnterFromNext()
        Dim obj As CWiz_importObject = CType(Process.DataObject, CWiz_importObject)
        DebutAttente()
        ' Cleared on every entry, so repeated visits do not pile up the raw ColIndex values
        ' collected below.
        m_pns.Clear()

        Dim ds As DataSet = obj.DtsRaw

        For index As Integer = 0 To ds.Tables(0).Rows.Count - 1
            m_pns.Add(ds.Tables(0).Rows(index).Item(obj.ColIndex))
        Next


        ' In column mode -1 is passed to isUOMValid; in constant mode the ID of the chosen unit is
        ' passed instead.
        Dim const_idUOM As Integer
        const_idUOM = -1

        If obj.ColUOM = -1 Then
            const_idUOM = obj.ConstIDUOM
        End If

        Dim res As New List(Of TalvoVia.CImportPN)

        For Each row As TalvoVia.dts_priceList.TBL_PriceRow In obj.BreakManager.DtsPreview.TBL_Price.Rows
            Dim item As New TalvoVia.CImportPN
            item.IDRef = row.IDREF

            ' A null IDUOM is replaced by 0 in the preview row itself, not only in the item,
            ' before it is copied.
            If row.IsIDUOMNull Then
                row.IDUOM = 0
            End If

            item.idUOM = row.IDUOM
            item.PNISFound = row.ISFOUND
            item.PN = row.PN

            ' The item's UOM stays unset when the row has none; in constant mode the grid shows
            ' ConstUOM instead.
            If Not row.IsUOMNull Then
                item.UOM = row.UOM
            End If

            res.Add(item)
        Next

        ' bll_ret is read at the same index as the preview rows, so it must hold one Boolean per
        ' row, in TBL_Price order.
        Dim bll_ret As List(Of Boolean) = SPM_Core.Module1.rs_PN.isUOMValid(res, const_idUOM)

        Dim flagnotfound As Boolean = False
        For i As Integer = 0 To obj.BreakManager.DtsPreview.TBL_Price.Rows.Count - 1
            Dim row As TalvoVia.dts_priceList.TBL_PriceRow = obj.BreakManager.DtsPreview.TBL_Price.Rows(i)

            ' Rows whose part number was not found keep their existing ISUOMFOUND and item flag.
            If row.ISFOUND = False Then
                Continue For
            End If

            row.ISUOMFOUND = bll_ret.Item(i)
            res(i).ISUOMFound = bll_ret.Item(i)

            ' Once flagnotfound is set by the first found row with an invalid unit, it stays True
            ' for the rest of the loop.
            If flagnotfound = False Then
                If row.ISUOMFOUND = False Then
                    If row.ISFOUND Then
                        'Aucune uam existante
                        flagnotfound = True
                    End If
                End If
            End If

        Next

        ' When every found row has a valid unit the wizard moves on, and the code below still
        ' runs.
        If flagnotfound = False Then
            Me.Process.WizForm.goNext()
        End If

        Dim ds2 As New DataSet
        Dim tbl As New DataTable

        tbl.Columns.Add("PN")
        tbl.Columns.Add("UOM")
        tbl.Columns.Add("Found", GetType(Boolean))
        tbl.Columns.Add("PNISFOUND", GetType(Boolean))

        ds2.Tables.Add(tbl)

        m_result = res
        ' Only the found rows of the first break are listed; each is read from m_result at the
        ' position of its row in TBL_Price.
        For Each foundRow As DataRow In obj.BreakManager.DtsPreview.TBL_Price.Select("ISFOUND = 1 and IDBREAK = " & obj.BreakManager.Breaks(0).IDBREAK)
            ' IndexOf maps the selected row back to its position in TBL_Price, which is also its
            ' index in m_result.
            Dim index As Integer = obj.BreakManager.DtsPreview.TBL_Price.Rows.IndexOf(foundRow)
            Dim row As DataRow = ds2.Tables(0).NewRow
            row.Item(0) = m_result(index).PN

            ' Constant mode shows the same ConstUOM on every row.
            If obj.ColUOM = -1 Then
                row.Item(1) = obj.ConstUOM
            Else
                row.Item(1) = m_result(index).UOM
            End If

            row.Item(2) = m_result(index).ISUOMFound
            row.Item(3) = m_result(index).PNISFound
            ds2.Tables(0).Rows.Add(row)
        Next

        bind.DataSource = ds2
        bind.DataMember = ds2.Tables(0).TableName
        grid.DataSource = bind
        ' Column 3 is PNISFOUND; it is hidden because the filter already limits the view to found
        ' part numbers.
        grid.Columns(3).Visible = False
        bind.Filter = "PNISFOUND = 1"

        grid.Columns("Found").Width = 50
        grid.Columns("UOM").Width = 50
        grid.Columns("PN").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

        Dim itemTotal As Integer = 0
        Dim itemFound As Integer = 0
        ' The counts below use the IDBREAK of the first preview row.
        Dim idbreak As Integer = CInt(obj.BreakManager.DtsPreview.TBL_Price.Rows(0).Item("IDBREAK"))

        For Each row As TalvoVia.dts_priceList.TBL_PriceRow In obj.BreakManager.DtsPreview.TBL_Price.Select("ISFOUND = 1 AND IDBREAK=" & idbreak)
            itemTotal += 1
        Next

        Me.lbl_lignes.Text = itemTotal & " lines :"
        ' Counts the found rows of that break whose ISUOMFOUND is 0; for example, 12 found lines
        ' with 3 invalid units show "12 lines :" and "3 unvalid UOMs".
        Me.lbl_found.Text = obj.BreakManager.DtsPreview.TBL_Price.Select("ISFOUND = 1 AND ISUOMFOUND = 0 AND IDBREAK=" & idbreak).Length.ToString & " unvalid UOMs"
        FinAttente(False)
    End Sub

    Public Overrides Sub EnterFromBack()
        MyBase.EnterFromBack()
        Me.m_process.MovePrevious(1)
    End Sub

    Public Overrides Function AllowNext() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property LeftName() As String
        Get
            Return "Confirmation"
        End Get
    End Property

    Private Sub chk_notFound_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_notFound.CheckedChanged
        ' When checked, only found part numbers with an invalid unit are shown; when unchecked,
        ' the default found-only filter is restored.
        If chk_notFound.Checked Then
            bind.Filter = "found = 0 and PNISFOUND = 1"
        Else
            bind.RemoveFilter()
            bind.Filter = "PNISFOUND = 1"
        End If
    End Sub

    Public Overrides Sub onGoNext()

    End Sub
End Class
