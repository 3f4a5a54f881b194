' Drives the sales-delay statistic view. It loads per-customer rows for a date range, a site and a
' criticity, shows the rate controls, and offers two ways to open a
' CLTPref_stales_delay_perCustomer view. The detail button copies the current filters into a new
' form that has no source form and refreshes it. The ctx handler passes m_frm as the second
' constructor argument and copies nothing. Nothing is saved.
Imports DRADEREX_DBTools
Imports TalvoVia
Imports SPM_Core

Public Class CLTPref_sales_delay
    Inherits CLTPrefGrid

    Public Overrides Function isStat() As Boolean
        Return True
    End Function

    Public Overrides Function delayedLinesLabel() As String
        Return "NB_CMD_REQ_DELAYED"
    End Function

    Public Overrides Function linesLabel() As String
        Return "NB_CMD_REQ"
    End Function

    Public Overrides Function allowLocalFilter() As Boolean
        Return False
    End Function

    Public Overrides ReadOnly Property IDSpread() As Integer
        Get
            Return 2120
        End Get
    End Property

    ''' <summary>
    ''' The vendor, customer and origin filters are disabled, which matches me_loadDatas: it sends
    ''' only the dates, the site and IDCriticite.
    ''' </summary>
    Public Overrides Sub initIHM()
        m_frm.groupbox2.Enabled = False
        m_frm.chk_vendor.Enabled = False
        m_frm.chk_customer.Enabled = False
        m_frm.lb_vendor.Enabled = False
        m_frm.lb_customer.Enabled = False
        m_frm.chk_origin.Enabled = False
        m_frm.cbx_origin.Enabled = False
        m_frm.cbx_criticity.Enabled = False
        m_frm.btn_detail.Visible = True
        ' The handler is attached on each call, so initIHM is expected to run once per form.
        AddHandler m_frm.btn_detail.Click, AddressOf viewDetail
        addContextMenu(AddressOf ctx)
    End Sub

    Private Sub viewDetail(sender As Object, e As EventArgs)
        ' Nothing as the second argument gives no source form, so the filters are copied by hand
        ' below.
        Dim frmStat As New frm_stat_LeadtimePerformance(New CLTPref_stales_delay_perCustomer, Nothing)

        frmStat.MdiParent = CType(m_MDI, Form)
        frmStat.Show()

        frmStat.dtp_debut.Value = m_frm.dtp_debut.Value
        frmStat.dtp_fin.Value = m_frm.dtp_fin.Value
        frmStat.cbx_site.SelectedValue = m_frm.cbx_site.SelectedValue

        frmStat.chk_origin.Checked = m_frm.chk_origin.Checked
        frmStat.chk_criticity.Checked = m_frm.chk_criticity.Checked
        frmStat.cbx_origin.SelectedIndex = m_frm.cbx_origin.SelectedIndex
        frmStat.cbx_criticity.SelectedIndex = m_frm.cbx_criticity.SelectedIndex
        ' RefreshDocument is called only after every copied value is in place.
        frmStat.RefreshDocument()
    End Sub

    Private Sub ctx(sender As Object, e As EventArgs)
        Try
            ' Unlike viewDetail, m_frm goes in as the second argument and no filters are copied;
            ' any exception is reported in a message box instead of propagating.
            Dim frmStat As New frm_stat_LeadtimePerformance(New CLTPref_stales_delay_perCustomer, m_frm)

            frmStat.MdiParent = CType(m_MDI, Form)
            frmStat.Show()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Protected Overrides Sub me_initFromStat()
    End Sub

    Protected Overrides Sub me_loadDatas()

        ' If no site is selected, SelectedValue is Nothing and CInt turns it into 0, so the call
        ' still runs with site 0.
        Dim bs As CDatasetBinarySerializer = rs_Requisition.getStat_sales_delay_per_customer(m_frm.dtp_debut.Value,
                                                                                               m_frm.dtp_fin.Value,
                                                                                               CInt(m_frm.cbx_site.SelectedValue),
                                                                                               m_frm.IDCriticite)
        Dim ds As New dts_stat_sales_delay_per_customer()

        ' The serialized result is read into the typed per-customer dataset, which m_gb then
        ' receives.
        bs.ReadDataIntoDataSet(ds)

        m_gb.setDataSource(ds)
    End Sub

    ''' <summary>
    ''' This is empty, so answering Yes to the save prompt in CLTPref.onClose stores nothing for
    ''' this view.
    ''' </summary>
    Protected Overrides Sub me_saveDatas()

    End Sub

    Protected Overrides Function me_header() As String
        Return "Title_Stat_Sales_Delay_Statistic"
    End Function

    ''' <summary>
    ''' True makes init show the rate controls and makes loadDatas call updateRate.
    ''' </summary>
    Protected Overrides Function me_allowRate() As Boolean
        Return True
    End Function

End Class
