<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_Calendar
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents MC_CALENDAR As System.Windows.Forms.MonthCalendar

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FRM_Calendar))
        Me.MC_CALENDAR = New System.Windows.Forms.MonthCalendar()
        Me.SuspendLayout()
        '
        'MC_CALENDAR
        '
        Me.MC_CALENDAR.AccessibleDescription = resources.GetString("MC_CALENDAR.AccessibleDescription")
        Me.MC_CALENDAR.AccessibleName = resources.GetString("MC_CALENDAR.AccessibleName")
        Me.MC_CALENDAR.Anchor = CType(resources.GetObject("MC_CALENDAR.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.MC_CALENDAR.AnnuallyBoldedDates = CType(resources.GetObject("MC_CALENDAR.AnnuallyBoldedDates"), Date())
        Me.MC_CALENDAR.BackgroundImage = CType(resources.GetObject("MC_CALENDAR.BackgroundImage"), System.Drawing.Image)
        Me.MC_CALENDAR.BoldedDates = CType(resources.GetObject("MC_CALENDAR.BoldedDates"), Date())
        Me.MC_CALENDAR.CalendarDimensions = CType(resources.GetObject("MC_CALENDAR.CalendarDimensions"), System.Drawing.Size)
        Me.MC_CALENDAR.Dock = CType(resources.GetObject("MC_CALENDAR.Dock"), System.Windows.Forms.DockStyle)
        Me.MC_CALENDAR.Enabled = CType(resources.GetObject("MC_CALENDAR.Enabled"), Boolean)
        Me.MC_CALENDAR.FirstDayOfWeek = CType(resources.GetObject("MC_CALENDAR.FirstDayOfWeek"), System.Windows.Forms.Day)
        Me.MC_CALENDAR.Font = CType(resources.GetObject("MC_CALENDAR.Font"), System.Drawing.Font)
        Me.MC_CALENDAR.ImeMode = CType(resources.GetObject("MC_CALENDAR.ImeMode"), System.Windows.Forms.ImeMode)
        Me.MC_CALENDAR.Location = CType(resources.GetObject("MC_CALENDAR.Location"), System.Drawing.Point)
        Me.MC_CALENDAR.MaxSelectionCount = 1
        Me.MC_CALENDAR.MonthlyBoldedDates = CType(resources.GetObject("MC_CALENDAR.MonthlyBoldedDates"), Date())
        Me.MC_CALENDAR.Name = "MC_CALENDAR"
        Me.MC_CALENDAR.RightToLeft = CType(resources.GetObject("MC_CALENDAR.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.MC_CALENDAR.ShowToday = False
        Me.MC_CALENDAR.ShowTodayCircle = False
        Me.MC_CALENDAR.ShowWeekNumbers = CType(resources.GetObject("MC_CALENDAR.ShowWeekNumbers"), Boolean)
        Me.MC_CALENDAR.Size = CType(resources.GetObject("MC_CALENDAR.Size"), System.Drawing.Size)
        Me.MC_CALENDAR.TabIndex = CType(resources.GetObject("MC_CALENDAR.TabIndex"), Integer)
        Me.MC_CALENDAR.Visible = CType(resources.GetObject("MC_CALENDAR.Visible"), Boolean)
        '
        'FRM_Calendar
        '
        Me.AccessibleDescription = resources.GetString("$this.AccessibleDescription")
        Me.AccessibleName = resources.GetString("$this.AccessibleName")
        Me.AutoScaleBaseSize = CType(resources.GetObject("$this.AutoScaleBaseSize"), System.Drawing.Size)
        Me.AutoScroll = CType(resources.GetObject("$this.AutoScroll"), Boolean)
        Me.AutoScrollMargin = CType(resources.GetObject("$this.AutoScrollMargin"), System.Drawing.Size)
        Me.AutoScrollMinSize = CType(resources.GetObject("$this.AutoScrollMinSize"), System.Drawing.Size)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = CType(resources.GetObject("$this.ClientSize"), System.Drawing.Size)
        Me.Controls.Add(Me.MC_CALENDAR)
        Me.Enabled = CType(resources.GetObject("$this.Enabled"), Boolean)
        Me.Font = CType(resources.GetObject("$this.Font"), System.Drawing.Font)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.ImeMode = CType(resources.GetObject("$this.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Location = CType(resources.GetObject("$this.Location"), System.Drawing.Point)
        Me.MaximizeBox = False
        Me.MaximumSize = CType(resources.GetObject("$this.MaximumSize"), System.Drawing.Size)
        Me.MinimizeBox = False
        Me.MinimumSize = CType(resources.GetObject("$this.MinimumSize"), System.Drawing.Size)
        Me.Name = "FRM_Calendar"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
        Me.Text = resources.GetString("$this.Text")
        Me.ResumeLayout(False)

    End Sub

End Class
