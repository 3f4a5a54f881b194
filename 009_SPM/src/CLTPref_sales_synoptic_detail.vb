' Drives the sales synoptic detail view. It loads rows for a date range, site, customer, origin
' and criticity, with local filtering on and the rate controls hidden. When a source form is set,
' me_initFromStat takes the customer from that form's current grid row and forces the customer
' filter on.
Imports DRADEREX_DBTools
Imports TalvoVia
Imports SPM_Core

Public Class CLTPref_sales_synoptic_detail
    Inherits CLTPrefGrid

    Public Overrides Function isStat() As Boolean
        Return False
    End Function

    Public Overrides Function allowLocalFilter() As Boolean
        Return True
    End Function

    Public Overrides ReadOnly Property IDSpread() As Integer
        Get
            Return 2131
        End Get
    End Property

    Public Overrides Sub initIHM()
        m_frm.chk_vendor.Enabled = False
        m_frm.lb_vendor.Enabled = False
        m_frm.pb_detail.Visible = True

        ' Nothing is passed, so this view supplies no handler of its own.
        addContextMenu(Nothing)
    End Sub

    Protected Overrides Function me_allowRate() As Boolean
        Return False
    End Function

    Protected Overrides Function me_header() As String
        Return "Title_Stat_Sales_Synoptic_Detail"
    End Function

    Protected Overrides Sub me_initFromStat()
        Dim dsStat As dts_stat_sales_synoptic_stat.TBL_STAT_DELAY_SYNOPTIC_PER_CUSTOMERRow

        ' The source grid must be bound through a BindingSource whose current item is a
        ' TBL_STAT_DELAY_SYNOPTIC_PER_CUSTOMER row; with any other binding, or with no current
        ' item, this line throws.
        dsStat = CType(CType(CType(m_frmStat.grid.DataSource, System.Windows.Forms.BindingSource).Current, System.Data.DataRowView).Row, dts_stat_sales_synoptic_stat.TBL_STAT_DELAY_SYNOPTIC_PER_CUSTOMERRow)

        m_frm.chk_customer.Checked = True
        m_frm.chk_customer.Enabled = True
        ' The id goes into IDCustomer, which me_loadDatas sends, and also into tbt_customer
        ' through initIdTiers.
        m_frm.IDCustomer = dsStat.idclient
        m_frm.tbt_customer.initIdTiers(dsStat.idclient)
    End Sub

    Protected Overrides Sub me_loadDatas()
        ' CInt maps a missing site selection (Nothing) to 0.
        Dim bs As CDatasetBinarySerializer = rs_Requisition.getStat_sales_synoptic_detail(m_frm.dtp_debut.Value,
                                                                                   m_frm.dtp_fin.Value,
                                                                                   CInt(m_frm.cbx_site.SelectedValue),
                                                                                   m_frm.IDCustomer,
                                                                                   m_frm.IDOrigin,
                                                                                   m_frm.IDCriticite)
        Dim ds As New dts_stat_sales_synoptic_detail

        bs.ReadDataIntoDataSet(ds)

        m_gb.setDataSource(ds)
    End Sub

    ''' <summary>
    ''' This is empty, so a Yes answer to the close prompt saves nothing.
    ''' </summary>
    Protected Overrides Sub me_saveDatas()
    End Sub


End Class
