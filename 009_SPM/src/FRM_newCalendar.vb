''' <summary>
''' Shows a modal date picker. setDate displays a date and blocks any earlier one, getDate returns
''' the start of the selection, and the OK and Cancel buttons set the dialog result.
''' </summary>
Public Class frm_newCalendar

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
    Public Sub setDate(ByVal dt As Date)
        MC.SetDate(dt)
        MC.MinDate = dt
    End Sub
    Public Function getDate() As Date
        Return MC.SelectionStart()
    End Function
End Class
