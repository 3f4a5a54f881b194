' Lets the user run exchange-rate imports on demand and set up the automatic update, with every
' read and write going through rs_ExchangeRateAutoUpdate. Three buttons start an immediate import
' in one of three modes through the shared update routine; only the 90-day and full imports ask
' for confirmation first. On load the form reads back the stored last-update date, the on/off
' flag, the mode and the time. ButtonOK writes the settings back and closes with OK.
Imports SPM_Core

Public Class FRM_ExchangeRateImport
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        update(TalvoVia.eRecuperationMode.ModeEcartBAFEuro)
    End Sub

    ''' <summary>
    ''' Passes True along with the chosen mode. A second import requested while one is still running
    ''' is refused, and the user gets an informational message instead.
    ''' </summary>
    Private Sub update(ByVal mode As TalvoVia.eRecuperationMode)

        DebutAttente()
        If (rs_ExchangeRateAutoUpdate.update(mode, True) = TalvoVia.eRecuperationStatus.AlreadyRunning) Then
            FinAttente(False)
            MessageBox.Show(GetLocalStr("ECB_AlreadyUpdating"), "ECB", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If
        FinAttente(False)
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub ButtonRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRefresh.Click
        UpdateLastUpdateDate()
    End Sub

    Private Sub UpdateLastUpdateDate()
        tbx_LastUpdateDate.Text = rs_ExchangeRateAutoUpdate.GetLastUpdate().ToString(DateCell.UserDefinedFormat)
    End Sub

    Private Sub FRM_ExchangeRateImport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        UpdateLastUpdateDate()
        Me.CheckBoxUpdateOnOff.Checked = rs_ExchangeRateAutoUpdate.IsAutoUpdate()
        UpdateOnOff()

        Select Case rs_ExchangeRateAutoUpdate.getModeUpdate()
            Case TalvoVia.eRecuperationMode.ModeEcartBAFEuro
                Me.RadioButtonImport1day.Checked = True
            Case TalvoVia.eRecuperationMode.Mode90jEuro
                Me.RadioButtonImport90days.Checked = True
            ' A stored ModeAllEuro matches this empty case, so no radio button is selected by the
            ' code and they keep their designer state.
            Case TalvoVia.eRecuperationMode.ModeAllEuro
            Case TalvoVia.eRecuperationMode.ModeWeek
                Me.rb_week.Checked = True
        End Select
        ' When no time is stored, the picker falls back to midnight of today's date.
        If rs_ExchangeRateAutoUpdate.getUpdateTime() = Nothing Then
            Me.dttime.Value = Now.Date
        Else
            Me.dttime.Value = rs_ExchangeRateAutoUpdate.getUpdateTime()
        End If

    End Sub

    Private Sub UpdateOnOff()
        Me.RadioButtonImport1day.Enabled = Me.CheckBoxUpdateOnOff.Checked
        Me.RadioButtonImport90days.Enabled = Me.CheckBoxUpdateOnOff.Checked
        rb_week.Enabled = Me.CheckBoxUpdateOnOff.Checked
        dttime.Enabled = Me.CheckBoxUpdateOnOff.Checked
        ' This check runs after the checkbox-driven assignments, so in mono-poste mode Button1,
        ' the time picker and the 1-day option stay disabled even when auto update is on.
        If (m_ModeMonoPoste = True) Then
            Me.Button1.Enabled = False
            dttime.Enabled = False
            RadioButtonImport1day.Enabled = False
        End If

    End Sub

    Private Sub CheckBoxUpdateOnOff_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxUpdateOnOff.CheckedChanged
        UpdateOnOff()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If (MessageBox.Show(GetLocalStr("ECB_Import90"), "SPM", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes) Then
            update(TalvoVia.eRecuperationMode.Mode90jEuro)
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If (MessageBox.Show(GetLocalStr("ECB_ImportAll"), "SPM", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes) Then
            update(TalvoVia.eRecuperationMode.ModeAllEuro)
        End If
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        DebutAttente()
        rs_ExchangeRateAutoUpdate.SetAutoUpdate(Me.CheckBoxUpdateOnOff.Checked)
        If (Me.CheckBoxUpdateOnOff.Checked) Then
            ' If no radio button is checked, none of the branches below runs and UpdateMode keeps
            ' the enum's default value.
            Dim UpdateMode As TalvoVia.eRecuperationMode
            If (Me.RadioButtonImport1day.Checked = True) Then
                UpdateMode = TalvoVia.eRecuperationMode.ModeEcartBAFEuro
            End If
            If (Me.RadioButtonImport90days.Checked = True) Then
                UpdateMode = TalvoVia.eRecuperationMode.Mode90jEuro
            End If
            If (Me.rb_week.Checked = True) Then
                UpdateMode = TalvoVia.eRecuperationMode.ModeWeek
            End If
            rs_ExchangeRateAutoUpdate.SetModeUpdate(UpdateMode)
        End If

        ' The time is saved even when auto update is switched off.
        rs_ExchangeRateAutoUpdate.setUpdateTime(Me.dttime.Value)

        FinAttente(False)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    Private Sub ButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDelete.Click
        ' The text box is refreshed right after the reset so it shows the new stored value.
        rs_ExchangeRateAutoUpdate.ResetLastUpdateDate()
        UpdateLastUpdateDate()
    End Sub


End Class
