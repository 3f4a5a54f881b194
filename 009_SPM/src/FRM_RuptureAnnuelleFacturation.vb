' Lets the user pick a date range and an outlet, then choose one of two reports (received but not
' invoiced, or invoiced but not received) and show it in a grid that can be exported to Excel. The
' radio button captions are templates whose date placeholders are refilled whenever either date
' changes. Each run replaces the grid binder, so the previous binder's updateDescriptor is called
' first, and again when the form closes.
Imports TalvoVia
Imports PeldeRex
Imports WelreRex

Public Class FRM_RuptureAnnuelleFacturation
    ''' <summary>
    ''' Nothing until the first request runs; both callers check for that.
    ''' </summary>
    Dim m_gb As CGridBinder
    ''' <summary>
    ''' Original caption templates of the two radio buttons, kept because the placeholders are gone
    ''' from the captions after the first substitution.
    ''' </summary>
    Private m_Backuptxt1 As String
    Private m_Backuptxt2 As String

    Private Sub FRM_RuptureAnnuelleFacturation_FormClosing(ByVal sender As Object, _
                                                           ByVal e As System.Windows.Forms.FormClosingEventArgs) _
                                                           Handles Me.FormClosing
        If Not m_gb Is Nothing Then
            m_gb.updateDescriptor()
        End If

    End Sub

    Private Sub FRM_RuptureAnnuelleFacturation_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        cbx_outlet.DisplayMember = "SITE"
        cbx_outlet.ValueMember = "IDSITE"
        cbx_outlet.DataSource = webSite.getListeCombo(True).Tables(0)
        updateTextRadio()
    End Sub

    Private Sub BTN_EXPORTEXCEL_Click(sender As System.Object, e As System.EventArgs) Handles BTN_EXPORTEXCEL.Click
        CExcelWithSmartXLS.ExportGrid(grid, "")
    End Sub

    Private Sub BTN_EXECUTEREQUEST_Click(sender As System.Object, e As System.EventArgs) Handles BTN_EXECUTEREQUEST.Click
        ' The Finally block ends the wait state even if the web call or binding throws.
        DebutAttente()
        Try
        If Not m_gb Is Nothing Then
            m_gb.updateDescriptor()
        End If
        ' Cleared so the new binder starts from no columns, since the two reports use different
        ' datasets.
        grid.Columns.Clear()

        Dim startdt = DTP_STARTDATE.Value
        Dim enddt = DTP_ENDDATE.Value
        ' The query gets the day after the picked end date, so an end date of 31/12 is sent as
        ' 01/01 of the next year.
        Dim enddt_modified = enddt.AddDays(1)
        If RB_recuesPasFacturees.Checked Then
            Dim ds As New DTS_ACC_AnnualBreak_RecuesPasFacturees
            webVendorInvoice.getAnnualBreak_RecuesPasFacturees(startdt,
                                                               enddt_modified,
                                                               CInt(cbx_outlet.SelectedValue)).ReadDataIntoDataSet(ds)
            m_gb = New CGridBinderSPM(ID_GridCtrl.ACC_AnnualBreak_RecuesPasFacturees, grid)
            m_gb.setDataSource(ds)
        Else
            Dim ds As New DTS_ACC_AnnualBreak_FactureesPasRecues
            webVendorInvoice.getAnnualBreak_FactureesPasRecues(startdt,
                                                               enddt_modified,
                                                               CInt(cbx_outlet.SelectedValue)).ReadDataIntoDataSet(ds)
            m_gb = New CGridBinderSPM(ID_GridCtrl.ACC_AnnualBreak_FactureesPasRecues, grid)
            m_gb.setDataSource(ds)

        End If
        nbline.Text = grid.RowCount
        Finally
            FinAttente(False)
        End Try


    End Sub

    Public Sub updateTextRadio()
        Dim startdt = DTP_STARTDATE.Value
        Dim enddt = DTP_ENDDATE.Value
        Dim enddt_modified = enddt.AddDays(1)
        ' An unset String field equals "" in Visual Basic, so the designer text is captured only
        ' on the first call.
        If m_Backuptxt1 = "" Then
            m_Backuptxt1 = RB_recuesPasFacturees.Text
        End If
        If m_Backuptxt2 = "" Then
            m_Backuptxt2 = RB_FacturePasRecu.Text
        End If
        With RB_recuesPasFacturees
            .Text = m_Backuptxt1.Replace("DATE1", startdt.ToString(DateCell.UserDefinedFormat))
            ' DATE2b must be replaced before DATE2, its prefix; otherwise "DATE2b" would become
            ' the end date followed by a stray "b".
            .Text = .Text.Replace("DATE2b", enddt_modified.ToString(DateCell.UserDefinedFormat))
            .Text = .Text.Replace("DATE2", enddt.ToString(DateCell.UserDefinedFormat))
        End With

        With RB_FacturePasRecu
            .Text = m_Backuptxt2.Replace("DATE1", startdt.ToString(DateCell.UserDefinedFormat))
            .Text = .Text.Replace("DATE2b", enddt_modified.ToString(DateCell.UserDefinedFormat))
            .Text = .Text.Replace("DATE2", enddt.ToString(DateCell.UserDefinedFormat))
        End With

    End Sub

    ''' <summary>
    ''' Both pickers refresh the captions so they show the range the next request will use.
    ''' </summary>
    Private Sub DTP_STARTDATE_ValueChanged(sender As System.Object, e As System.EventArgs) Handles DTP_STARTDATE.ValueChanged
        updateTextRadio()
    End Sub

    Private Sub DTP_ENDDATE_ValueChanged(sender As System.Object, e As System.EventArgs) Handles DTP_ENDDATE.ValueChanged
        updateTextRadio()
    End Sub
End Class
