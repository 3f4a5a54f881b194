' Pairs a purchases-delay statistic view with its detail view. CLTPref_purchases_delay loads
' dts_stat_purchases_delay_perCustomer rows for dates, site and criticity only, shows the rate,
' and opens CLTPref_purchases_delay_perCustomer in one of two ways: from the detail button, with
' the filters copied and no source form, or from ctx, with m_frm passed as the source form. The
' detail view takes the customer from the source form's current row and loads
' dts_stat_purchases_delay data for that customer and criticity, with local filtering on. Origin
' is never sent by either view, and neither saves anything.
Imports DRADEREX_DBTools
Imports TalvoVia
Imports SPM_Core

Public Class CLTPref_purchases_delay
    Inherits CLTPrefGrid

    Public Overrides Function isStat() As Boolean
        Return True
    End Function

    Public Overrides Function allowLocalFilter() As Boolean
        Return False
    End Function

    Public Overrides ReadOnly Property IDSpread() As Integer
        Get
            Return 2122
        End Get
    End Property

    ''' <summary>
    ''' Vendor, customer and origin are disabled to match me_loadDatas, which sends no customer,
    ''' vendor or origin id.
    ''' </summary>
    Public Overrides Sub initIHM()
        m_frm.groupbox2.Enabled = False
        m_frm.chk_customer.Enabled = False
        m_frm.chk_vendor.Enabled = False
        m_frm.lb_customer.Enabled = False
        m_frm.lb_vendor.Enabled = False
        m_frm.chk_origin.Enabled = False
        m_frm.cbx_origin.Enabled = False
        m_frm.cbx_criticity.Enabled = False
        m_frm.btn_detail.Visible = True
        ' viewDetail is attached on each call, so initIHM should run only once per form.
        AddHandler m_frm.btn_detail.Click, AddressOf viewDetail
        addContextMenu(AddressOf ctx)
    End Sub

    Private Sub viewDetail(sender As Object, e As EventArgs)
        ' The second argument is Nothing, so the filters reach the new form only through the
        ' copies below, and RefreshDocument runs after all of them.
        Dim frmStat As New frm_stat_LeadtimePerformance(New CLTPref_purchases_delay_perCustomer, Nothing)

        frmStat.MdiParent = CType(m_MDI, Form)
        frmStat.Show()

        frmStat.dtp_debut.Value = m_frm.dtp_debut.Value
        frmStat.dtp_fin.Value = m_frm.dtp_fin.Value
        frmStat.cbx_site.SelectedValue = m_frm.cbx_site.SelectedValue

        frmStat.chk_origin.Checked = m_frm.chk_origin.Checked
        frmStat.chk_criticity.Checked = m_frm.chk_criticity.Checked
        frmStat.cbx_origin.SelectedIndex = m_frm.cbx_origin.SelectedIndex
        frmStat.cbx_criticity.SelectedIndex = m_frm.cbx_criticity.SelectedIndex
        frmStat.RefreshDocument()
    End Sub

    Private Sub ctx(sender As Object, e As EventArgs)
        Try
            ' m_frm is passed as the source form, which the detail view's me_initFromStat reads
            ' its current grid row from; errors are shown in a message box.
            Dim frmStat As New frm_stat_LeadtimePerformance(New CLTPref_purchases_delay_perCustomer, m_frm)

            frmStat.MdiParent = CType(m_MDI, Form)
            frmStat.Show()

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try
    End Sub

    Protected Overrides Sub me_initFromStat()
    End Sub

    Protected Overrides Sub me_loadDatas()
        ' CInt maps a missing site selection (Nothing) to 0.
        Dim bs As CDatasetBinarySerializer = rs_Requisition.getStat_purchases_delay_per_customer(m_frm.dtp_debut.Value,
                                                                                                      m_frm.dtp_fin.Value,
                                                                                                      CInt(m_frm.cbx_site.SelectedValue),
                                                                                                      m_frm.IDCriticite)
        Dim ds As New dts_stat_purchases_delay_perCustomer()

        bs.ReadDataIntoDataSet(ds)
        ' The bound dataset holds the TBL_STAT_PURCHASE_DELAY_PER_CUSTOMER rows that the detail
        ' view casts from the grid.
        m_gb.setDataSource(ds)
    End Sub

    ''' <summary>
    ''' This is empty, so a Yes answer to the close prompt saves nothing.
    ''' </summary>
    Protected Overrides Sub me_saveDatas()

    End Sub

    Protected Overrides Function me_header() As String
        Return "Title_Stat_Purchases_Delay_Statistic"
    End Function

    Protected Overrides Function me_allowRate() As Boolean
        Return True
    End Function

End Class

''' <summary>
''' This is the detail side opened from CLTPref_purchases_delay: isStat is False, local filtering is
''' on and the rate controls stay hidden.
''' </summary>
Public Class CLTPref_purchases_delay_perCustomer
    Inherits CLTPrefGrid

    Public Overrides Function isStat() As Boolean
        Return False
    End Function

    Public Overrides Function allowLocalFilter() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property IDSpread() As Integer
        Get
            Return 2121
        End Get
    End Property

    Public Overrides Sub initIHM()
        ' The vendor box and the origin controls are disabled because me_loadDatas sends no vendor
        ' or origin id; the customer filter is left for me_initFromStat to set.
        m_frm.lb_vendor.Enabled = False
        m_frm.tbt_vendor.Enabled = False
        m_frm.chk_origin.Enabled = False
        m_frm.cbx_origin.Enabled = False
        m_frm.cbx_criticity.Enabled = False
        m_frm.pb_detail.Visible = True

        addContextMenu(Nothing)
    End Sub


    Protected Overrides Sub me_initFromStat()
        Dim dsStat As dts_stat_purchases_delay_perCustomer.TBL_STAT_PURCHASE_DELAY_PER_CUSTOMERRow

        ' The source grid's BindingSource must have a current TBL_STAT_PURCHASE_DELAY_PER_CUSTOMER
        ' row; otherwise the casts or the Row access throw.
        dsStat = CType(CType(CType(m_frmStat.grid.DataSource, System.Windows.Forms.BindingSource).Current, System.Data.DataRowView).Row, dts_stat_purchases_delay_perCustomer.TBL_STAT_PURCHASE_DELAY_PER_CUSTOMERRow)

        m_frm.chk_customer.Checked = True
        m_frm.chk_customer.Enabled = True
        ' IDCustomer feeds me_loadDatas, and tbt_customer receives the same id through
        ' initIdTiers.
        m_frm.IDCustomer = dsStat.idclient
        m_frm.tbt_customer.initIdTiers(dsStat.idclient)
    End Sub

    Protected Overrides Sub me_loadDatas()

        ' Only the customer and criticity narrow the query besides the dates and site; a missing
        ' site becomes 0 through CInt.
        Dim bs As CDatasetBinarySerializer = rs_Requisition.getStat_purchases_delay(m_frm.dtp_debut.Value,
                                                                                      m_frm.dtp_fin.Value,
                                                                                      CInt(m_frm.cbx_site.SelectedValue),
                                                                                      m_frm.IDCustomer,
                                                                                      m_frm.IDCriticite)
        Dim ds As New dts_stat_purchases_delay
        bs.ReadDataIntoDataSet(ds)

        m_gb.setDataSource(ds)
    End Sub

    ''' <summary>
    ''' This is empty, so a Yes answer to the close prompt saves nothing.
    ''' </summary>
    Protected Overrides Sub me_saveDatas()

    End Sub

    Protected Overrides Function me_header() As String
        Return "Title_Stat_Purchases_Delay_Detail"
    End Function

    Protected Overrides Function me_allowRate() As Boolean
        Return False
    End Function


End Class
