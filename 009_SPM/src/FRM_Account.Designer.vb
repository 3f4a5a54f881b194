<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_Account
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents FPS_ACCOUNT As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_ACCOUNT_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents MenuExtender1 As VelveVik.MenuExtender
    Friend WithEvents CTXMNU_ACCOUNT As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_ACCOUNT_MODIFY As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_ACCOUNT_NEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_ACCOUNT_DELETE As System.Windows.Forms.MenuItem
    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FRM_Account))
        Me.FPS_ACCOUNT = New FarPoint.Win.Spread.FpSpread
        Me.CTXMNU_ACCOUNT = New System.Windows.Forms.ContextMenu
        Me.CTXMNU_ACCOUNT_NEW = New System.Windows.Forms.MenuItem
        Me.CTXMNU_ACCOUNT_MODIFY = New System.Windows.Forms.MenuItem
        Me.CTXMNU_ACCOUNT_DELETE = New System.Windows.Forms.MenuItem
        Me.FPS_ACCOUNT_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.MenuExtender1 = New VelveVik.MenuExtender
        CType(Me.FPS_ACCOUNT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_ACCOUNT_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FPS_ACCOUNT
        '
        Me.FPS_ACCOUNT.AccessibleDescription = resources.GetString("FPS_ACCOUNT.AccessibleDescription")
        Me.FPS_ACCOUNT.AccessibleName = resources.GetString("FPS_ACCOUNT.AccessibleName")
        Me.FPS_ACCOUNT.Anchor = CType(resources.GetObject("FPS_ACCOUNT.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.FPS_ACCOUNT.BackgroundImage = CType(resources.GetObject("FPS_ACCOUNT.BackgroundImage"), System.Drawing.Image)
        Me.FPS_ACCOUNT.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_ACCOUNT.ContextMenu = Me.CTXMNU_ACCOUNT
        Me.FPS_ACCOUNT.Dock = CType(resources.GetObject("FPS_ACCOUNT.Dock"), System.Windows.Forms.DockStyle)
        Me.FPS_ACCOUNT.Enabled = CType(resources.GetObject("FPS_ACCOUNT.Enabled"), Boolean)
        Me.FPS_ACCOUNT.Font = CType(resources.GetObject("FPS_ACCOUNT.Font"), System.Drawing.Font)
        Me.FPS_ACCOUNT.ImeMode = CType(resources.GetObject("FPS_ACCOUNT.ImeMode"), System.Windows.Forms.ImeMode)
        Me.FPS_ACCOUNT.Location = CType(resources.GetObject("FPS_ACCOUNT.Location"), System.Drawing.Point)
        Me.FPS_ACCOUNT.Name = "FPS_ACCOUNT"
        Me.FPS_ACCOUNT.RightToLeft = CType(resources.GetObject("FPS_ACCOUNT.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.FPS_ACCOUNT.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_ACCOUNT.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_ACCOUNT_Sheet1})
        Me.FPS_ACCOUNT.Size = CType(resources.GetObject("FPS_ACCOUNT.Size"), System.Drawing.Size)
        Me.FPS_ACCOUNT.TabIndex = CType(resources.GetObject("FPS_ACCOUNT.TabIndex"), Integer)
        Me.FPS_ACCOUNT.Visible = CType(resources.GetObject("FPS_ACCOUNT.Visible"), Boolean)
        '
        'CTXMNU_ACCOUNT
        '
        Me.CTXMNU_ACCOUNT.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_ACCOUNT_NEW, Me.CTXMNU_ACCOUNT_MODIFY, Me.CTXMNU_ACCOUNT_DELETE})
        Me.CTXMNU_ACCOUNT.RightToLeft = CType(resources.GetObject("CTXMNU_ACCOUNT.RightToLeft"), System.Windows.Forms.RightToLeft)
        '
        'CTXMNU_ACCOUNT_NEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_ACCOUNT_NEW, True)
        Me.CTXMNU_ACCOUNT_NEW.Enabled = CType(resources.GetObject("CTXMNU_ACCOUNT_NEW.Enabled"), Boolean)
        Me.CTXMNU_ACCOUNT_NEW.Index = 0
        Me.CTXMNU_ACCOUNT_NEW.OwnerDraw = True
        Me.CTXMNU_ACCOUNT_NEW.Shortcut = CType(resources.GetObject("CTXMNU_ACCOUNT_NEW.Shortcut"), System.Windows.Forms.Shortcut)
        Me.CTXMNU_ACCOUNT_NEW.ShowShortcut = CType(resources.GetObject("CTXMNU_ACCOUNT_NEW.ShowShortcut"), Boolean)
        Me.MenuExtender1.SetTag(Me.CTXMNU_ACCOUNT_NEW, "Add")
        Me.CTXMNU_ACCOUNT_NEW.Text = resources.GetString("CTXMNU_ACCOUNT_NEW.Text")
        Me.CTXMNU_ACCOUNT_NEW.Visible = CType(resources.GetObject("CTXMNU_ACCOUNT_NEW.Visible"), Boolean)
        '
        'CTXMNU_ACCOUNT_MODIFY
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_ACCOUNT_MODIFY, True)
        Me.CTXMNU_ACCOUNT_MODIFY.Enabled = CType(resources.GetObject("CTXMNU_ACCOUNT_MODIFY.Enabled"), Boolean)
        Me.CTXMNU_ACCOUNT_MODIFY.Index = 1
        Me.CTXMNU_ACCOUNT_MODIFY.OwnerDraw = True
        Me.CTXMNU_ACCOUNT_MODIFY.Shortcut = CType(resources.GetObject("CTXMNU_ACCOUNT_MODIFY.Shortcut"), System.Windows.Forms.Shortcut)
        Me.CTXMNU_ACCOUNT_MODIFY.ShowShortcut = CType(resources.GetObject("CTXMNU_ACCOUNT_MODIFY.ShowShortcut"), Boolean)
        Me.MenuExtender1.SetTag(Me.CTXMNU_ACCOUNT_MODIFY, "Modify")
        Me.CTXMNU_ACCOUNT_MODIFY.Text = resources.GetString("CTXMNU_ACCOUNT_MODIFY.Text")
        Me.CTXMNU_ACCOUNT_MODIFY.Visible = CType(resources.GetObject("CTXMNU_ACCOUNT_MODIFY.Visible"), Boolean)
        '
        'CTXMNU_ACCOUNT_DELETE
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_ACCOUNT_DELETE, True)
        Me.CTXMNU_ACCOUNT_DELETE.Enabled = CType(resources.GetObject("CTXMNU_ACCOUNT_DELETE.Enabled"), Boolean)
        Me.CTXMNU_ACCOUNT_DELETE.Index = 2
        Me.CTXMNU_ACCOUNT_DELETE.OwnerDraw = True
        Me.CTXMNU_ACCOUNT_DELETE.Shortcut = CType(resources.GetObject("CTXMNU_ACCOUNT_DELETE.Shortcut"), System.Windows.Forms.Shortcut)
        Me.CTXMNU_ACCOUNT_DELETE.ShowShortcut = CType(resources.GetObject("CTXMNU_ACCOUNT_DELETE.ShowShortcut"), Boolean)
        Me.MenuExtender1.SetTag(Me.CTXMNU_ACCOUNT_DELETE, "Delete")
        Me.CTXMNU_ACCOUNT_DELETE.Text = resources.GetString("CTXMNU_ACCOUNT_DELETE.Text")
        Me.CTXMNU_ACCOUNT_DELETE.Visible = CType(resources.GetObject("CTXMNU_ACCOUNT_DELETE.Visible"), Boolean)
        '
        'FPS_ACCOUNT_Sheet1
        '
        Me.FPS_ACCOUNT_Sheet1.Reset()
        Me.FPS_ACCOUNT_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_ACCOUNT_Sheet1.SheetName = "Sheet1"
        Me.FPS_ACCOUNT_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'MenuExtender1
        '
        Me.MenuExtender1.FocusColor2 = System.Drawing.Color.LightSteelBlue
        Me.MenuExtender1.FocusType = CType(1, VelveVik.MenuExtender.MenuDrawStyle)
        Me.MenuExtender1.MenuBarTextColor = System.Drawing.Color.Black
        Me.MenuExtender1.SideBarColor2 = System.Drawing.Color.Gainsboro
        '
        'FRM_Account
        '
        Me.AccessibleDescription = resources.GetString("$this.AccessibleDescription")
        Me.AccessibleName = resources.GetString("$this.AccessibleName")
        Me.AutoScaleBaseSize = CType(resources.GetObject("$this.AutoScaleBaseSize"), System.Drawing.Size)
        Me.AutoScroll = CType(resources.GetObject("$this.AutoScroll"), Boolean)
        Me.AutoScrollMargin = CType(resources.GetObject("$this.AutoScrollMargin"), System.Drawing.Size)
        Me.AutoScrollMinSize = CType(resources.GetObject("$this.AutoScrollMinSize"), System.Drawing.Size)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = CType(resources.GetObject("$this.ClientSize"), System.Drawing.Size)
        Me.Controls.Add(Me.FPS_ACCOUNT)
        Me.Enabled = CType(resources.GetObject("$this.Enabled"), Boolean)
        Me.Font = CType(resources.GetObject("$this.Font"), System.Drawing.Font)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.ImeMode = CType(resources.GetObject("$this.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Location = CType(resources.GetObject("$this.Location"), System.Drawing.Point)
        Me.MaximumSize = CType(resources.GetObject("$this.MaximumSize"), System.Drawing.Size)
        Me.MinimumSize = CType(resources.GetObject("$this.MinimumSize"), System.Drawing.Size)
        Me.Name = "FRM_Account"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
        Me.Text = resources.GetString("$this.Text")
        CType(Me.FPS_ACCOUNT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_ACCOUNT_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
