' Form that loads a yearly sales analysis for the chosen year, outlet, analysis kind and content
' type, shows it in a grid and can export the grid to Excel. init fills the filters and then
' clears the loading flag. From then on, changing the content type reloads at once, while other
' filter changes wait for the refresh button. Each load rebinds the grid and then reapplies the
' column formats and the operator header.
Imports TalvoVia
Public Class frm_salesAnalysis

    ''' <summary>
    ''' Stays True until init finishes, so the content-type change raised by setting its index
    ''' during init does not start a load.
    ''' </summary>
    Private m_chargement As Boolean = True
    Private m_gb As PeldeRex.CGridBinder

    Private Sub frm_salesAnalysis_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        init()
    End Sub
    Private Sub init()
        cbx_year.Items.AddRange(DonneesStandard.getYearsForComboBox)
        cbx_year.SelectedItem = Date.Now.Year

        Dim ds As DataSet = webSite.getListeCombo(True)
        cbx_outlet.DisplayMember = "SITE"
        cbx_outlet.ValueMember = "IDSITE"
        cbx_outlet.DataSource = ds.Tables(0)

        cbx_analysis.SelectedIndex = 0
        cbx_type.SelectedIndex = 0
        m_gb = New CGridBinderSPM(2128, grid)

        ' Returns without changes until the grid has an "operateur" column.
        updateOperatorHeader()
        m_chargement = False
    End Sub

    Private Sub btn_Excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Excel.Click
        WelreRex.CExcelWithSmartXLS.ExportGrid(grid, Me.Text)
    End Sub



    Private Sub btn_refresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_refresh.Click
        loadDatas()
    End Sub
    Private Sub loadDatas()
        DebutAttente()
        ' The combo indexes are cast straight to eDecoupage and eContent, so each combo's item
        ' order must match its enum's order.
        Dim serialSts As AMS_DBTools.CDatasetBinarySerializer = SPM_Core.Module1.rs_Requisition.getStat_SalesAnalysis(Integer.Parse(cbx_year.Text), CInt(cbx_outlet.SelectedValue), CType(cbx_analysis.SelectedIndex, eDecoupage), CType(cbx_type.SelectedIndex, eContent))
        Dim stsDS As New dts_stat_SalesAnalysis
        serialSts.ReadDataIntoDataSet(stsDS)
        m_gb.setDataSource(stsDS)
        nbline.Text = stsDS.TBL_STAT_SALES_ANALYSIS.Rows.Count.ToString
        updateColumnsFormat()
        updateOperatorHeader()
        FinAttente(False)
    End Sub
    Private Sub updateColumnsFormat()
        Dim format As String = ""
        ' Content types 4 and 5 show percentages: with the quoted "%", 12.6 displays as "13 %" and
        ' is not multiplied by 100. Any other type resets to the default format.
        If cbx_type.SelectedIndex = 4 OrElse cbx_type.SelectedIndex = 5 Then
            format = "0 '%'"
        End If
        ' Starts at 1, leaving the first column's format untouched.
        For cpt As Integer = 1 To grid.Columns.Count - 1
            grid.Columns(cpt).DefaultCellStyle.Format = format
        Next
    End Sub

    Private Sub cbx_analysis_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbx_analysis.SelectedIndexChanged
    End Sub
    Private Sub updateOperatorHeader()
        If grid.Columns.Contains("operateur") = False Then
            Return
        End If
        Dim name As String
        ' Analysis index 0 labels the column "Quote operator". Any other index labels it
        ' "Customer".
        If cbx_analysis.SelectedIndex = 0 Then
            name = "Quote operator"
        Else
            name = "Customer"
        End If
        grid.Columns("operateur").HeaderText = name
    End Sub

    Private Sub cbx_type_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbx_type.SelectedIndexChanged
        If m_chargement Then Return
        loadDatas()
    End Sub
End Class
