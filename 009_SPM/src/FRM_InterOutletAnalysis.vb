' Lets the user pick a year and an outlet, then fetches inter-outlet analysis statistics for them
' on demand. The result is deserialized into a typed dataset and shown in a grid through a binding
' source. On load, the combo boxes are filled before any request is made.
Imports System.Windows.Forms
Imports TalvoVia
Imports DRADEREX_DBTools
Public Class FRM_InterOutletAnalysis

    Private Sub FRM_InterOutletAnalysis_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        init()
    End Sub

#Region " Init & Co "

    Private Sub init()
        ' Only the first table is bound. SITE is shown, and IDSITE is passed to the statistics
        ' request.
        Dim ds As DataSet = webSite.getListeCombo(True)
        cbx_outlet.DisplayMember = "SITE"
        cbx_outlet.ValueMember = "IDSITE"
        cbx_outlet.DataSource = ds.Tables(0)

        cbx_year.Items.AddRange(DonneesStandard.getYearsForComboBox())
        ' Preselecting the first year means SelectedItem is set before the button is first
        ' clicked.
        cbx_year.SelectedIndex = 0
    End Sub

#End Region


#Region " Action "

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim cds As CDatasetBinarySerializer
        Dim dsStat As DTS_Stat_InterOutletAnalysis

        DebutAttente()
        dsStat = New DTS_Stat_InterOutletAnalysis

        cds = webFreeRequest.getStat_InterOutletAnalysis(cbx_year.SelectedItem, cbx_outlet.SelectedValue)
        ' The binary payload fills the typed dataset's own tables, which are then bound.
        cds.ReadDataIntoDataSet(DirectCast(dsStat, DataSet))
        Bind.DataSource = dsStat
        ' Mono maps the grid's columns to the fields only when the grid's own DataSource is set.
        grid.DataSource = Nothing : grid.DataSource = Bind
        FinAttente(False)
    End Sub


#End Region
End Class
