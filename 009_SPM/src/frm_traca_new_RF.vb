' Shows traceability for one document line in two grids, origin and usage, in one of two modes.
' The constructor stores the mode and line id and fills the header controls. Load then fetches the
' traceability result for that mode, chooses which quantity controls appear, and binds each grid.
' Double-clicks and context menu items send a grid's current row to open, which shows the linked
' document form inside the MDI parent.
Imports TalvoVia
Imports PeldeRex
Imports SPM_Core.Module1

Partial Public Class frm_traca_new_RF


    ''' <summary>
    ''' Picks the data source used in Load and the linked form opened by open. DN hides the stock
    ''' quantity controls, while RF fills them.
    ''' </summary>
    Enum typeTraceability
        DN
        RF
    End Enum
    ''' <summary>
    ''' Line id passed to every data-source call. It is set once, in the constructor.
    ''' </summary>
    Private m_idligne As Integer
    ''' <summary>
    ''' Set in Load. It supplies the grid layout ids and datasets, so m_gbOrigin and m_gbUsage exist
    ''' only after Load has run.
    ''' </summary>
    Private m_result As ITracaResult
    Private m_gbOrigin As CGridBinder
    Private m_gbUsage As CGridBinder
    Private m_selOrigin As CDatagridviewSelectionManager
    Private m_selUsage As CDatagridviewSelectionManager
    Private m_typeTraceability As typeTraceability
    ''' <summary>
    ''' Only copies values into controls; no data is fetched until Load. qte is shown with two
    ''' decimals, e.g. 12.5 gives "12.50", with culture-dependent separators.
    ''' </summary>
    Public Sub New(ByVal type As typeTraceability, ByVal idligne As Integer, ByVal pn As String, ByVal numdoc As String, _
                   ByVal dt As Date, ByVal qte As Decimal, ByVal uom As String, ByVal sn As String, ByVal bn As String)
     
        InitializeComponent()
        m_typeTraceability = type
        m_idligne = idligne
        tbx_numdoc.Text = pn
        dtp_date.Format = DateTimePickerFormat.Custom
        ' The date display follows the shared DateTimeCell.UserDefinedFormat.
        dtp_date.CustomFormat = DateTimeCell.UserDefinedFormat
        dtp_date.Value = dt
        tbx_qty.Text = qte.ToString("N2")
        lbl_UomBase1.Text = uom
        tbx_sn.Text = sn
        tbx_bn.Text = bn
        Me.Text = "Item's traceability : " & numdoc

    End Sub
    Private Sub frm_traca_new_RF_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DebutAttente()
        Try
        m_selOrigin = New CDatagridviewSelectionManager(Grid_Origine)
        m_selUsage = New CDatagridviewSelectionManager(grid_usage)

        ' RF also calls webReceipt.getTraceability for the booked, stock and available quantities
        ' and the base unit.
        Select Case m_typeTraceability
            Case typeTraceability.DN
                m_result = rs_Delivery.getTracabilityKit(m_idligne)
                lbl_qty.Text = "Delivered qty"
                tbx_BookQty.Visible = False
                tbx_DispoQty.Visible = False
                tbx_StockQty.Visible = False
                lbl_UomBase2.Visible = False
                lbl_UomBase3.Visible = False
                lbl_UomBase4.Visible = False
                lbl_stockqty.Visible = False
                lbl_bookedqty.Visible = False
                lbl_availableqty.Visible = False
            Case typeTraceability.RF
                lbl_qty.Text = "Received qty"
                m_result = rs_Receipt.getTracabilityKit(m_idligne)
                Dim res = webReceipt.getTraceability(m_idligne)
                tbx_BookQty.Text = res.BookedQty
                tbx_StockQty.Text = res.StockQty
                tbx_DispoQty.Text = res.DispoQty
                ' Overwrites the uom label set by the constructor.
                lbl_UomBase1.Text = res.BaseUom
                lbl_UomBase2.Text = res.BaseUom
                lbl_UomBase3.Text = res.BaseUom
                lbl_UomBase4.Text = res.BaseUom
            ' Reached only if a value outside the enum is cast in; the message shows its numeric
            ' value.
            Case Else
                Throw New Exception("type '" & m_typeTraceability & "' non géré.")
        End Select
        
        ' Both binders are always created, but a dataset is attached only when IsOrigin or IsUsage
        ' is True. A grid without data keeps its layout but has no rows.
        m_gbOrigin = New CGridBinderSPM(m_result.IDSpreadOrigine, Grid_Origine)
        If m_result.IsOrigin Then
            m_gbOrigin.setDataSource(m_result.DtsOrigin)
        End If
        m_gbUsage = New CGridBinderSPM(m_result.IDSpreadUsage, grid_usage)
        If m_result.IsUsage Then
            m_gbUsage.setDataSource(m_result.DtsUsage)
        End If

        Finally
        ' Runs even when a fetch throws, so FinAttente always follows the DebutAttente call made
        ' before the Try.
        FinAttente(False)
        End Try
    End Sub

    Private Sub ctx_origin_open_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_origin_open.Click
        ' Any exception, such as having no current row, is caught and dropped, so the click then
        ' does nothing.
        Try
            open(m_gbOrigin.Bind.Current)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ctx_usage_open_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_usage_open.Click
        Try
            open(m_gbUsage.Bind.Current)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Casts curr's Row to the origin row type of the current mode. DN reads IDRECE and opens
    ''' FRM_RECEIPT; RF reads IDEXP and opens FRM_DELIVERY. The form is shown only if its open
    ''' returns True.
    ''' </summary>
    Private Sub open(ByVal curr As Object)
        Dim id As Integer = 0

        DebutAttente()
        Try
           
            If m_typeTraceability = typeTraceability.DN Then
                id = CType(CType(curr, DataRowView).Row, DTS_TRACEABILITY_DN.TBL_VTRACEABILITY_DN_ORIGNRow).IDRECE
                Dim frm As New FRM_RECEIPT
                frm.IDReception = id
                frm.MdiParent = m_MDI
                If frm.open Then
                    frm.Show()
                End If
            ElseIf m_typeTraceability = typeTraceability.RF Then
                id = CType(CType(curr, DataRowView).Row, DTS_TRACEABILITY_RF.TBL_VTRACEABILITY_RF_ORIGINRow).IDEXP
                Dim frm As New FRM_DELIVERY
                frm.IDExpedition = id
                frm.MdiParent = m_MDI
                If frm.open Then
                    frm.Show()
                End If
            Else
                Throw New Exception("FRM_Traca_New_RF.open : type de traçabilité '" & m_typeTraceability & "' non géré.")
            End If
        Catch ex As Exception

        Finally
            FinAttente(False)
        End Try
    End Sub

    Private Sub Grid_Origine_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles Grid_Origine.CellMouseDoubleClick
        ' Passes Nothing for both arguments; the handler ignores them and uses the binder's
        ' current row.
        ctx_origin_open_Click(Nothing, Nothing)
    End Sub

    Private Sub grid_usage_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grid_usage.CellMouseDoubleClick
        ctx_usage_open_Click(Nothing, Nothing)
    End Sub
End Class
