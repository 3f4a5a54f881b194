''' <summary>
''' Form that fetches one of four per-vendor counts (purchase orders, items, receipt forms,
''' discrepancies) for a chosen year and outlet and shows them in a grid that can be exported to
''' Excel. The data goes from webFreeRequest into a typed dataset, then through Bind into the grid.
''' init fills the combos and turns numeric column headers into month names. It clears m_chargement
''' at the end, and until then a refresh does nothing. Changing the report type reruns the refresh.
''' </summary>
Public Class FRM_VendorAnalysis
    ''' <summary>
    ''' True while init runs, so events raised while loading do not start a query.
    ''' </summary>
    Private m_chargement As Boolean = True
    Private Sub FRM_VendorAnalysis_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        init()
    End Sub
    Private Sub init()
        'remplissage du combobox year
        cbx_year.Items.AddRange(DonneesStandard.getYearsForComboBox)
        cbx_year.SelectedItem = DateTime.Now.Year
        'remplissage du combobox outlet
        Dim dtls As DataSet = webSite.getListeCombo(True)
        cbx_outlet.DisplayMember = "SITE"
        cbx_outlet.ValueMember = "IDSITE"
        cbx_outlet.DataSource = dtls.Tables(0)
        'remplissage du combobox type
        cbx_type.SelectedIndex = 0
        'traduction des noms de colonnes en mois
        Dim mois As Integer
        For Each col As DataGridViewColumn In grid.Columns
            ' Headers that parse as integers become abbreviated month names, e.g. "3" becomes the
            ' current culture's short name of the third month; other headers stay as they are.
            If Integer.TryParse(col.HeaderText, mois) Then
                col.HeaderText = MonthName(mois, True)
            End If
        Next
        m_chargement = False
    End Sub
    Private Sub btn_refresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_refresh.Click
        ' Returning before DebutAttente leaves no wait state open during loading.
        If m_chargement Then
            Return
        End If
        DebutAttente()
        'traitement du bouton Extraire.
        Dim dtsResult As New TalvoVia.DTS_POPerVendor
        'requete selon le combobox
        Select Case cbx_type.SelectedIndex
            Case 0 'Purchase order
                webFreeRequest.getPOPerVendor(CInt(cbx_year.SelectedItem), CInt(cbx_outlet.SelectedValue)).ReadDataIntoDataSet(dtsResult)
            Case 1 'items
                webFreeRequest.getItemsPerVendor(CInt(cbx_year.SelectedItem), CInt(cbx_outlet.SelectedValue)).ReadDataIntoDataSet(dtsResult)
            Case 2 'RF
                webFreeRequest.getRFPerVendor(CInt(cbx_year.SelectedItem), CInt(cbx_outlet.SelectedValue)).ReadDataIntoDataSet(dtsResult)
            Case 3 'discrepancies
                webFreeRequest.getDiscrepanciesPerVendor(CInt(cbx_year.SelectedItem), CInt(cbx_outlet.SelectedValue)).ReadDataIntoDataSet(dtsResult)
        End Select
        'binding
        Bind.DataSource = dtsResult
        ' Mono maps the grid's columns to the fields only when the grid's own DataSource is set.
        grid.DataSource = Nothing : grid.DataSource = Bind
        ' The count is read from STAT_POPERFOUR for every report type.
        nbline.Text = CStr(dtsResult.STAT_POPERFOUR.Rows.Count)
        FinAttente(False)
    End Sub
    Private Sub btn_Excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Excel.Click
        WelreRex.CExcelWithSmartXLS.ExportGrid(grid, getSheetTitle())
    End Sub
    Private Function getSheetName() As String
        Select Case cbx_type.SelectedIndex
            Case 0 'Purchase order
                Return "NbPoPerVendor"
            Case 1 'items
                Return "NbItemPerVendor"
            Case 2 'RF
                Return "NbRFPerVendor"
            Case 3 'discrepancies
                Return "DiscrepanciesPerVendor"
            Case Else
                ' Also reached when nothing is selected (index -1).
                Throw New Exception("FRM_VendorAnalysis.getSheetName : index de cbx_type '" & cbx_type.SelectedIndex & "' non géré.")
        End Select
    End Function
    Private Function getSheetTitle() As String
        ' The date is shown in parentheses as a two-digit day, the abbreviated month name in the
        ' current culture, and a four-digit year.
        Dim extra = "(" & Date.Now.ToString("dd MMM yyyy") & ")"
        Select Case cbx_type.SelectedIndex
            Case 0 'Purchase order
                Return "Nb Purchase Order per vendor " & extra
            Case 1 'items
                Return "Nb item per vendor " & extra
            Case 2 'RF
                Return "Nb receipt form per vendor " & extra
            Case 3 'discrepancies
                Return "Nb discrepancies per vendor " & extra
            Case Else
                Throw New Exception("FRM_VendorAnalysis.getSheetName : index de cbx_type '" & cbx_type.SelectedIndex & "' non géré.")
        End Select
    End Function

    Private Sub cbx_type_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbx_type.SelectedIndexChanged
        ' The handler ignores sender and args, so Nothing is passed for both.
        btn_refresh_Click(Nothing, Nothing)
    End Sub
End Class
