' Pairs a requisition-evaluation detail view with its statistic view. CLTPref_req_evaluation_stat
' loads dts_stat_req_evaluation_perCustomer rows for dates, site, origin and criticity, and shows
' the rate. It opens CLTPref_req_evaluation_detail in one of two ways: from the detail button,
' with the filters copied and no source form, or from ctx, with m_frm passed as the source form.
' The detail view takes the customer from the source form's current row and loads
' dts_stat_req_evaluation data for that customer, origin and criticity, with local filtering on.
' Neither saves anything.
Imports DRADEREX_DBTools
Imports TalvoVia
Imports SPM_Core

''' <summary>
''' This is the detail side: isStat is False, local filtering is on and the rate controls stay
''' hidden.
''' </summary>
Public Class CLTPref_req_evaluation_detail
    Inherits CLTPrefGrid

    Public Overrides Function isStat() As Boolean
        Return False
    End Function

    Public Overrides Function allowLocalFilter() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property IDSpread() As Integer
        Get
            Return 2130
        End Get
    End Property

    Public Overrides Sub initIHM()
        m_frm.chk_vendor.Enabled = False
        m_frm.lb_vendor.Enabled = False
        m_frm.pb_detail.Visible = True

        addContextMenu(Nothing)
    End Sub

    Protected Overrides Function me_allowRate() As Boolean
        Return False
    End Function

    Protected Overrides Function me_header() As String
        Return "Title_Stat_Req_Evaluation_Detail"
    End Function

    Protected Overrides Sub me_initFromStat()
        Dim dsStat As dts_stat_req_evaluation_perCustomer.TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERRow

        ' The source grid's BindingSource must have a current
        ' TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMER row, the type the statistic view binds;
        ' otherwise the casts or the Row access throw.
        dsStat = CType(CType(CType(m_frmStat.grid.DataSource, System.Windows.Forms.BindingSource).Current, System.Data.DataRowView).Row, dts_stat_req_evaluation_perCustomer.TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERRow)

        m_frm.chk_customer.Checked = True
        m_frm.chk_customer.Enabled = True
        ' IDCustomer feeds me_loadDatas, and tbt_customer receives the same id through
        ' initIdTiers.
        m_frm.IDCustomer = dsStat.idclient
        m_frm.tbt_customer.initIdTiers(dsStat.idclient)
    End Sub

    Protected Overrides Sub me_loadDatas()
        ' A missing site selection becomes 0 through CInt; customer, origin and criticity are read
        ' from the form at call time.
        Dim bs As CDatasetBinarySerializer = rs_Requisition.getStat_req_evaluation(m_frm.dtp_debut.Value,
                                                                                     m_frm.dtp_fin.Value,
                                                                                     CInt(m_frm.cbx_site.SelectedValue),
                                                                                     m_frm.IDCustomer,
                                                                                     m_frm.IDOrigin,
                                                                                     m_frm.IDCriticite)
        Dim ds As New dts_stat_req_evaluation
        bs.ReadDataIntoDataSet(ds)

        m_gb.setDataSource(ds)
    End Sub

    ''' <summary>
    ''' This is empty, so a Yes answer to the close prompt saves nothing.
    ''' </summary>
    Protected Overrides Sub me_saveDatas()

    End Sub


End Class

''' <summary>
''' This is the statistic side: isStat and me_allowRate return True and local filtering is off.
''' </summary>
Public Class CLTPref_req_evaluation_stat
    Inherits CLTPrefGrid

    Public Overrides Function isStat() As Boolean
        Return True
    End Function

    Public Overrides Function allowLocalFilter() As Boolean
        Return False
    End Function

    Public Overrides ReadOnly Property IDSpread() As Integer
        Get
            Return 2129
        End Get
    End Property

    Public Overrides Sub initIHM()
        ' The customer and vendor filters are disabled because me_loadDatas sends no customer or
        ' vendor id; origin and criticity stay available because both are sent.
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
        ' The second argument is Nothing, so the detail form receives the filters only through the
        ' copies below, and RefreshDocument runs after all of them.
        Dim frmStat As New frm_stat_LeadtimePerformance(New CLTPref_req_evaluation_detail, Nothing)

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
            ' m_frm is passed as the source form so the detail view's me_initFromStat can read its
            ' current grid row; errors are shown in a message box.
            Dim frmStat As New frm_stat_LeadtimePerformance(New CLTPref_req_evaluation_detail, m_frm)

            frmStat.MdiParent = CType(m_MDI, Form)
            frmStat.Show()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Protected Overrides Function me_allowRate() As Boolean
        Return True
    End Function

    Protected Overrides Function me_header() As String
        Return "Title_Stat_Req_Evaluation_Statistic"
    End Function

    ''' <summary>
    ''' This is empty because this view takes nothing extra from a source form beyond the filters
    ''' that init copies.
    ''' </summary>
    Protected Overrides Sub me_initFromStat()

    End Sub

    Protected Overrides Sub me_loadDatas()
        ' CInt maps a missing site selection (Nothing) to 0.
        Dim bs As CDatasetBinarySerializer = rs_Requisition.getStat_req_evaluation_per_customer(m_frm.dtp_debut.Value,
                                                                                                  m_frm.dtp_fin.Value,
                                                                                                  CInt(m_frm.cbx_site.SelectedValue),
                                                                                                  m_frm.IDOrigin,
                                                                                                  m_frm.IDCriticite)
        ' This dataset type is the one the detail view's me_initFromStat casts the current row
        ' from.
        Dim ds As New dts_stat_req_evaluation_perCustomer
        bs.ReadDataIntoDataSet(ds)

        m_gb.setDataSource(ds)
    End Sub

    ''' <summary>
    ''' This is empty, so a Yes answer to the close prompt saves nothing.
    ''' </summary>
    Protected Overrides Sub me_saveDatas()

    End Sub


End Class
