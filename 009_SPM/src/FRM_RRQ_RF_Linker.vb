' Lists receipts that can be linked to a repair request and links the one chosen. Load creates the
' grid binder, reads rows for the request's site, line reference and condition into m_dts, and
' binds them. SelectedRow reads the binder's current row, and OK links that row's idrece to the
' request, asks the MDI to refresh the request and closes with OK.
Imports SPM_Core.Module1

Public Class FRM_RRQ_RF_Linker

    Private m_gb As PeldeRex.CGridBinder
    Private m_rrq As TalvoVia.CRepairReq
    Private m_dts As TalvoVia.DTS_Rep_RFLinker

    Public Sub New(ByVal rrq As TalvoVia.CRepairReq)
        InitializeComponent()

        Me.m_rrq = rrq

    End Sub


    Private Sub FRM_RRQ_RF_Linker_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' m_gb is only created in Load, so this handler relies on Load having run.
        m_gb.updateDescriptor()
    End Sub


    Private Sub FRM_RRQ_RF_Linker_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        m_gb = New CGridBinderSPM(CInt(SPM_FORM_ID.SPM_CRepairRequest), grid)


        'INIT DS
        Module1.DebutAttente()
        m_dts = New TalvoVia.DTS_Rep_RFLinker
        rs_RepairReq.getRFLinkerList(m_rrq.CMD.IDSITE, m_rrq.Line.IDREF, m_rrq.Line.IDCOND).ReadDataIntoDataSet(m_dts)
        Module1.FinAttente(False)

        'fill grid
        m_gb.setDataSource(m_dts)


    End Sub

    Public ReadOnly Property SelectedRow() As TalvoVia.DTS_Rep_RFLinker.TBL_VREP_RFLINKERRow
        Get
            Try

                ' Any failure here, such as having no current row, yields Nothing rather than an
                ' exception.
                Return CType(m_gb.Bind.Current, DataRowView).Row
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property

    Private Sub btn_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ok.Click

        ' Without a selection, OK does nothing and the dialog stays open.
        If SelectedRow Is Nothing Then
        Else
            Module1.DebutAttente()
            rs_RepairReq.linkRRQWithExistingRF(m_rrq.IDDocument, SelectedRow.idrece)
            m_MDI.ExectuteRequest(Me, New CRequestObject(m_rrq.IDDocument, _
                                                         TalvoVia.CDeleteDoc_Infos.eTypeDocument.RepairReq, _
                                                         eRequestType.refresh, _
                                                         TalvoVia.CDeleteDoc_Infos.eTypeDocument.ReceiptForm, _
                                                         m_rrq.CMD.NUMDOC))
            Module1.FinAttente(False)
            Me.DialogResult = DialogResult.OK
        End If
    End Sub

End Class
