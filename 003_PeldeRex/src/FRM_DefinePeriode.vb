''' <summary>
''' Asks the start and end of the "Other..." date filter of a grid; a date left unticked leaves that
''' end of the period open. Result holds the period code of FilterDateFormater.
''' </summary>
Public Class FRM_DefinePeriode
    Inherits Form

    ''' <summary>
    ''' ShowCheckBox lets the user untick a date, which leaves that end of the period open.
    ''' </summary>
    Private dtp_debut As New DateTimePicker With {.ShowCheckBox = True, .Format = DateTimePickerFormat.Short, .Location = New Point(60, 12)}
    Private dtp_fin As New DateTimePicker With {.ShowCheckBox = True, .Format = DateTimePickerFormat.Short, .Location = New Point(60, 42)}
    Private m_result As Date

    ''' <summary>
    ''' per comes from FilterDateFormater.ExtraitPeriodeFromDateCode; an open end keeps the picker's
    ''' default date but unticked.
    ''' </summary>
    Public Sub New(ByVal per As FilterDateFormater.Periode)
        Text = "Period"
        FormBorderStyle = FormBorderStyle.FixedToolWindow
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(280, 110)
        dtp_debut.Checked = per.IsStartDate
        If per.IsStartDate Then dtp_debut.Value = per.datedebut
        dtp_fin.Checked = per.IsEndDate
        If per.IsEndDate Then dtp_fin.Value = per.datefin
        Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(110, 76)}
        Dim cancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Location = New Point(192, 76)}
        Controls.AddRange(New Control() {New Label With {.Text = "From", .Location = New Point(10, 15), .AutoSize = True}, dtp_debut, _
                                         New Label With {.Text = "To", .Location = New Point(10, 45), .AutoSize = True}, dtp_fin, ok, cancel})
        AcceptButton = ok
        CancelButton = cancel
    End Sub

    Public ReadOnly Property Result() As Date
        Get
            Return m_result
        End Get
    End Property

    Private Sub FRM_DefinePeriode_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close, Cancel included, so callers check DialogResult before reading
        ' Result. An unticked date passes Nothing, which numJour turns into 0. Example: start day
        ' number n and end day number m give n*4000000+m ticks after the period base.
        m_result = FilterDateFormater.ConvertitPeriode(If(dtp_debut.Checked, dtp_debut.Value, Nothing), If(dtp_fin.Checked, dtp_fin.Value, Nothing))
    End Sub
End Class
