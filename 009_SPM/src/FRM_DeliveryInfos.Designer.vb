<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_DeliveryInfos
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

    Friend WithEvents MenuExtender1 As VelveVik.MenuExtender
    Friend WithEvents CTXMNU_DELIVERY As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_ADD As System.Windows.Forms.MenuItem
    Friend WithEvents FPS_DELIVERY As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_DELIVERY_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents CTXMNU_VIEW As System.Windows.Forms.MenuItem
    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_DeliveryInfos))
        Me.FPS_DELIVERY = New FarPoint.Win.Spread.FpSpread
        Me.CTXMNU_DELIVERY = New System.Windows.Forms.ContextMenu
        Me.CTXMNU_VIEW = New System.Windows.Forms.MenuItem
        Me.CTXMNU_ADD = New System.Windows.Forms.MenuItem
        Me.FPS_DELIVERY_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.MenuExtender1 = New VelveVik.MenuExtender
        CType(Me.FPS_DELIVERY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_DELIVERY_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FPS_DELIVERY
        '
        Me.FPS_DELIVERY.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_DELIVERY.ContextMenu = Me.CTXMNU_DELIVERY
        resources.ApplyResources(Me.FPS_DELIVERY, "FPS_DELIVERY")
        Me.FPS_DELIVERY.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FPS_DELIVERY.Name = "FPS_DELIVERY"
        Me.FPS_DELIVERY.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_DELIVERY.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_DELIVERY_Sheet1})
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_DELIVERY.TextTipAppearance = TipAppearance1
        Me.FPS_DELIVERY.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'CTXMNU_DELIVERY
        '
        Me.CTXMNU_DELIVERY.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_VIEW, Me.CTXMNU_ADD})
        '
        'CTXMNU_VIEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_VIEW, True)
        resources.ApplyResources(Me.CTXMNU_VIEW, "CTXMNU_VIEW")
        Me.CTXMNU_VIEW.Index = 0
        Me.CTXMNU_VIEW.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_VIEW, Nothing)
        '
        'CTXMNU_ADD
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_ADD, True)
        resources.ApplyResources(Me.CTXMNU_ADD, "CTXMNU_ADD")
        Me.CTXMNU_ADD.Index = 1
        Me.CTXMNU_ADD.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_ADD, "Cart")
        '
        'FPS_DELIVERY_Sheet1
        '
        Me.FPS_DELIVERY_Sheet1.Reset()
        Me.FPS_DELIVERY_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_DELIVERY_Sheet1.SheetName = "Sheet1"
        Me.FPS_DELIVERY_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'MenuExtender1
        '
        Me.MenuExtender1.FocusColor2 = System.Drawing.Color.LightSteelBlue
        Me.MenuExtender1.FocusType = CType(1, VelveVik.MenuExtender.MenuDrawStyle)
        Me.MenuExtender1.MenuBarTextColor = System.Drawing.Color.Black
        Me.MenuExtender1.SideBarColor2 = System.Drawing.Color.Gainsboro
        '
        'FRM_DeliveryInfos
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.FPS_DELIVERY)
        Me.Name = "FRM_DeliveryInfos"
        CType(Me.FPS_DELIVERY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_DELIVERY_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
