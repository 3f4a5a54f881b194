' These classes are grid-backed report controllers that come in summary ("stat") and detail pairs,
' for total delay per customer, sales synoptic and supplier delay. Each subclass supplies a spread
' ID, a header resource key and flags. It loads its data by passing the form's date range, site
' and filter IDs to a remote service, reading the returned serializer into a typed dataset and
' binding it through m_gb. Summary classes open a new frm_stat_LeadtimePerformance with their
' detail class, either from the detail button (filters copied, then refreshed) or from the context
' menu (current form passed along). Detail classes read the summary grid's current row in
' me_initFromStat to preselect a customer or vendor.
Imports TalvoVia
Imports SPM_Core
Imports PeldeRex
Imports System.Windows.Forms

''' <summary>
''' Detail view for one customer: the vendor filter is locked, and the customer comes from the
''' summary grid's selected row.
''' </summary>
Public Class CLTPref_total_delay_perCustomer
	Inherits CLTPrefGrid

	Public Overrides Function allowLocalFilter() As Boolean
		Return True
	End Function


    Public Overrides ReadOnly Property IDSpread() As Integer
        Get
            Return 2125
        End Get
	End Property

	Public Overrides Sub initIHM()
		m_frm.chk_vendor.Enabled = False
		m_frm.lb_vendor.Enabled = False
		m_frm.pb_detail.Visible = True
		addContextMenu(Nothing)
	End Sub

	Protected Overrides Sub me_initFromStat()
		' m_frmStat.grid.DataSource must be a BindingSource whose Current is a DataRowView of the
		' per-customer statistic table, otherwise one of the casts throws.
		Dim row As dts_stat_total_delay_perCustomer.TBL_STAT_TOTAL_DELAY_PER_CUSTOMERRow = CType(CType(CType(m_frmStat.grid.DataSource, BindingSource).Current, DataRowView).Row, dts_stat_total_delay_perCustomer.TBL_STAT_TOTAL_DELAY_PER_CUSTOMERRow)
		m_frm.chk_customer.Checked = True
		m_frm.chk_customer.Enabled = True
		' Both the form's customer ID and the customer picker are set from the row, so the filter
		' used by me_loadDatas matches what the user sees.
		m_frm.IDCustomer = row.idclient
		m_frm.tbt_customer.initIdTiers(row.idclient)
	End Sub

	Protected Overrides Sub me_loadDatas()
		Dim cGrid As New dts_stat_total_delay
		' Unlike the summary class, this call passes m_frm.IDCustomer, so the result covers only
		' the chosen customer.
		Dim tmp As AMS_DBTools.CDatasetBinarySerializer = rs_Requisition.getStat_total_delay(m_frm.dtp_debut.Value, m_frm.dtp_fin.Value, CInt(m_frm.cbx_site.SelectedValue), m_frm.IDCustomer, m_frm.IDOrigin, m_frm.IDCriticite)
		tmp.ReadDataIntoDataSet(cGrid)
		m_gb.setDataSource(cGrid)
	End Sub
	Protected Overrides Sub me_saveDatas()

	End Sub
	Protected Overrides Function me_header() As String
		Return "Title_Stat_Total_Delay_Detail"
	End Function



	Protected Overrides Function me_allowRate() As Boolean
		Return False
	End Function

	Public Overrides Function isStat() As Boolean
		Return False
	End Function
End Class
''' <summary>
''' Summary view across all customers. It loads per-customer totals and opens
''' CLTPref_total_delay_perCustomer for drill-down.
''' </summary>
Public Class CLTPref_total_delay
	Inherits CLTPrefGrid

	Public Overrides Function isStat() As Boolean
		Return True
	End Function

	Public Overrides ReadOnly Property IDSpread() As Integer
        Get
            Return 2126
        End Get
    End Property

    Public Overrides Function allowLocalFilter() As Boolean
        Return False
    End Function

    Public Overrides Sub initIHM()
		' Customer and vendor filters are disabled because the summary always spans every
		' customer.
		m_frm.groupbox2.Enabled = False
		m_frm.chk_vendor.Enabled = False
		m_frm.lb_vendor.Enabled = False
		m_frm.chk_customer.Enabled = False
		m_frm.lb_customer.Enabled = False

		m_frm.btn_detail.Visible = True
		' The handler is attached on each call, so calling initIHM twice on the same form would
		' open two detail windows per click.
		AddHandler m_frm.btn_detail.Click, AddressOf viewDetail
		addContextMenu(New EventHandler(AddressOf ctx))
	End Sub
	''' <summary>
	''' Opens the detail form without a source form, copies the filters from this form, then reloads
	''' it.
	''' </summary>
	Private Sub viewDetail(ByVal sender As Object, ByVal e As EventArgs)
		Dim frm As New frm_stat_LeadtimePerformance(New CLTPref_total_delay_perCustomer, Nothing)
		frm.MdiParent = m_MDI
		' Filters are copied after Show, and RefreshDocument comes last, so the load sees the
		' copied values.
		frm.Show()
		frm.dtp_debut.Value = m_frm.dtp_debut.Value
		frm.dtp_fin.Value = m_frm.dtp_fin.Value
		frm.cbx_site.SelectedValue = m_frm.cbx_site.SelectedValue
		frm.chk_origin.Checked = m_frm.chk_origin.Checked
		frm.chk_criticity.Checked = m_frm.chk_criticity.Checked
		' Origin and criticity are copied by index, which assumes both forms fill these lists in
		' the same order; site is copied by value.
		frm.cbx_origin.SelectedIndex = m_frm.cbx_origin.SelectedIndex
		frm.cbx_criticity.SelectedIndex = m_frm.cbx_criticity.SelectedIndex
		frm.RefreshDocument()
	End Sub
	''' <summary>
	''' Context-menu variant: it passes this form as the second constructor argument instead of
	''' copying filters, and any exception is shown in a message box instead of propagating.
	''' </summary>
	Private Sub ctx(ByVal sender As Object, ByVal e As EventArgs)
		Try
			Dim frm As New frm_stat_LeadtimePerformance(New CLTPref_total_delay_perCustomer, m_frm)
			frm.MdiParent = m_MDI
			frm.Show()
		Catch ex As Exception
			MessageBox.Show(ex.Message)
		End Try

	End Sub
	Protected Overrides Sub me_initFromStat()

	End Sub
	Protected Overrides Sub me_loadDatas()
		Dim cGrid As New dts_stat_total_delay_perCustomer
		' No customer ID is passed, so rows come back for every customer in the period and site.
		Dim tmp As AMS_DBTools.CDatasetBinarySerializer = rs_Requisition.getStat_total_delay_per_customer(m_frm.dtp_debut.Value, m_frm.dtp_fin.Value, CInt(m_frm.cbx_site.SelectedValue), m_frm.IDOrigin, m_frm.IDCriticite)
		tmp.ReadDataIntoDataSet(cGrid)
		m_gb.setDataSource(cGrid)
	End Sub
	Protected Overrides Sub me_saveDatas()

	End Sub

	Protected Overrides Function me_header() As String
		Return "Title_Stat_Total_Delay_Statistic"
	End Function
	Protected Overrides Function me_allowRate() As Boolean
		Return True
	End Function
End Class
''' <summary>
''' Sales synoptic summary. Besides the grid, it draws three diagrams: overall delay rate, category
''' A's share of delayed lines, and the split of B to E.
''' </summary>
Public Class CLTPref_sales_synoptic_stat
	Inherits CLTPrefGrid
	''' <summary>
	''' False until the first load. Handlers attached in initIHM can fire earlier, and calcCam would
	''' then read an unbound data source.
	''' </summary>
	Private m_loaded As Boolean = False
	Public Overrides Function allowLocalFilter() As Boolean
		Return False
	End Function

	Public Overrides ReadOnly Property IDSpread() As Integer
        Get
            Return 2132
        End Get
    End Property

    Private Sub setCamVisibility(ByVal visible As Boolean)
        With m_frm
            .cam_delayRate.Visible = visible
            .cam_a.Visible = visible
            .cam_b.Visible = visible

        End With
    End Sub

    ''' <summary>
    ''' Sums line counts over either every grid row (rb_cam_all) or only the current row, then
    ''' converts them to percentages for the three diagrams and the B to E labels.
    ''' </summary>
    Private Sub calcCam()
        If Not m_loaded Then
            Exit Sub
        End If

        Dim rate As Decimal = 0
        Dim delayed As Decimal = 0
        Dim total As Decimal = 0

        Dim a As Decimal = 0
        Dim b As Decimal = 0
        Dim c As Decimal = 0
        Dim d As Decimal = 0
        Dim e As Decimal = 0
        Dim sum As Decimal
        Dim camDiagram As CDiagram

        ' In "all" mode every row of the first table is summed. Otherwise only the current row
        ' counts, and with no current row every total stays zero.
        If m_frm.rb_cam_all.Checked Then

            For Each row As DataRow In CType(m_gb.Bind.DataSource, DataSet).Tables(0).Rows
                delayed += CType(row(delayedLinesLabel()), Decimal)
                total += CType(row(linesLabel()), Decimal)
                a += CType(row("NB_LINES_DELAYED_A"), Decimal)
                b += CType(row("NB_LINES_DELAYED_B"), Decimal)
                c += CType(row("NB_LINES_DELAYED_C"), Decimal)
                d += CType(row("NB_LINES_DELAYED_BECAUSE_D"), Decimal)
                e += CType(row("NB_LINES_DELAYED_E"), Decimal)
            Next
        ElseIf m_gb.Bind.Current IsNot Nothing Then
            Dim synopticrow As dts_stat_sales_synoptic_stat.TBL_STAT_DELAY_SYNOPTIC_PER_CUSTOMERRow = CType(DirectCast(m_gb.Bind.Current, DataRowView).Row, dts_stat_sales_synoptic_stat.TBL_STAT_DELAY_SYNOPTIC_PER_CUSTOMERRow)
            delayed += CType(synopticrow(delayedLinesLabel()), Decimal)
            total += CType(synopticrow(linesLabel()), Decimal)
            a += CType(synopticrow("NB_LINES_DELAYED_A"), Decimal)
            b += CType(synopticrow("NB_LINES_DELAYED_B"), Decimal)
            c += CType(synopticrow("NB_LINES_DELAYED_C"), Decimal)
            d += CType(synopticrow("NB_LINES_DELAYED_BECAUSE_D"), Decimal)
            e += CType(synopticrow("NB_LINES_DELAYED_E"), Decimal)
        End If
        ' Example: 200 lines with 50 delayed gives a rate of 25, so the first diagram gets 75.0 on
        ' time and 25.0 delayed. With zero total lines the rate is forced to 0 to avoid dividing
        ' by zero.
        If (total > 0) Then
            rate = 100 * (delayed / total)
        Else
            rate = 0
        End If
        camDiagram = New CDiagram
        camDiagram.addValue(Color.CornflowerBlue, Decimal.Round(100 - rate, 1))
        camDiagram.addValue(Color.Orange, Decimal.Round(rate, 1))
        m_frm.cam_delayRate.setDiagram(camDiagram)

        ' The categories are rescaled to percent of delayed lines. For example, a=10 with 50
        ' delayed becomes 20. When nothing is delayed they stay raw counts, which are all zero
        ' whenever the source counts are non-negative.
        If delayed > 0 Then
            a *= (100 / CType(delayed, Double))
            b *= (100 / CType(delayed, Double))
            c *= (100 / CType(delayed, Double))
            d *= (100 / CType(delayed, Double))
            e *= (100 / CType(delayed, Double))
        End If


        ' Only B to E get text labels; A is shown through cam_a.
        m_frm.lbl_b.Text = b.ToString("0.0 ' %'")
        m_frm.lbl_c.Text = c.ToString("0.0 ' %'")
        m_frm.lbl_d.Text = d.ToString("0.0 ' %'")
        m_frm.lbl_e.Text = e.ToString("0.0 ' %'")

        ' cam_a shows A as a share of all delayed lines against the rest of the delayed lines.
        rate = a
        camDiagram = New CDiagram
        camDiagram.addValue(Color.Lavender, Decimal.Round(100 - rate, 1))
        camDiagram.addValue(Color.NavajoWhite, Decimal.Round(rate, 1))
        m_frm.cam_a.setDiagram(camDiagram)

        camDiagram = New CDiagram
        ' B to E are re-normalised among themselves. For example, b=20, c=10, d=5, e=5 gives a sum
        ' of 40 and shares of 50, 25, 12.5 and 12.5. A zero sum gives all zeros.
        sum = b + c + d + e
        If sum > 0 Then
            rate = 100 * b / sum
        Else
            rate = 0
        End If
        ' The slices take the back colours of pnl_a to pnl_d in that order, so the diagram and
        ' those legend panels stay in step.
        camDiagram.addValue(m_frm.pnl_a.BackColor, Decimal.Round(rate, 1))
        If sum > 0 Then
            rate = 100 * c / sum
        Else
            rate = 0
        End If
        camDiagram.addValue(m_frm.pnl_b.BackColor, Decimal.Round(rate, 1))
        If sum > 0 Then
            rate = 100 * d / sum
        Else
            rate = 0
        End If
        camDiagram.addValue(m_frm.pnl_c.BackColor, Decimal.Round(rate, 1))
        If sum > 0 Then
            rate = 100 * e / sum
        Else
            rate = 0
        End If
        camDiagram.addValue(m_frm.pnl_d.BackColor, Decimal.Round(rate, 1))
        m_frm.cam_b.setDiagram(camDiagram)

    End Sub

    Public Overrides Function isStat() As Boolean
        Return True
    End Function

    Public Overrides Sub initIHM()
        m_frm.groupbox2.Enabled = False
        m_frm.chk_vendor.Enabled = False
		m_frm.chk_customer.Enabled = False

		m_frm.lb_customer.Enabled = False

		m_frm.lb_vendor.Enabled = False

		m_frm.btn_detail.Visible = True
		AddHandler m_frm.btn_detail.Click, AddressOf viewDetail
		addContextMenu(New EventHandler(AddressOf ctx))
        ' Replaces the single cam diagram with the panel that holds the three synoptic diagrams.
        m_frm.cam.Visible = False
        m_frm.pnl_cam.Visible = True
        ' CheckedChanged fires on both check and uncheck, so switching mode in either direction
        ' recalculates.
        AddHandler m_frm.rb_cam_all.CheckedChanged, AddressOf rbChanged
        AddHandler m_frm.grid.SelectionChanged, AddressOf rowChanged
	End Sub

    Private Sub rowChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' In "all" mode the totals do not depend on the selection, so a selection change needs no
        ' recalculation.
        If m_frm.rb_cam_all.Checked Then
            Exit Sub
        End If
        calcCam()
    End Sub
    Private Sub rbChanged(ByVal sender As Object, ByVal e As EventArgs)
        calcCam()
    End Sub
	Private Sub viewDetail(ByVal sender As Object, ByVal e As EventArgs)
		' Same filter-copy-then-refresh sequence as the other summaries, but it opens
		' CLTPref_sales_synoptic_detail.
		Dim frm As New frm_stat_LeadtimePerformance(New CLTPref_sales_synoptic_detail, Nothing)
		frm.MdiParent = m_MDI
		frm.Show()
		frm.dtp_debut.Value = m_frm.dtp_debut.Value
		frm.dtp_fin.Value = m_frm.dtp_fin.Value
		frm.cbx_site.SelectedValue = m_frm.cbx_site.SelectedValue
		frm.chk_origin.Checked = m_frm.chk_origin.Checked
		frm.chk_criticity.Checked = m_frm.chk_criticity.Checked
		frm.cbx_origin.SelectedIndex = m_frm.cbx_origin.SelectedIndex
		frm.cbx_criticity.SelectedIndex = m_frm.cbx_criticity.SelectedIndex
		frm.RefreshDocument()
	End Sub
	Private Sub ctx(ByVal sender As Object, ByVal e As EventArgs)
		Try
			Dim frm As New frm_stat_LeadtimePerformance(New CLTPref_sales_synoptic_detail, m_frm)
			frm.MdiParent = m_MDI
			frm.Show()
		Catch ex As Exception
			MessageBox.Show(ex.Message)
		End Try

	End Sub

    Protected Overrides Function me_allowRate() As Boolean
        Return True
    End Function

    Protected Overrides Function me_header() As String
        Return "Title_Stat_Sales_Synoptic_Statistic"
    End Function

    Protected Overrides Sub me_initFromStat()

    End Sub

    Protected Overrides Sub me_loadDatas()
		Dim cGrid As New dts_stat_sales_synoptic_stat
		Dim tmp As AMS_DBTools.CDatasetBinarySerializer = rs_Requisition.getStat_stat_sales_synoptic_stat(m_frm.dtp_debut.Value, m_frm.dtp_fin.Value, CInt(m_frm.cbx_site.SelectedValue), m_frm.IDOrigin, m_frm.IDCriticite)
		tmp.ReadDataIntoDataSet(cGrid)
		m_gb.setDataSource(cGrid)
		' The flag must be set before calcCam; otherwise the first diagrams after loading would
		' not be drawn.
		m_loaded = True
		calcCam()
	End Sub

    Protected Overrides Sub me_saveDatas()

    End Sub
End Class

#Region "BB"

''' <summary>
''' Editable supplier-delay detail. It is filtered by vendor and criticity, and it is the only class
''' here that saves changes back.
''' </summary>
Public Class CLTPref_supplier
    Inherits CLTPrefGrid
    Public Overrides Function isFour() As Boolean
        Return True
    End Function
    Public Overrides Function isStat() As Boolean
        Return False
    End Function
    Public Overrides ReadOnly Property IDSpread() As Integer
        Get
            Return 2117
        End Get
	End Property
	Protected Overrides Sub me_loadDatas()
		Dim cGrid As New dts_stat_supplier_delay
		' Origin is not passed, which matches initIHM disabling the origin controls.
		Dim tmp As AMS_DBTools.CDatasetBinarySerializer = rs_Vendor.getSupplierLeadtimeAnalysisDetail(m_frm.dtp_debut.Value, m_frm.dtp_fin.Value, CInt(m_frm.cbx_site.SelectedValue), m_frm.IDVendor, m_frm.IDCriticite)
		tmp.ReadDataIntoDataSet(cGrid)
		m_gb.setDataSource(cGrid)
	End Sub

	''' <summary>
	''' Sends edited rows to the service, writes the returned IDs back into the bound dataset, then
	''' marks it unchanged.
	''' </summary>
	Protected Overrides Sub me_saveDatas()
		' GetChanges returns Nothing when nothing was edited, and the method then returns without
		' calling the service.
		Dim datas As dts_stat_supplier_delay = CType(CType(m_gb.Bind.DataSource, dts_stat_supplier_delay).GetChanges(), dts_stat_supplier_delay)
		If datas Is Nothing Then Exit Sub
		Dim dtsDatas As dts_stat_supplier_delay = CType(m_gb.Bind.DataSource, dts_stat_supplier_delay)
		If dtsDatas Is Nothing Then Exit Sub
		For Each row As dts_stat_supplier_delay.TBL_lgncmdfour_delayRow In datas.TBL_lgncmdfour_delay.Rows
			' A row with no id yet is reset and flagged as Added, so an edit to it is sent as an
			' insert rather than an update.
			If row.IsidNull Then
				row.AcceptChanges()
				row.SetAdded()
			End If
		Next
		Dim ids As ArrayList
		' The service returns the IDs assigned to the saved rows; ReAffect gets them with the same
		' 2117 that IDSpread returns.
		ids = rs_Vendor.saveSupplierLeadtimeAnalysis(User.IDUser, datas)
		CIDAffecter.ReAffect(datas.TBL_lgncmdfour_delay, ids, 2117)
		Dim temp As dts_stat_supplier_delay.TBL_lgncmdfour_delayRow
		For Each row As dts_stat_supplier_delay.TBL_lgncmdfour_delayRow In datas.TBL_lgncmdfour_delay.Rows
			' The change set is a separate copy, so each new id is copied back by matching
			' idlgncmdfour. Every changed row must match a bound row, or the (0) index throws.
			temp = CType(dtsDatas.TBL_lgncmdfour_delay.Select("idlgncmdfour = " & row.idlgncmdfour & "")(0), dts_stat_supplier_delay.TBL_lgncmdfour_delayRow)
			temp.id = row.id
		Next
		' Accepting changes clears the pending edits, so a second save right away sends nothing.
		dtsDatas.AcceptChanges()
	End Sub


    Public Overrides Function allowLocalFilter() As Boolean
        Return True
    End Function

    Public Overrides Sub initIHM()
        m_frm.chk_customer.Enabled = False
        m_frm.lb_customer.Enabled = False
		' Customer, origin and criticity selectors are disabled here, while the not-justified
		' option stays enabled.
		m_frm.rb_notJustified.Enabled = True
		m_frm.chk_origin.Enabled = False
		m_frm.cbx_origin.Enabled = False
		m_frm.cbx_criticity.Enabled = False
        m_frm.pb_detail.Visible = True
        addContextMenu(Nothing)
    End Sub

    Protected Overrides Sub me_initFromStat()
        ' Expects the summary grid's current row to belong to the per-supplier statistic table;
        ' the vendor is preselected from its idfour.
        Dim row As dts_stat_supplier_delay_stat.TBL_STAT_delay_per_supliersRow = CType(CType(CType(m_frmStat.grid.DataSource, BindingSource).Current, DataRowView).Row, dts_stat_supplier_delay_stat.TBL_STAT_delay_per_supliersRow)
        m_frm.chk_vendor.Checked = True
        m_frm.chk_vendor.Enabled = True
        m_frm.IDVendor = row.idfour
        m_frm.tbt_vendor.initIdTiers(row.idfour)
    End Sub


    Protected Overrides Function me_header() As String
        Return "Title_Stat_Suppliers_Delay_Detail"
    End Function
    Protected Overrides Function me_allowRate() As Boolean
        Return False
    End Function
End Class
''' <summary>
''' Supplier summary for all vendors. It opens CLTPref_supplier for drill-down.
''' </summary>
Public Class CLTPref_supplier_stat
    Inherits CLTPrefGrid
    Public Overrides Function isFour() As Boolean
        Return True
    End Function
    Public Overrides Function isStat() As Boolean
        Return True
    End Function
    Public Overrides ReadOnly Property IDSpread() As Integer
        Get
            Return 2118
        End Get
    End Property
    Protected Overrides Sub me_loadDatas()
		Dim tmp As AMS_DBTools.CDatasetBinarySerializer
		Dim cGrid As New dts_stat_supplier_delay_stat
		With m_frm
			' Only period, site and criticity are sent; vendor and origin are not used here.
			tmp = rs_Vendor.getSupplierLeadtimeAnalysis(.dtp_debut.Value, .dtp_fin.Value, CInt(.cbx_site.SelectedValue), m_frm.IDCriticite)
		End With
		tmp.ReadDataIntoDataSet(cGrid)
		m_gb.setDataSource(cGrid)
	End Sub

	Protected Overrides Sub me_saveDatas()

    End Sub

    Public Overrides Function allowLocalFilter() As Boolean
        Return False
    End Function


    Public Overrides Sub initIHM()
        m_frm.groupbox2.Enabled = False
        m_frm.chk_vendor.Enabled = False
		m_frm.chk_customer.Enabled = False
		m_frm.lb_customer.Enabled = False
		m_frm.lb_vendor.Enabled = False
		m_frm.chk_origin.Enabled = False
		m_frm.cbx_origin.Enabled = False
		m_frm.cbx_criticity.Enabled = False

		m_frm.btn_detail.Visible = True
		AddHandler m_frm.btn_detail.Click, AddressOf viewDetail
		addContextMenu(New EventHandler(AddressOf ctx))
	End Sub
	Private Sub viewDetail(ByVal sender As Object, ByVal e As EventArgs)
		' Opens the supplier detail with the same filter-copy-then-refresh order as the other
		' summaries.
		Dim frm As New frm_stat_LeadtimePerformance(New CLTPref_supplier, Nothing)
		frm.MdiParent = m_MDI
		frm.Show()
		frm.dtp_debut.Value = m_frm.dtp_debut.Value
		frm.dtp_fin.Value = m_frm.dtp_fin.Value
		frm.cbx_site.SelectedValue = m_frm.cbx_site.SelectedValue
		frm.chk_origin.Checked = m_frm.chk_origin.Checked
		frm.chk_criticity.Checked = m_frm.chk_criticity.Checked
		frm.cbx_origin.SelectedIndex = m_frm.cbx_origin.SelectedIndex
		frm.cbx_criticity.SelectedIndex = m_frm.cbx_criticity.SelectedIndex
		frm.RefreshDocument()
	End Sub
	Private Sub ctx(ByVal sender As Object, ByVal e As EventArgs)
		Try
			Dim frm As New frm_stat_LeadtimePerformance(New CLTPref_supplier, m_frm)
			frm.MdiParent = m_MDI
			frm.Show()
		Catch ex As Exception
			MessageBox.Show(ex.Message)
		End Try

	End Sub


	Protected Overrides Sub me_initFromStat()

    End Sub

    Protected Overrides Function me_header() As String
        Return "Title_Stat_Suppliers_Delay_Statistic"
    End Function

    Protected Overrides Function me_allowRate() As Boolean
        Return True
    End Function
End Class

''' <summary>
''' Sales delay detail for one customer, selected from the summary grid's current row.
''' </summary>
Public Class CLTPref_stales_delay_perCustomer
    Inherits CLTPrefGrid
    Public Overrides Function isStat() As Boolean
        Return False
    End Function
    Public Overrides Function allowLocalFilter() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property IDSpread() As Integer
        Get
            Return 2119
        End Get
    End Property

    Public Overrides Sub initIHM()
        m_frm.chk_vendor.Enabled = False
        m_frm.lb_vendor.Enabled = False
		m_frm.chk_origin.Enabled = False
		m_frm.cbx_origin.Enabled = False
		m_frm.cbx_criticity.Enabled = False
		m_frm.pb_detail.Visible = True
        addContextMenu(Nothing)

    End Sub

    Protected Overrides Sub me_initFromStat()
        ' The summary grid's current row must be a sales-delay-per-customer row, or the cast
        ' throws.
        Dim row As dts_stat_sales_delay_per_customer.TBL_STAT_SALES_DELAY_PER_CUSTOMERRow = CType(CType(CType(m_frmStat.grid.DataSource, BindingSource).Current, DataRowView).Row, dts_stat_sales_delay_per_customer.TBL_STAT_SALES_DELAY_PER_CUSTOMERRow)
        m_frm.chk_customer.Checked = True
        m_frm.chk_customer.Enabled = True
        m_frm.IDCustomer = row.idclient
        m_frm.tbt_customer.initIdTiers(row.idclient)
    End Sub

    Protected Overrides Sub me_loadDatas()
		Dim cStat As New dts_stat_sales_delay
		' The customer and criticity IDs are passed; origin is not, which matches its controls
		' being disabled.
		Dim tmp As AMS_DBTools.CDatasetBinarySerializer = rs_Requisition.getStat_sales_delay(m_frm.dtp_debut.Value, m_frm.dtp_fin.Value, CInt(m_frm.cbx_site.SelectedValue), m_frm.IDCustomer, m_frm.IDCriticite)
		tmp.ReadDataIntoDataSet(cStat)
		m_gb.setDataSource(cStat)
	End Sub

	Protected Overrides Sub me_saveDatas()

    End Sub

    Protected Overrides Function me_header() As String
        Return "Title_Stat_Sales_Delay_Detail"
    End Function

    Protected Overrides Function me_allowRate() As Boolean
        Return False
    End Function
End Class


#End Region
