' A dialog where each checkbox unlocks its matching reminder input (recall date, AWB, send date,
' comment, physical receipt date). The enabled states are recomputed from all checkboxes together
' on load and on every toggle. OK closes the dialog with an OK result so the caller can read the
' inputs.
Imports SPM.Module1

Public Class FRM_REMINDER_MODIFY


    Private Sub FRM_REMINDER_MODIFY_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Runs before any toggle so the inputs start out matching the checkboxes' designer states.
        updategrayedfield()
        DTP_RECALL_DATE.CustomFormat = DateCell.UserDefinedFormat
        DTP_SEND_DATE.CustomFormat = DateCell.UserDefinedFormat
        dtp_physically.CustomFormat = DateCell.UserDefinedFormat


    End Sub

    ''' <summary>
    ''' One handler serves all six checkboxes, so any toggle re-syncs every input.
    ''' </summary>
    Private Sub CHB_MODIFIY_RECALL_DATE_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHB_MODIFIY_AWB.CheckedChanged, CHB_MODIFIY_COMMENT.CheckedChanged, CHB_MODIFIY_RECALL_DATE.CheckedChanged, CHB_MODIFIY_SENT_DATE.CheckedChanged, CHB_PARTIALLY_RECEIVED.CheckedChanged, CHB_PHISICALLY_RECEIVED.CheckedChanged
        updategrayedfield()

    End Sub

    Private Sub updategrayedfield()
        DTP_RECALL_DATE.Enabled = CHB_MODIFIY_RECALL_DATE.Checked
        TBX_AWB.Enabled = CHB_MODIFIY_AWB.Checked
        DTP_SEND_DATE.Enabled = CHB_MODIFIY_SENT_DATE.Checked
        TBX_COMMENT.Enabled = CHB_MODIFIY_COMMENT.Checked
        dtp_physically.Enabled = CHB_PHISICALLY_RECEIVED.Checked
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        ' On a modally shown form, setting DialogResult closes it and returns OK to the caller.
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
