' Binds a dataset to a grid binder, a text box and an error provider. On click, it commits pending
' edits, runs table validation and refreshes the error provider so row errors appear.
Imports TalvoVia
Imports PeldeRex
Imports SPM_Core

Public Class frm_testErrorProvider01
    Dim m_dts As DTS_TestErrorProvider01
    Dim m_gb As CGridBinder

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Pushes pending control edits into the rows so DoValidation sees current values.
        Me.Validate()
        m_gb.Bind.EndEdit()
        m_dts.TBL_REP_CMDCLIENT.DoValidation()
        DirectCast(m_gb.Bind.DataSource, DTS_TestErrorProvider01).TBL_REP_CMDCLIENT.DoValidation()
        ' Re-reads the row errors set by DoValidation so they are shown.
        err.UpdateBinding()
    End Sub

    Private Sub frm_testErrorProvider01_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        m_dts = rs_WorkOrder.getTestErrorProvider01()
        initGB()

    End Sub
    Private Sub initGB()
        m_gb = New CGridBinderSPM(2078, Me.grid_gb)
        m_gb.setDataSource(m_dts)
        TextBox1.DataBindings.Add("Text", m_gb.Bind, "REFCLIENT")
        err.BindToDataAndErrors(m_gb.Bind, "")
        err.UpdateBinding()
    End Sub
    Private Sub initNormal()

    End Sub
End Class
