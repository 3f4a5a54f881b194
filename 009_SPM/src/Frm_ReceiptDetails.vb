''' <summary>
''' Asks for the customs import document of receipts and its date.
''' </summary>
Public Class Frm_ReceiptDetails
    Inherits System.Windows.Forms.Form

    Private LBL_DOC As New Label
    Private TBX_DOC As New TextBox
    Private LBL_DATE As New Label
    Private DTP_DATE As New DateTimePicker
    Private BTN_OK As New Button
    Private BTN_CANCEL As New Button

    Public Sub New()
        MyBase.New()
        Me.Text = ressource.GetString("Title_ReceiptsList")
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(360, 110)
        LBL_DOC.Text = "Import document"
        LBL_DOC.SetBounds(12, 15, 110, 20)
        TBX_DOC.SetBounds(126, 12, 222, 20)
        LBL_DATE.Text = "Date"
        LBL_DATE.SetBounds(12, 43, 110, 20)
        DTP_DATE.Format = DateTimePickerFormat.Custom
        ' The picker shows and edits its date in DateCell.UserDefinedFormat instead of the
        ' system's short date format.
        DTP_DATE.CustomFormat = DateCell.UserDefinedFormat
        DTP_DATE.SetBounds(126, 40, 120, 20)
        BTN_OK.Text = "OK"
        BTN_OK.DialogResult = DialogResult.OK
        BTN_OK.SetBounds(192, 76, 75, 25)
        BTN_CANCEL.Text = "Cancel"
        BTN_CANCEL.DialogResult = DialogResult.Cancel
        BTN_CANCEL.SetBounds(273, 76, 75, 25)
        Me.Controls.AddRange(New Control() {LBL_DOC, TBX_DOC, LBL_DATE, DTP_DATE, BTN_OK, BTN_CANCEL})
        ' Enter and Escape press OK and Cancel, whose DialogResult closes the dialog; the caller
        ' reads the two properties once ShowDialog returns OK.
        Me.AcceptButton = BTN_OK
        Me.CancelButton = BTN_CANCEL
    End Sub

    Public ReadOnly Property GetImportDoc() As String
        Get
            ' Trimmed, so a box holding only spaces gives an empty string; nothing here requires a
            ' document to be typed.
            Return TBX_DOC.Text.Trim
        End Get
    End Property

    Public ReadOnly Property GetDateDocDouane() As Date
        Get
            ' .Date drops the time of day the picker's Value can carry, so 14:32 on a day becomes
            ' midnight of that day.
            Return DTP_DATE.Value.Date
        End Get
    End Property

End Class
