' Lists order-preparation rows for the site picked in a combo box and lets the user tick rows to
' send on. The ticked client-order IDs can open a picking-list window or a printed picking list,
' and the current row can open one requisition. refresh loads the rows into a typed dataset kept
' in m_dts, binds it and reapplies the eligibility filter. The two radio buttons switch that
' filter. getIds reads the ticks from m_dts, so the buttons find nothing until refresh has run.
Imports PeldeRex
Imports TalvoVia
Imports SPM_Core

Public Class frm_orderPreparation

    Private m_gb As CGridBinder
    Private m_cd As CDatagridviewSelectionManager
    Private m_dts As dts_orderPreparation
    ''' <summary>
    ''' Stays True until Load fires, so updateFilter ignores radio-button events raised while the
    ''' form is being built and no data is bound yet.
    ''' </summary>
    Private m_chargement As Boolean = True

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        m_gb = New CGridBinderSPM(2151, grid)
        m_cd = New CDatagridviewSelectionManager(grid)
        init()
    End Sub

    Private Sub init()
        cbxSite.DisplayMember = "SITE"
        ' The members are set before DataSource, so SelectedValue gives IDSITE as soon as the list
        ' is bound.
        cbxSite.ValueMember = "IDSITE"
        cbxSite.DataSource = rs_Site.getListeCombo(True).Tables(0)
    End Sub

    Public Sub refresh()
        DebutAttente()

        ' If nothing is selected, SelectedValue is Nothing and CInt turns it into 0.
        Dim idSite As Integer = CInt(cbxSite.SelectedValue)
        Dim ds = rs_Delivery.getOrderPreparation(idSite)
        Dim dts As New dts_orderPreparation()

        ds.ReadDataIntoDataSet(dts)
        m_dts = dts


        CDatasetTranslator.getInstance().translate(dts.TBL_VORDERPREPARATION, dts.TBL_VORDERPREPARATION.CONSIGNEColumn.ColumnName)

        m_gb.setDataSource(dts)

        ' Reapplies the current radio-button choice to the newly bound data and refreshes the row
        ' count.
        updateFilter()

        ' Every column is locked first and then only SELECTION is unlocked, so the tick box is the
        ' only editable cell.
        grid.ReadOnly = False
        For Each col As DataGridViewColumn In grid.Columns
            col.ReadOnly = True
        Next
        grid.Columns("SELECTION").ReadOnly = False

        FinAttente(False)
    End Sub

    Private Sub frm_orderPreparation_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        m_gb.updateDescriptor()
    End Sub


    Private Sub frm_orderPreparation_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        m_chargement = False
    End Sub

    Private Sub rb_all_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_all.CheckedChanged
        updateFilter()
    End Sub

    Private Sub rb_eligible_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_eligible.CheckedChanged
        updateFilter()
    End Sub

    Private Sub updateFilter()
        If m_chargement Then
            Exit Sub
        End If
        If rb_all.Checked Then
            m_gb.Bind.RemoveFilter()
        Else
            ' Keeps only the rows that have an eligibility date. The count shown below reflects
            ' the filtered rows.
            m_gb.Bind.Filter = "not DATEELIGIBILITE is null"
        End If
        nb.Text = CStr(m_gb.Bind.Count)

    End Sub

    Private Sub btn_list_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_list.Click
        Dim lstIds As IList(Of Integer) = getIds()
        Dim frm As frm_pickingList

        ' An empty list means no row is ticked or no data has been loaded yet.
        If lstIds.Count = 0 Then
            MessageBox.Show(GetLocalStr("OrderPreparation_SelectReq"), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        Else
            frm = New frm_pickingList(lstIds)
            frm.MdiParent = m_MDI
            frm.Show()

        End If
    End Sub

    Private Function getIds() As IEnumerable(Of Integer)
        If m_dts Is Nothing Then
            Return New List(Of Integer)
        Else
            ' Reads the table rather than the filtered binding, so ticked rows hidden by the
            ' eligible filter are still included.
            Dim idsLines = From r As dts_orderPreparation.TBL_VORDERPREPARATIONRow In m_dts.TBL_VORDERPREPARATION Where r.SELECTION Select r.IDCMDCLIENT

            Dim lstIds As List(Of Integer) = idsLines.ToList()
            Return lstIds
        End If

    End Function

    Private Sub btn_refresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_refresh.Click
        Me.refresh()
    End Sub

    Private Sub btn_print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_print.Click
        Dim lstIds As IList(Of Integer) = getIds()
        If lstIds.Count = 0 Then
            MessageBox.Show(GetLocalStr("OrderPreparation_SelectReq"), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        Else
            ' Fetches the picking-list view for the ticked IDs into a typed dataset before handing
            ' it to the print form.
            Dim ds = rs_Delivery.getPickingListView(lstIds)
            Dim dts As New dts_pickingListView()
            ds.ReadDataIntoDataSet(dts)
            frm_print.showPickingList(dts)

        End If
    End Sub

    Private Sub ctx_open_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_open.Click
        ' Exits quietly if there is no loaded data, the table is empty or the grid has no current
        ' row.
        If m_dts Is Nothing Then Exit Sub
        If m_dts.TBL_VORDERPREPARATION.Rows.Count = 0 Then Exit Sub
        If m_gb.Bind.Current Is Nothing Then Exit Sub

        Dim ligne As dts_orderPreparation.TBL_VORDERPREPARATIONRow = CType(CType(m_gb.Bind.Current, DataRowView).Row, dts_orderPreparation.TBL_VORDERPREPARATIONRow)
        Dim frm As New FRM_REQUISITION
        frm.IDRequisition = ligne.IDCMDCLIENT
        frm.MdiParent = m_MDI
        ' The form is shown only when open() returns True.
        If frm.open() Then frm.Show()
    End Sub
End Class
