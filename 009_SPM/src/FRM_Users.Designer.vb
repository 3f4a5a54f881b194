<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_Users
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

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_Users))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Me.TREE_USERS = New System.Windows.Forms.TreeView()
        Me.CTXMENU = New System.Windows.Forms.ContextMenu()
        Me.CTXMNU_VIEW = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_NEW_GROUP = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_NEW_USER = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_MODIFY = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_DEL = New System.Windows.Forms.MenuItem()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.FPS_RIGHTS = New FarPoint.Win.Spread.FpSpread()
        Me.CTXMENU_RIGHTS = New System.Windows.Forms.ContextMenu()
        Me.CTXMNU_RIGHTS_VIEW = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_RIGHTS_VIEW_ALL = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_RIGHTS_VIEW_NONE = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_RIGHTS_CREATE = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_RIGHTS_CREATE_ALL = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_RIGHTS_CREATE_NONE = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_RIGHTS_MODIFY = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_RIGHTS_MODIFY_ALL = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_RIGHTS_MODIFY_NONE = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_RIGHTS_DELETE = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_RIGHTS_DELETE_ALL = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_RIGHTS_DELETE_NONE = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_ALLRIGHTS = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_ALLRIGHTS_ALL = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_ALLRIGHTS_NONE = New System.Windows.Forms.MenuItem()
        Me.FPS_RIGHTS_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.MenuExtender1 = New VelveVik.MenuExtender()
        Me.LBL_USERS = New System.Windows.Forms.Label()
        CType(Me.FPS_RIGHTS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_RIGHTS_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TREE_USERS
        '
        Me.TREE_USERS.ContextMenu = Me.CTXMENU
        resources.ApplyResources(Me.TREE_USERS, "TREE_USERS")
        Me.TREE_USERS.HideSelection = False
        Me.TREE_USERS.ItemHeight = 16
        Me.TREE_USERS.Name = "TREE_USERS"
        Me.TREE_USERS.Sorted = True
        '
        'CTXMENU
        '
        Me.CTXMENU.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_VIEW, Me.CTXMNU_NEW_GROUP, Me.CTXMNU_NEW_USER, Me.CTXMNU_MODIFY, Me.CTXMNU_DEL})
        '
        'CTXMNU_VIEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_VIEW, True)
        resources.ApplyResources(Me.CTXMNU_VIEW, "CTXMNU_VIEW")
        Me.CTXMNU_VIEW.Index = 0
        Me.CTXMNU_VIEW.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_VIEW, "View")
        '
        'CTXMNU_NEW_GROUP
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_NEW_GROUP, True)
        resources.ApplyResources(Me.CTXMNU_NEW_GROUP, "CTXMNU_NEW_GROUP")
        Me.CTXMNU_NEW_GROUP.Index = 1
        Me.CTXMNU_NEW_GROUP.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_NEW_GROUP, "New")
        '
        'CTXMNU_NEW_USER
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_NEW_USER, True)
        resources.ApplyResources(Me.CTXMNU_NEW_USER, "CTXMNU_NEW_USER")
        Me.CTXMNU_NEW_USER.Index = 2
        Me.CTXMNU_NEW_USER.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_NEW_USER, "New")
        '
        'CTXMNU_MODIFY
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_MODIFY, True)
        resources.ApplyResources(Me.CTXMNU_MODIFY, "CTXMNU_MODIFY")
        Me.CTXMNU_MODIFY.Index = 3
        Me.CTXMNU_MODIFY.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_MODIFY, "Modify")
        '
        'CTXMNU_DEL
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_DEL, True)
        resources.ApplyResources(Me.CTXMNU_DEL, "CTXMNU_DEL")
        Me.CTXMNU_DEL.Index = 4
        Me.CTXMNU_DEL.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_DEL, "Delete")
        '
        'Splitter1
        '
        resources.ApplyResources(Me.Splitter1, "Splitter1")
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.TabStop = False
        '
        'FPS_RIGHTS
        '
        Me.FPS_RIGHTS.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_RIGHTS.ContextMenu = Me.CTXMENU_RIGHTS
        resources.ApplyResources(Me.FPS_RIGHTS, "FPS_RIGHTS")
        Me.FPS_RIGHTS.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_RIGHTS.Name = "FPS_RIGHTS"
        Me.FPS_RIGHTS.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_RIGHTS.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_RIGHTS_Sheet1})
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_RIGHTS.TextTipAppearance = TipAppearance1
        Me.FPS_RIGHTS.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'CTXMENU_RIGHTS
        '
        Me.CTXMENU_RIGHTS.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_RIGHTS_VIEW, Me.CTXMNU_RIGHTS_CREATE, Me.CTXMNU_RIGHTS_MODIFY, Me.CTXMNU_RIGHTS_DELETE, Me.CTXMNU_ALLRIGHTS})
        '
        'CTXMNU_RIGHTS_VIEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_RIGHTS_VIEW, True)
        Me.CTXMNU_RIGHTS_VIEW.Index = 0
        Me.CTXMNU_RIGHTS_VIEW.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_RIGHTS_VIEW_ALL, Me.CTXMNU_RIGHTS_VIEW_NONE})
        Me.CTXMNU_RIGHTS_VIEW.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_RIGHTS_VIEW, Nothing)
        resources.ApplyResources(Me.CTXMNU_RIGHTS_VIEW, "CTXMNU_RIGHTS_VIEW")
        '
        'CTXMNU_RIGHTS_VIEW_ALL
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_RIGHTS_VIEW_ALL, True)
        Me.CTXMNU_RIGHTS_VIEW_ALL.Index = 0
        Me.CTXMNU_RIGHTS_VIEW_ALL.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_RIGHTS_VIEW_ALL, Nothing)
        resources.ApplyResources(Me.CTXMNU_RIGHTS_VIEW_ALL, "CTXMNU_RIGHTS_VIEW_ALL")
        '
        'CTXMNU_RIGHTS_VIEW_NONE
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_RIGHTS_VIEW_NONE, True)
        Me.CTXMNU_RIGHTS_VIEW_NONE.Index = 1
        Me.CTXMNU_RIGHTS_VIEW_NONE.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_RIGHTS_VIEW_NONE, Nothing)
        resources.ApplyResources(Me.CTXMNU_RIGHTS_VIEW_NONE, "CTXMNU_RIGHTS_VIEW_NONE")
        '
        'CTXMNU_RIGHTS_CREATE
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_RIGHTS_CREATE, True)
        Me.CTXMNU_RIGHTS_CREATE.Index = 1
        Me.CTXMNU_RIGHTS_CREATE.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_RIGHTS_CREATE_ALL, Me.CTXMNU_RIGHTS_CREATE_NONE})
        Me.CTXMNU_RIGHTS_CREATE.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_RIGHTS_CREATE, Nothing)
        resources.ApplyResources(Me.CTXMNU_RIGHTS_CREATE, "CTXMNU_RIGHTS_CREATE")
        '
        'CTXMNU_RIGHTS_CREATE_ALL
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_RIGHTS_CREATE_ALL, True)
        Me.CTXMNU_RIGHTS_CREATE_ALL.Index = 0
        Me.CTXMNU_RIGHTS_CREATE_ALL.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_RIGHTS_CREATE_ALL, Nothing)
        resources.ApplyResources(Me.CTXMNU_RIGHTS_CREATE_ALL, "CTXMNU_RIGHTS_CREATE_ALL")
        '
        'CTXMNU_RIGHTS_CREATE_NONE
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_RIGHTS_CREATE_NONE, True)
        Me.CTXMNU_RIGHTS_CREATE_NONE.Index = 1
        Me.CTXMNU_RIGHTS_CREATE_NONE.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_RIGHTS_CREATE_NONE, Nothing)
        resources.ApplyResources(Me.CTXMNU_RIGHTS_CREATE_NONE, "CTXMNU_RIGHTS_CREATE_NONE")
        '
        'CTXMNU_RIGHTS_MODIFY
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_RIGHTS_MODIFY, True)
        Me.CTXMNU_RIGHTS_MODIFY.Index = 2
        Me.CTXMNU_RIGHTS_MODIFY.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_RIGHTS_MODIFY_ALL, Me.CTXMNU_RIGHTS_MODIFY_NONE})
        Me.CTXMNU_RIGHTS_MODIFY.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_RIGHTS_MODIFY, Nothing)
        resources.ApplyResources(Me.CTXMNU_RIGHTS_MODIFY, "CTXMNU_RIGHTS_MODIFY")
        '
        'CTXMNU_RIGHTS_MODIFY_ALL
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_RIGHTS_MODIFY_ALL, True)
        Me.CTXMNU_RIGHTS_MODIFY_ALL.Index = 0
        Me.CTXMNU_RIGHTS_MODIFY_ALL.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_RIGHTS_MODIFY_ALL, Nothing)
        resources.ApplyResources(Me.CTXMNU_RIGHTS_MODIFY_ALL, "CTXMNU_RIGHTS_MODIFY_ALL")
        '
        'CTXMNU_RIGHTS_MODIFY_NONE
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_RIGHTS_MODIFY_NONE, True)
        Me.CTXMNU_RIGHTS_MODIFY_NONE.Index = 1
        Me.CTXMNU_RIGHTS_MODIFY_NONE.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_RIGHTS_MODIFY_NONE, Nothing)
        resources.ApplyResources(Me.CTXMNU_RIGHTS_MODIFY_NONE, "CTXMNU_RIGHTS_MODIFY_NONE")
        '
        'CTXMNU_RIGHTS_DELETE
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_RIGHTS_DELETE, True)
        Me.CTXMNU_RIGHTS_DELETE.Index = 3
        Me.CTXMNU_RIGHTS_DELETE.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_RIGHTS_DELETE_ALL, Me.CTXMNU_RIGHTS_DELETE_NONE})
        Me.CTXMNU_RIGHTS_DELETE.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_RIGHTS_DELETE, Nothing)
        resources.ApplyResources(Me.CTXMNU_RIGHTS_DELETE, "CTXMNU_RIGHTS_DELETE")
        '
        'CTXMNU_RIGHTS_DELETE_ALL
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_RIGHTS_DELETE_ALL, True)
        Me.CTXMNU_RIGHTS_DELETE_ALL.Index = 0
        Me.CTXMNU_RIGHTS_DELETE_ALL.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_RIGHTS_DELETE_ALL, Nothing)
        resources.ApplyResources(Me.CTXMNU_RIGHTS_DELETE_ALL, "CTXMNU_RIGHTS_DELETE_ALL")
        '
        'CTXMNU_RIGHTS_DELETE_NONE
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_RIGHTS_DELETE_NONE, True)
        Me.CTXMNU_RIGHTS_DELETE_NONE.Index = 1
        Me.CTXMNU_RIGHTS_DELETE_NONE.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_RIGHTS_DELETE_NONE, Nothing)
        resources.ApplyResources(Me.CTXMNU_RIGHTS_DELETE_NONE, "CTXMNU_RIGHTS_DELETE_NONE")
        '
        'CTXMNU_ALLRIGHTS
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_ALLRIGHTS, True)
        Me.CTXMNU_ALLRIGHTS.Index = 4
        Me.CTXMNU_ALLRIGHTS.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_ALLRIGHTS_ALL, Me.CTXMNU_ALLRIGHTS_NONE})
        Me.CTXMNU_ALLRIGHTS.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_ALLRIGHTS, Nothing)
        resources.ApplyResources(Me.CTXMNU_ALLRIGHTS, "CTXMNU_ALLRIGHTS")
        '
        'CTXMNU_ALLRIGHTS_ALL
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_ALLRIGHTS_ALL, True)
        Me.CTXMNU_ALLRIGHTS_ALL.Index = 0
        Me.CTXMNU_ALLRIGHTS_ALL.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_ALLRIGHTS_ALL, Nothing)
        resources.ApplyResources(Me.CTXMNU_ALLRIGHTS_ALL, "CTXMNU_ALLRIGHTS_ALL")
        '
        'CTXMNU_ALLRIGHTS_NONE
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_ALLRIGHTS_NONE, True)
        Me.CTXMNU_ALLRIGHTS_NONE.Index = 1
        Me.CTXMNU_ALLRIGHTS_NONE.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_ALLRIGHTS_NONE, Nothing)
        resources.ApplyResources(Me.CTXMNU_ALLRIGHTS_NONE, "CTXMNU_ALLRIGHTS_NONE")
        '
        'FPS_RIGHTS_Sheet1
        '
        Me.FPS_RIGHTS_Sheet1.Reset()
        Me.FPS_RIGHTS_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_RIGHTS_Sheet1.SheetName = "Sheet1"
        Me.FPS_RIGHTS_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'LBL_USERS
        '
        resources.ApplyResources(Me.LBL_USERS, "LBL_USERS")
        Me.LBL_USERS.Name = "LBL_USERS"
        '
        'FRM_Users
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.LBL_USERS)
        Me.Controls.Add(Me.FPS_RIGHTS)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.TREE_USERS)
        Me.Name = "FRM_Users"
        Me.Tag = ""
        CType(Me.FPS_RIGHTS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_RIGHTS_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TREE_USERS As System.Windows.Forms.TreeView
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents FPS_RIGHTS As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_RIGHTS_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents CTXMENU As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_VIEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_NEW_GROUP As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_MODIFY As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_DEL As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_NEW_USER As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMENU_RIGHTS As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_ALLRIGHTS As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_RIGHTS_VIEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_RIGHTS_MODIFY As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_RIGHTS_DELETE As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_RIGHTS_VIEW_ALL As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_RIGHTS_VIEW_NONE As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_RIGHTS_MODIFY_ALL As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_RIGHTS_MODIFY_NONE As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_RIGHTS_DELETE_ALL As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_RIGHTS_DELETE_NONE As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_ALLRIGHTS_ALL As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_ALLRIGHTS_NONE As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_RIGHTS_CREATE As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_RIGHTS_CREATE_ALL As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_RIGHTS_CREATE_NONE As System.Windows.Forms.MenuItem
    Friend WithEvents MenuExtender1 As VelveVik.MenuExtender
    Friend WithEvents LBL_USERS As System.Windows.Forms.Label
End Class
