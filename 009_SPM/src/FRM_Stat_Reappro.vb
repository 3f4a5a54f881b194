' Loads stock statistics for one store from webFreeRequest.getStat_Reappro into the typed dataset
' m_dts and shows them in the grid through m_gb. It also ranks the rows by a PRIORITY column built
' by CCalculSyntheseDim from four trackbar weights, and colours rows that carry errors in red. The
' customer, vendor and manufacturer ids are held in fields that the TBT controls update through
' callbacks, and they are read only when an extraction runs. Load must create m_gb before init
' runs, and m_chargement keeps computePriority from running until Load has finished.
Imports PeldeRex
Imports AMS_DBTools
Imports SPM.ModuleAPI
Imports SPMTools
Imports TalvoVia
Imports AMS_AlgoSyntheseDim
Imports WelreRex
Public Class FRM_Stat_Reappro

    Dim m_gb As CGridBinder
    Dim m_out As CComboOutletStoreManager
    Dim m_selmanager As CDatagridviewSelectionManager
    Dim m_dts As New DTS_Stat_Reappro
    ''' <summary>
    ''' Stays True until Load ends, so that trackbar ValueChanged events raised during setup skip
    ''' computePriority while the grid has no data source.
    ''' </summary>
    Dim m_chargement As Boolean = True

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_extract.Click
        DebutAttente()

        m_dts.TBL_STAT_REAPPRO.Rows.Clear()

        Dim dsb As CDatasetBinarySerializer

        ' Each optional filter (customer, vendor, manufacturer, family) is sent as 0 when its
        ' checkbox is unchecked.
        Dim idF As Integer
        If cbx_cust.Checked Then
            idF = m_idCust
        Else
            idF = 0
        End If

        Dim idV As Integer
        If cbx_vendor.Checked Then
            idV = m_idVendor
        Else
            idV = 0
        End If

        Dim idM As Integer
        If cbx_manuf.Checked Then
            idM = m_idManuf
        Else
            idM = 0
        End If

        Dim idFamille As Integer = 0
        If chk_famille.Checked Then
            idFamille = cbx_famille.SelectedValue
        End If
        ' The date is sent as text in MM-dd-yy form, for example 03-05-24, together with the ratio
        ' from getRatio.
        dsb = webFreeRequest.getStat_Reappro(dtp.Value.ToString("MM-dd-yy"), cbx_store.SelectedValue, getRatio, idF, idFamille, idV, RB_VendorInUse.Checked, idM)
        dsb.ReadDataIntoDataSet(m_dts)
        m_gb.setDataSource(m_dts)
        nbLine.Text = m_dts.TBL_STAT_REAPPRO.Rows.Count.ToString

        ' Priority is computed before the binding is sorted on it, and setErrors runs after the
        ' sort because it looks up rows by their position in the sorted binding.
        computePriority()
        m_gb.Bind.Sort = "PRIORITY asc"
        setErrors()
        FinAttente()
    End Sub

    ''' <summary>
    ''' Finds each row that has errors through its idref in the binding and paints the grid row at
    ''' that index red, which relies on binding order matching grid row order.
    ''' </summary>
    Private Sub setErrors()
        Dim idx As Integer
        Dim dr() = m_dts.TBL_STAT_REAPPRO.GetErrors()

        For Each r As DTS_Stat_Reappro.TBL_STAT_REAPPRORow In dr
            idx = m_gb.Bind.Find("idref", r.IDREF)
            grid.Rows(idx).DefaultCellStyle.ForeColor = Color.Red
        Next

    End Sub

    Private Sub computePriority()
        ' Skipped during Load, and also when the table is empty, since m_gb.Bind.Current would
        ' then have no row to read IDREF from.
        If m_chargement Then
            Exit Sub
        End If

        If m_dts.TBL_STAT_REAPPRO.Rows.Count = 0 Then
            Exit Sub
        End If
        Dim cs As New CCalculSyntheseDim
        cs.SetTable(m_dts.TBL_STAT_REAPPRO)
        ' The current row's IDREF is kept so that the position can be restored after the PRIORITY
        ' values change, which may reorder the sorted view.
        Dim idrefcurrent As Integer = CType(CType(m_gb.Bind.Current, DataRowView).Row, DTS_Stat_Reappro.TBL_STAT_REAPPRORow).IDREF
        With m_dts.TBL_STAT_REAPPRO
            ' Trackbar values are scaled by 1/10, so a trackbar at 7 gives a weight of 0.7.
            ' QTETOTALEDISPO is added without an Importance argument, so the default of
            ' CCalculSyntheseDim applies to it.
            Dim vNbCom = TB_NBCommandes.Value / 10
            cs.AddComputeColumn(.NBCOMMANDESColumn.ColumnName, vNbCom, Importance.PLUS_GRAND_EST_PLUS_IMPORTANT)
            Dim vSortie = TB_QtySortie.Value / 10
            cs.AddComputeColumn(.QTESORTIEColumn.ColumnName, vSortie, Importance.PLUS_GRAND_EST_PLUS_IMPORTANT)
            Dim vDispo = TB_QteTotaleDispo.Value / 10
            cs.AddComputeColumn(.QTETOTALEDISPOColumn.ColumnName, vDispo)
            Dim vLeadTime = TB_LastLeadTime.Value / 10
            cs.AddComputeColumn(.LASTLEADTIMEColumn.ColumnName, vLeadTime, Importance.PLUS_GRAND_EST_PLUS_IMPORTANT)

            cs.ComputeSyntheseInColumn(.PRIORITYColumn.ColumnName, ListOptionsCalcul.ALL_TO_01)
        End With
        m_gb.Bind.Position = m_gb.Bind.Find(m_dts.TBL_STAT_REAPPRO.IDREFColumn.ColumnName, idrefcurrent)

    End Sub

    Private Sub FRM_Stat_Reappro_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Saves the grid layout through m_gb when the form closes.
        m_gb.updateDescriptor()
    End Sub

    Private Sub FRM_Stat_Reappro_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        m_gb = New CGridBinderSPM(FormulaireDirectory.FRM_STATS_REAPPRO, grid)
        init()

        m_chargement = False
    End Sub

    ''' <summary>
    ''' Passed as a callback to the customer and manufacturer controls, while the vendor control
    ''' gets Nothing, so only the first two are tied to the selected outlet.
    ''' </summary>
    Public Function getIDSite() As Integer
        Return cbx_outlet.SelectedValue
    End Function

    Private Sub init()
        dtp.Value = Date.Now
        cbx.SelectedIndex = 0
        m_out = New CComboOutletStoreManager(cbx_outlet, cbx_store, False)
        m_selmanager = New CDatagridviewSelectionManager(grid)

        TBT_Customer.initControl(AddressOf customerChanged, False, AddressOf getIDSite)
        TBT_Vendor.initControl(AddressOf vendorChanged, False, Nothing)
        TBT_Manuf.initControl(AddressOf manufChanged, False, AddressOf getIDSite)

        cbx_famille.DisplayMember = "libelle"
        cbx_famille.ValueMember = "id"
        cbx_famille.DataSource = DonneesStandard.getListeCacheSimple(RSCache.TypeCacheSimple.Famille).Tables(0)

    End Sub

    Private m_idCust As Integer = 0
    Private m_idVendor As Integer = 0
    Private m_idManuf As Integer = 0
    Private err As New ErrorProvider
    Private Sub customerChanged(ByVal idtiers As Integer)
        m_idCust = idtiers
    End Sub
    Private Sub vendorChanged(ByVal idtiers As Integer)
        m_idVendor = idtiers

    End Sub
    Private Sub manufChanged(ByVal idtiers As Integer)
        m_idManuf = idtiers

    End Sub

    Private Function getRatio() As Double
        ' Example: with a date 60 days back, moy = 60/30 = 2, and a selected item of 6 gives a
        ' ratio of 3. With today's date or a future date, the day count is raised to 1, so moy =
        ' 1/30 and the ratio is the item times 30. The items in cbx must convert to Integer.
        Dim moy As Double = Math.Max(DateDiff(DateInterval.Day, dtp.Value, Date.Now), 1) / 30
        Return CInt(cbx.SelectedItem) / moy
    End Function

    Private Sub btn_excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_excel.Click
        CExcelWithSmartXLS.ExportGrid(grid, "Reappro")
    End Sub

    Private Sub ViewPNToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewPNToolStripMenuItem.Click
        Try
            DebutAttente()
            ' The current row's IDREF is used as the PN id. The form is shown only when open
            ' returns True, any exception is displayed as a message, and FinAttente runs in every
            ' case.
            Dim idPN As Integer = CType(CType(m_gb.Bind.Current, DataRowView).Row, DTS_Stat_Reappro.TBL_STAT_REAPPRORow).IDREF
            Dim frm As New FRM_PN
            frm.MdiParent = m_MDI
            frm.IDPN = idPN
            If frm.open Then
                frm.Show()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            FinAttente()
        End Try
    End Sub

    Private Sub grid_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grid.CellMouseDoubleClick
        ' A RowIndex of -1 means the header was clicked, so no row is opened.
        If e.RowIndex <> -1 Then
            ViewPNToolStripMenuItem_Click(Nothing, Nothing)
        End If

    End Sub

    Private Sub ctx_delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_delete.Click
        Try
            ' Calling AcceptChanges after Delete removes the row from the table, so the row count
            ' drops. Any exception, such as there being no current row, is ignored.
            CType(m_gb.Bind.Current, DataRowView).Row.Delete()
            m_dts.AcceptChanges()
            nbLine.Text = m_dts.TBL_STAT_REAPPRO.Rows.Count
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ctx_limits_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_limits.Click
        Dim row As DTS_Stat_Reappro.TBL_STAT_REAPPRORow
        Try
            ' With no current row the cast throws, and the method returns without opening the
            ' dialog.
            row = CType(m_gb.Bind.Current, DataRowView).Row
        Catch ex As Exception
            Exit Sub
        End Try
        Dim temp As New FRM_SetLimits.CSetLimits
        If Not row.IsIDREFNull Then
            temp.IdRef = row.IDREF
        End If
        If Not row.IsPNNull Then
            temp.PN = row.PN
        End If

        ' The store name and id come from the store combo as it stands now, not from the store
        ' used for the last extraction.
        temp.Depot = cbx_store.Text
        temp.IdDepot = cbx_store.SelectedValue

        Dim frm As New FRM_SetLimits
        frm.Data = temp
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Shared by all four trackbars, so moving any of them recomputes PRIORITY for every row.
    ''' </summary>
    Private Sub TB_NBCommandes_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TB_NBCommandes.ValueChanged, TB_QtySortie.ValueChanged, TB_QteTotaleDispo.ValueChanged, TB_LastLeadTime.ValueChanged
        computePriority()
    End Sub

    Private Sub btn_TBPanel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Options.Click
        PNL_TB.Visible = Not PNL_TB.Visible
    End Sub

    Private Sub grid_Sorted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grid.Sorted
        ' Sorting from a grid column changes which grid row sits at each index, so the red
        ' colouring is applied again.
        setErrors()
    End Sub

    Private Sub cbx_cust_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbx_cust.CheckedChanged
        TBT_Customer.Enabled = cbx_cust.Checked
    End Sub

    Private Sub chk_famille_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_famille.CheckedChanged
        cbx_famille.Enabled = chk_famille.Checked
    End Sub

    Private Sub cbx_vendor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbx_vendor.CheckedChanged
        TBT_Vendor.Enabled = cbx_vendor.Checked
    End Sub

    Private Sub cbx_manuf_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbx_manuf.CheckedChanged
        TBT_Manuf.Enabled = cbx_manuf.Checked
    End Sub
End Class
