''' <summary>
''' Abstract base for the views that frm_stat_LeadtimePerformance hosts. It holds the form being
''' driven and an optional second form whose filters and selection seed it. It fixes the order of
''' the shared steps, and subclasses supply the data work. setFrm must run before init, loadDatas or
''' onClose, because each of them reads m_frm. init copies filters from the source form and then
''' calls me_initFromStat and me_init; loadDatas runs me_loadDatas inside DebutAttente/FinAttente
''' and then filters, counts lines and, when me_allowRate is True, updates the rate.
''' </summary>
Public MustInherit Class CLTPref
    Protected m_frm As frm_stat_LeadtimePerformance
    Protected m_frmStat As frm_stat_LeadtimePerformance

    Public MustOverride Function getNBLines() As Integer
    Public MustOverride Function isModified() As Boolean
    Protected MustOverride Function me_allowRate() As Boolean

    Public MustOverride Sub exportExcel()
    Public MustOverride Sub applyLocalFilter()
    Protected MustOverride Sub updateRate()

    Protected MustOverride Function me_header() As String

    Public Sub setFrm(frm As frm_stat_LeadtimePerformance,
                      Optional frmStat As frm_stat_LeadtimePerformance = Nothing)
        ' frmStat may be Nothing, and init checks for that before it copies anything from it.
        m_frm = frm
        m_frmStat = frmStat
    End Sub

    Protected MustOverride Sub me_initFromStat()
    Public Sub loadDatas()

        DebutAttente()
        me_loadDatas()

        ' The local filter runs before updateNBLines, so the count reflects the filtered rows, and
        ' updateRate runs last on that same state.
        applyLocalFilter()
        m_frm.updateNBLines()
        If me_allowRate() Then
            updateRate()
        End If
        FinAttente(False)

    End Sub

    Public Sub saveDatas()
        DebutAttente()
        me_saveDatas()
        FinAttente(False)
    End Sub

    Public Sub onClose(e As FormClosingEventArgs)
        Dim rep As DialogResult

        DebutAttente()
        ' Descriptors are refreshed first so that isModified judges the latest edits.
        me_updateDescriptors()


        If isModified() = False Then
            FinAttente(False)
        Else
            ' FinAttente runs before MessageBox.Show, so the prompt never appears while the wait
            ' state is active.
            FinAttente(False)
            rep = MessageBox.Show(ressource.GetString("Question_SaveBeforeClosing"),
                                        m_frm.Text, MessageBoxButtons.YesNoCancel,
                                        MessageBoxIcon.Question,
                                        MessageBoxDefaultButton.Button1)
            If rep = Windows.Forms.DialogResult.Yes Then
                me_saveDatas()
                FinAttente(False)
            ElseIf rep = Windows.Forms.DialogResult.Cancel Then
                ' Cancel keeps the form open; No falls through to the last branch and lets the
                ' form close without saving.
                e.Cancel = True
                FinAttente(False)
            Else
                FinAttente(False)
            End If

        End If
    End Sub

    Public Sub init()
        If me_allowRate() Then
            m_frm.lbl_rate.Visible = True
            m_frm.tbx_rate.Visible = True
            m_frm.lbl_percent.Visible = True
            m_frm.cam.Visible = True
        End If

        If m_frmStat IsNot Nothing Then

            With m_frmStat


                m_frm.dtp_debut.Value = .dtp_debut.Value
                m_frm.dtp_fin.Value = .dtp_fin.Value
                m_frm.cbx_site.SelectedValue = .cbx_site.SelectedValue

                m_frm.chk_vendor.Enabled = .chk_vendor.Enabled
                ' A vendor id of zero or less leaves the vendor box untouched.
                If .IDVendor > 0 Then
                    m_frm.tbt_vendor.initIdTiers(.IDVendor)
                End If

                m_frm.rb_all.Checked = .rb_all.Checked
                m_frm.rb_delayed.Checked = .rb_delayed.Checked
                m_frm.rb_notJustified.Checked = .rb_notJustified.Checked

                m_frm.chk_origin.Checked = .chk_origin.Checked
                m_frm.chk_criticity.Checked = .chk_criticity.Checked
                m_frm.cbx_criticity.SelectedIndex = .cbx_criticity.SelectedIndex
                m_frm.cbx_origin.SelectedIndex = .cbx_origin.SelectedIndex
            End With

            me_initFromStat()
        End If

        m_frm.Text = GetLocalStr(me_header())

        me_init()


        ' This runs after me_init so that the labels follow whatever enabled state the subclass
        ' left on the check boxes.
        m_frm.lbl_origin.Enabled = m_frm.chk_origin.Enabled
        m_frm.lbl_criticity.Enabled = m_frm.chk_criticity.Enabled

    End Sub

    Protected MustOverride Sub me_updateDescriptors()
    Protected MustOverride Sub me_loadDatas()
    Protected MustOverride Sub me_saveDatas()

    Public MustOverride Sub me_init()

End Class
