' Window listing the picking lines for a set of ids. The constructor loads them into a dataset,
' binds the dataset to the grid and shows the row count. Printing uses the same dataset, the grid
' itself is exported to Excel, and the grid layout is saved on each form click and on closing.
Imports SPM.CGridTools
Imports SPM.CGridToolsWithExcelLauncher
Imports TalvoVia
Imports SPM_Core.Module1
Imports SPM.SpecificGrid
Imports WelreRex
Imports PeldeRex

Public Class frm_pickingList
    Dim m_dts As New dts_pickingListView
    Dim m_gb As CGridBinder

    Public Sub New(ByVal ids As IEnumerable(Of Integer))

        InitializeComponent()
        m_gb = New CGridBinderSPM(2152, grid)
        Dim cb = rs_Delivery.getPickingListView(ids)
        cb.ReadDataIntoDataSet(m_dts)
        m_gb.setDataSource(m_dts)
        nb.Text = m_gb.Bind.Count

    End Sub


    Private Sub btn_print_Click(sender As System.Object, e As System.EventArgs) Handles btn_print.Click
        frm_print.showPickingList(m_dts)


    End Sub


    Private Sub BTN_EXPORTEXCEL_Click(sender As System.Object, e As System.EventArgs) Handles BTN_EXPORTEXCEL.Click

        CExcelWithSmartXLS.ExportGrid(grid, "Picking list")
    End Sub

    Private Sub frm_pickingList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click, Me.FormClosing
        m_gb.updateDescriptor()
    End Sub

End Class
