' Pairs a dispatching-delay statistic view with its detail view. CLTPref_dispatching_delay loads
' per-customer rows filtered by dates, site, origin and criticity, and shows the rate. It opens
' CLTPref_dispatching_delay_perCustomer in one of two ways: from the detail button, with the
' filters copied and no source form, or from ctx, with m_frm passed as the source form. The detail
' view reads the customer id from that source form's current grid row and loads
' dts_stat_dispatching_delay data for it, with local filtering on. Neither view saves anything.
Imports DRADEREX_DBTools
Imports TalvoVia
Imports SPM_Core

''' <summary>
''' This is the statistic side: isStat and me_allowRate return True and local filtering is off.
''' </summary>
Public Class CLTPref_dispatching_delay
    Inherits CLTPrefGrid

    Public Overrides Function isStat() As Boolean
        Return True
    End Function

    Public Overrides Function delayedLinesLabel() As String
        Return "NB_LINES_DELAYED"
    End Function

    Public Overrides Function linesLabel() As String
        Return "NB_LINES_DN"
    End Function

    Public Overrides Function allowLocalFilter() As Boolean
        Return False
    End Function

    Public Overrides ReadOnly Property IDSpread() As Integer
        Get
            Return 2124
        End Get
    End Property

    ''' <summary>
    ''' The customer and vendor filters are disabled because me_loadDatas sends no customer or
    ''' vendor id; origin and criticity stay usable because both are sent.
    ''' </summary>
    Public Overrides Sub initIHM()
        m_frm.groupbox2.Enabled = False
        m_frm.chk_vendor.Enabled = False
        m_frm.chk_customer.Enabled = False
        m_frm.lb_customer.Enabled = False
        m_frm.lb_vendor.Enabled = False
        m_frm.btn_detail.Visible = True
        ' viewDetail is attached on each call, so initIHM should run only once per form.
        AddHandler m_frm.btn_detail.Click, AddressOf viewDetail
        addContextMenu(AddressOf ctx)
    End Sub

    Private Sub viewDetail(sender As Object, e As EventArgs)
        ' The second argument is Nothing, so the detail form gets no source row and instead
        ' receives the dates, site, origin and criticity copied below.
        Dim frmStat As New frm_stat_LeadtimePerformance(New CLTPref_dispatching_delay_perCustomer, Nothing)

        frmStat.MdiParent = CType(m_MDI, Form)
        frmStat.Show()

        frmStat.dtp_debut.Value = m_frm.dtp_debut.Value
        frmStat.dtp_fin.Value = m_frm.dtp_fin.Value
        frmStat.cbx_site.SelectedValue = m_frm.cbx_site.SelectedValue

        frmStat.chk_origin.Checked = m_frm.chk_origin.Checked
        frmStat.chk_criticity.Checked = m_frm.chk_criticity.Checked
        frmStat.cbx_origin.SelectedIndex = m_frm.cbx_origin.SelectedIndex
        frmStat.cbx_criticity.SelectedIndex = m_frm.cbx_criticity.SelectedIndex
        ' RefreshDocument is called only after every filter value has been copied.
        frmStat.RefreshDocument()
    End Sub

    Private Sub ctx(sender As Object, e As EventArgs)
        Try
            ' m_frm is passed as the source form so the detail view can read the current grid row
            ' in its me_initFromStat; errors are shown in a message box.
            Dim frmStat As New frm_stat_LeadtimePerformance(New CLTPref_dispatching_delay_perCustomer, m_frm)

            frmStat.MdiParent = CType(m_MDI, Form)
            frmStat.Show()

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try
    End Sub

    Protected Overrides Sub me_initFromStat()
    End Sub

    Protected Overrides Sub me_loadDatas()

        ' CInt maps a missing site selection (Nothing) to 0; IDOrigin and IDCriticite are read
        ' from the form at call time.
        Dim bs As CDatasetBinarySerializer = rs_Requisition.getStat_dispatching_delay_per_customer(m_frm.dtp_debut.Value,
                                                                                                      m_frm.dtp_fin.Value,
                                                                                                      CInt(m_frm.cbx_site.SelectedValue),
                                                                                                      m_frm.IDOrigin,
                                                                                                      m_frm.IDCriticite)
        ' This typed dataset is the one whose TBL_STAT_DISPATCHING_DELAY_PER_CUSTOMER rows the
        ' detail view casts from the grid.
        Dim ds As New dts_stat_dispatching_delay_perCustomer()

        bs.ReadDataIntoDataSet(ds)

        m_gb.setDataSource(ds)
    End Sub

    ''' <summary>
    ''' This is empty, so a Yes answer to the close prompt saves nothing.
    ''' </summary>
    Protected Overrides Sub me_saveDatas()

    End Sub

    Protected Overrides Function me_header() As String
        Return "Title_Stat_Dispatching_Delay_Statistic"
    End Function

    Protected Overrides Function me_allowRate() As Boolean
        Return True
    End Function

End Class

''' <summary>
''' This is the detail side opened from CLTPref_dispatching_delay: isStat is False, local filtering
''' is on and the rate controls stay hidden.
''' </summary>
Public Class CLTPref_dispatching_delay_perCustomer
    Inherits CLTPrefGrid

    Public Overrides Function isStat() As Boolean
        Return False
    End Function

    Public Overrides Function allowLocalFilter() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property IDSpread() As Integer
        Get
            Return 2123
        End Get
    End Property

    Public Overrides Sub initIHM()
        m_frm.chk_vendor.Enabled = False
        m_frm.lb_vendor.Enabled = False
        ' rb_notJustified is enabled explicitly here, unlike the other initIHM overrides in this
        ' file.
        m_frm.rb_notJustified.Enabled = True
        m_frm.pb_detail.Visible = True

        addContextMenu(Nothing)
    End Sub


    Protected Overrides Sub me_initFromStat()
        Dim dsStat As dts_stat_dispatching_delay_perCustomer.TBL_STAT_DISPATCHING_DELAY_PER_CUSTOMERRow

        ' This needs the source grid bound through a BindingSource with a current row from
        ' dts_stat_dispatching_delay_perCustomer, the dataset that the statistic view loads;
        ' otherwise the casts or the Row access throw.
        dsStat = CType(CType(CType(m_frmStat.grid.DataSource, System.Windows.Forms.BindingSource).Current, System.Data.DataRowView).Row, dts_stat_dispatching_delay_perCustomer.TBL_STAT_DISPATCHING_DELAY_PER_CUSTOMERRow)

        m_frm.chk_customer.Checked = True
        m_frm.chk_customer.Enabled = True
        ' IDCustomer is what me_loadDatas sends, and tbt_customer is filled through initIdTiers
        ' with the same id.
        m_frm.IDCustomer = dsStat.idclient
        m_frm.tbt_customer.initIdTiers(dsStat.idclient)
    End Sub

    Protected Overrides Sub me_loadDatas()
        ' When me_initFromStat has run, IDCustomer holds the id from the selected statistic row;
        ' the site again falls back to 0 through CInt when none is selected.
        Dim bs As CDatasetBinarySerializer = rs_Requisition.getStat_dispatching_delay(m_frm.dtp_debut.Value,
                                                                                        m_frm.dtp_fin.Value,
                                                                                        CInt(m_frm.cbx_site.SelectedValue),
                                                                                        m_frm.IDCustomer,
                                                                                        m_frm.IDOrigin,
                                                                                        m_frm.IDCriticite)
        Dim ds As New dts_stat_dispatching_delay

        bs.ReadDataIntoDataSet(ds)

        m_gb.setDataSource(ds)
    End Sub

    ''' <summary>
    ''' This is empty, so a Yes answer to the close prompt saves nothing.
    ''' </summary>
    Protected Overrides Sub me_saveDatas()

    End Sub

    Protected Overrides Function me_header() As String
        Return "Title_Stat_Dispatching_Delay_Detail"
    End Function

    Protected Overrides Function me_allowRate() As Boolean
        Return False
    End Function


End Class
