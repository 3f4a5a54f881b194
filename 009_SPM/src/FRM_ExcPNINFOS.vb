' Lets the user pick either a stock row from a grid or a vendor from the tbt_Vendor picker, and
' returns the choice as Result with DialogResult OK. open stores the reference, outlet and line
' ids and enables or disables OK from the status. It requeries only when those ids changed, no
' data is bound yet, or forceReload was called, and then moves to the row whose "selection" column
' is True. setIDVendor must be called before the form loads, because only the Load handler reads
' the vendor id.
Imports TalvoVia
Imports SPM_Core

Public Class FRM_ExcPNINFOS
    ''' <summary>
    ''' These ids, together with m_idlgne, are the key of the last query; open compares against them
    ''' to decide whether to reload.
    ''' </summary>
    Private m_idref, m_idoutlet As Integer
    Private dts As DTS_EXC_PNINFOS_STOCK
    Private m_gb As PeldeRex.CGridBinder
    Private m_idlgne As Integer = 0
    ''' <summary>
    ''' Set by forceReload and cleared by loadData, so it causes exactly one reload on the next
    ''' open.
    ''' </summary>
    Private m_forceReload As Boolean = False

    ''' <summary>
    ''' Zero means no vendor is preselected when the form loads.
    ''' </summary>
    Public Sub setIDVendor(idvendor As Integer)
        m_idvendor = idvendor
    End Sub

    Private m_idvendor As Integer
#Region "Constructor"

    Public Sub New()
        InitializeComponent()
        m_gb = New CGridBinderSPM(CMNDEF.IDXMLLayout.grd_PNINFOSEXC_STOCK, grid)
    End Sub

#End Region

    Public Sub forceReload()
        m_forceReload = True
    End Sub

    Public Sub open(idRef As Integer, idOutlet As Integer, idStatut As Integer, Optional idlgne As Integer = 0)
        ' Compare before overwriting the stored ids, because a change of reference, outlet or line
        ' is what forces a fresh query.
        Dim refChanged As Boolean = m_idref <> idRef OrElse m_idoutlet <> idOutlet OrElse m_idlgne <> idlgne
        m_idref = idRef
        m_idoutlet = idOutlet
        m_idlgne = idlgne
        ' Statuses 113 to 129 and above 132 disable OK, while 130 to 132 and up to 112 enable
        ' it.
        btn_ok.Enabled = True
        If idStatut < 130 And idStatut > 112 Then
            btn_ok.Enabled = False
        End If
        If idStatut > Statut.EXC_Vendor.Validée Then
            btn_ok.Enabled = False
        End If
        ' When nothing changed, the existing dataset is kept and only the position below is reset.
        If refChanged OrElse m_gb.Bind.DataSource Is Nothing OrElse m_forceReload Then
            loadData()
        End If
        ' Any exception from the lookup is swallowed, leaving the current position as it was.
        Try
            m_gb.Bind.Position = m_gb.Bind.Find("selection", True)
        Catch ex As Exception
        End Try
    End Sub


    Private Sub loadData()
        DebutAttente()
        ' Each load builds a new dataset that replaces the old one rather than merging with it.
        Dim rs = rs_ExchangeClient.getPNINFOS(m_idoutlet, m_idref, m_idlgne)
        dts = New DTS_EXC_PNINFOS_STOCK
        rs.ReadDataIntoDataSet(dts)
        m_gb.setDataSource(dts)
        grid.DataSource = m_gb.Bind
        m_forceReload = False
        FinAttente(False)
    End Sub

    ''' <summary>
    ''' Returns Nothing when there is no current row or the cast fails, which makes btn_ok_Click
    ''' ignore the click.
    ''' </summary>
    Private ReadOnly Property Row As DTS_EXC_PNINFOS_STOCK.TBL_VEXC_PNINFOS_STOCKRow
        Get
            Try
                Return DirectCast(DirectCast(m_gb.Bind.Current, DataRowView).Row, DTS_EXC_PNINFOS_STOCK.TBL_VEXC_PNINFOS_STOCKRow)
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property

    Private m_result As CPNInfosExc_Result
    ''' <summary>
    ''' Stays Nothing until OK succeeds, so read it only after DialogResult is OK.
    ''' </summary>
    Public ReadOnly Property Result As CPNInfosExc_Result
        Get
            Return m_result
        End Get
    End Property

    ''' <summary>
    ''' Set by the picker callback; zero means no vendor has been chosen yet.
    ''' </summary>
    Private m_idTiers As Integer

    Private Sub btn_ok_Click(sender As System.Object, e As System.EventArgs) Handles btn_ok.Click


        ' The result type follows the selected tab; without a row or a vendor the click does
        ' nothing and the dialog stays open.
        If TabControl1.SelectedTab Is Tab_Stock Then
            If Row Is Nothing Then Exit Sub
            m_result = New CPNInfosExc_ResultStock(Row)
            Me.DialogResult = DialogResult.OK
        ElseIf TabControl1.SelectedTab Is Tab_Vendor Then
            If m_idTiers = 0 Then Exit Sub
            m_result = New CPNInfosExc_ResultVendor(m_idTiers, 11)
            Me.DialogResult = DialogResult.OK
        Else
            ' Any tab other than these two raises an exception.
            Throw New Exception
        End If

    End Sub


    Private Sub FRM_ExcPNINFOS_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ' Registers tiersChanged so the picker's choice reaches m_idTiers.
        tbt_Vendor.initControl(AddressOf tiersChanged, True, Nothing)
        If m_idvendor <> 0 Then
            tbt_Vendor.initIdTiers(m_idvendor)
        End If
    End Sub

    Private Sub tiersChanged(idTiers As Integer)
        m_idTiers = idTiers
    End Sub


    Private Sub grid_CellMouseDoubleClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grid.CellMouseDoubleClick
        ' Calls the OK handler directly, so a double-click confirms for whichever tab is selected.
        btn_ok_Click(Nothing, Nothing)
    End Sub
End Class
