<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_Characteristic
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

    Friend WithEvents LBL_CHARACTERISTIC As System.Windows.Forms.Label
    Friend WithEvents TBX_CHARACTERISTIC As System.Windows.Forms.TextBox
    Friend WithEvents RDB_UNIQUEVALUE As System.Windows.Forms.RadioButton
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents RDB_VALUESLIST As System.Windows.Forms.RadioButton
    Friend WithEvents PNL_TYPE As System.Windows.Forms.Panel
    Friend WithEvents FPS_VALUES As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_VALUES_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents CTXMNU_VALUE_ADD As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_VALUE_DELETE As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_VALUES As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuExtender1 As VelveVik.MenuExtender
    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_Characteristic))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Me.LBL_CHARACTERISTIC = New System.Windows.Forms.Label
        Me.TBX_CHARACTERISTIC = New System.Windows.Forms.TextBox
        Me.PNL_TYPE = New System.Windows.Forms.Panel
        Me.RDB_VALUESLIST = New System.Windows.Forms.RadioButton
        Me.RDB_UNIQUEVALUE = New System.Windows.Forms.RadioButton
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.FPS_VALUES = New FarPoint.Win.Spread.FpSpread
        Me.CTXMNU_VALUES = New System.Windows.Forms.ContextMenu
        Me.CTXMNU_VALUE_ADD = New System.Windows.Forms.MenuItem
        Me.CTXMNU_VALUE_DELETE = New System.Windows.Forms.MenuItem
        Me.FPS_VALUES_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.MenuExtender1 = New VelveVik.MenuExtender
        Me.PNL_TYPE.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_VALUES, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_VALUES_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LBL_CHARACTERISTIC
        '
        resources.ApplyResources(Me.LBL_CHARACTERISTIC, "LBL_CHARACTERISTIC")
        Me.LBL_CHARACTERISTIC.Name = "LBL_CHARACTERISTIC"
        '
        'TBX_CHARACTERISTIC
        '
        resources.ApplyResources(Me.TBX_CHARACTERISTIC, "TBX_CHARACTERISTIC")
        Me.TBX_CHARACTERISTIC.Name = "TBX_CHARACTERISTIC"
        '
        'PNL_TYPE
        '
        Me.PNL_TYPE.Controls.Add(Me.RDB_VALUESLIST)
        Me.PNL_TYPE.Controls.Add(Me.RDB_UNIQUEVALUE)
        resources.ApplyResources(Me.PNL_TYPE, "PNL_TYPE")
        Me.PNL_TYPE.Name = "PNL_TYPE"
        '
        'RDB_VALUESLIST
        '
        resources.ApplyResources(Me.RDB_VALUESLIST, "RDB_VALUESLIST")
        Me.RDB_VALUESLIST.Name = "RDB_VALUESLIST"
        '
        'RDB_UNIQUEVALUE
        '
        resources.ApplyResources(Me.RDB_UNIQUEVALUE, "RDB_UNIQUEVALUE")
        Me.RDB_UNIQUEVALUE.Name = "RDB_UNIQUEVALUE"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        resources.ApplyResources(Me.ErrorProvider1, "ErrorProvider1")
        '
        'FPS_VALUES
        '
        resources.ApplyResources(Me.FPS_VALUES, "FPS_VALUES")
        Me.FPS_VALUES.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_VALUES.ContextMenu = Me.CTXMNU_VALUES
        Me.FPS_VALUES.Name = "FPS_VALUES"
        Me.FPS_VALUES.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_VALUES.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_VALUES_Sheet1})
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_VALUES.TextTipAppearance = TipAppearance1
        '
        'CTXMNU_VALUES
        '
        Me.CTXMNU_VALUES.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_VALUE_ADD, Me.CTXMNU_VALUE_DELETE})
        '
        'CTXMNU_VALUE_ADD
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_VALUE_ADD, True)
        Me.CTXMNU_VALUE_ADD.Index = 0
        Me.CTXMNU_VALUE_ADD.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_VALUE_ADD, "Add")
        resources.ApplyResources(Me.CTXMNU_VALUE_ADD, "CTXMNU_VALUE_ADD")
        '
        'CTXMNU_VALUE_DELETE
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_VALUE_DELETE, True)
        resources.ApplyResources(Me.CTXMNU_VALUE_DELETE, "CTXMNU_VALUE_DELETE")
        Me.CTXMNU_VALUE_DELETE.Index = 1
        Me.CTXMNU_VALUE_DELETE.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_VALUE_DELETE, "Delete")
        '
        'FPS_VALUES_Sheet1
        '
        Me.FPS_VALUES_Sheet1.Reset()
        Me.FPS_VALUES_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_VALUES_Sheet1.SheetName = "Sheet1"
        Me.FPS_VALUES_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'MenuExtender1
        '
        Me.MenuExtender1.FocusColor2 = System.Drawing.Color.LightSteelBlue
        Me.MenuExtender1.FocusType = CType(1, VelveVik.MenuExtender.MenuDrawStyle)
        Me.MenuExtender1.MenuBarTextColor = System.Drawing.Color.Black
        Me.MenuExtender1.SideBarColor2 = System.Drawing.Color.Gainsboro
        '
        'FRM_Characteristic
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.PNL_TYPE)
        Me.Controls.Add(Me.TBX_CHARACTERISTIC)
        Me.Controls.Add(Me.LBL_CHARACTERISTIC)
        Me.Controls.Add(Me.FPS_VALUES)
        Me.Name = "FRM_Characteristic"
        Me.PNL_TYPE.ResumeLayout(False)
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_VALUES, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_VALUES_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
