Partial Class FRM_PN
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form uniquement.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_PN))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TipAppearance3 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TipAppearance4 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        '
        'CHB_CIVILPART
        '
        Me.ErrorProvider.SetError(Me.CHB_CIVILPART, resources.GetString("CHB_CIVILPART.Error"))
        Me.CHB_CIVILPART.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.CHB_CIVILPART, CType(resources.GetObject("CHB_CIVILPART.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.CHB_CIVILPART, CType(resources.GetObject("CHB_CIVILPART.IconPadding"), Integer))
        Me.CHB_CIVILPART.Name = "CHB_CIVILPART"
        '
        'GBP_GONOGOGOIF
        '
        Me.GBP_GONOGOGOIF.AccessibleDescription = Nothing
        Me.GBP_GONOGOGOIF.AccessibleName = Nothing
        resources.ApplyResources(Me.GBP_GONOGOGOIF, "GBP_GONOGOGOIF")
        Me.GBP_GONOGOGOIF.BackgroundImage = Nothing
        Me.GBP_GONOGOGOIF.Controls.Add(Me.RDB_GOIF)
        Me.GBP_GONOGOGOIF.Controls.Add(Me.RDB_NOGO)
        Me.GBP_GONOGOGOIF.Controls.Add(Me.RDB_GO)
        Me.ErrorProvider.SetError(Me.GBP_GONOGOGOIF, resources.GetString("GBP_GONOGOGOIF.Error"))
        Me.GBP_GONOGOGOIF.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.GBP_GONOGOGOIF, CType(resources.GetObject("GBP_GONOGOGOIF.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.GBP_GONOGOGOIF, CType(resources.GetObject("GBP_GONOGOGOIF.IconPadding"), Integer))
        Me.GBP_GONOGOGOIF.Name = "GBP_GONOGOGOIF"
        Me.GBP_GONOGOGOIF.TabStop = False
        '
        'RDB_GOIF
        '
        Me.RDB_GOIF.AccessibleDescription = Nothing
        Me.RDB_GOIF.AccessibleName = Nothing
        resources.ApplyResources(Me.RDB_GOIF, "RDB_GOIF")
        Me.RDB_GOIF.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.RDB_GOIF, resources.GetString("RDB_GOIF.Error"))
        Me.RDB_GOIF.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.RDB_GOIF, CType(resources.GetObject("RDB_GOIF.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.RDB_GOIF, CType(resources.GetObject("RDB_GOIF.IconPadding"), Integer))
        Me.RDB_GOIF.Name = "RDB_GOIF"
        '
        'RDB_NOGO
        '
        Me.RDB_NOGO.AccessibleDescription = Nothing
        Me.RDB_NOGO.AccessibleName = Nothing
        resources.ApplyResources(Me.RDB_NOGO, "RDB_NOGO")
        Me.RDB_NOGO.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.RDB_NOGO, resources.GetString("RDB_NOGO.Error"))
        Me.RDB_NOGO.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.RDB_NOGO, CType(resources.GetObject("RDB_NOGO.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.RDB_NOGO, CType(resources.GetObject("RDB_NOGO.IconPadding"), Integer))
        Me.RDB_NOGO.Name = "RDB_NOGO"
        '
        'RDB_GO
        '
        Me.RDB_GO.AccessibleDescription = Nothing
        Me.RDB_GO.AccessibleName = Nothing
        resources.ApplyResources(Me.RDB_GO, "RDB_GO")
        Me.RDB_GO.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.RDB_GO, resources.GetString("RDB_GO.Error"))
        Me.RDB_GO.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.RDB_GO, CType(resources.GetObject("RDB_GO.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.RDB_GO, CType(resources.GetObject("RDB_GO.IconPadding"), Integer))
        Me.RDB_GO.Name = "RDB_GO"
        '
        'CHB_ETOPS
        '
        Me.CHB_ETOPS.AccessibleDescription = Nothing
        Me.CHB_ETOPS.AccessibleName = Nothing
        resources.ApplyResources(Me.CHB_ETOPS, "CHB_ETOPS")
        Me.CHB_ETOPS.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.CHB_ETOPS, resources.GetString("CHB_ETOPS.Error"))
        Me.CHB_ETOPS.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.CHB_ETOPS, CType(resources.GetObject("CHB_ETOPS.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.CHB_ETOPS, CType(resources.GetObject("CHB_ETOPS.IconPadding"), Integer))
        Me.CHB_ETOPS.Name = "CHB_ETOPS"
        '
        'CHB_SERIALISED
        '
        Me.CHB_SERIALISED.AccessibleDescription = Nothing
        Me.CHB_SERIALISED.AccessibleName = Nothing
        resources.ApplyResources(Me.CHB_SERIALISED, "CHB_SERIALISED")
        Me.CHB_SERIALISED.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.CHB_SERIALISED, resources.GetString("CHB_SERIALISED.Error"))
        Me.CHB_SERIALISED.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.CHB_SERIALISED, CType(resources.GetObject("CHB_SERIALISED.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.CHB_SERIALISED, CType(resources.GetObject("CHB_SERIALISED.IconPadding"), Integer))
        Me.CHB_SERIALISED.Name = "CHB_SERIALISED"
        '
        'CHB_DANGER_GOODS
        '
        Me.CHB_DANGER_GOODS.AccessibleDescription = Nothing
        Me.CHB_DANGER_GOODS.AccessibleName = Nothing
        resources.ApplyResources(Me.CHB_DANGER_GOODS, "CHB_DANGER_GOODS")
        Me.CHB_DANGER_GOODS.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.CHB_DANGER_GOODS, resources.GetString("CHB_DANGER_GOODS.Error"))
        Me.CHB_DANGER_GOODS.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.CHB_DANGER_GOODS, CType(resources.GetObject("CHB_DANGER_GOODS.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.CHB_DANGER_GOODS, CType(resources.GetObject("CHB_DANGER_GOODS.IconPadding"), Integer))
        Me.CHB_DANGER_GOODS.Name = "CHB_DANGER_GOODS"
        '
        'CHB_REPAIRABLE
        '
        Me.CHB_REPAIRABLE.AccessibleDescription = Nothing
        Me.CHB_REPAIRABLE.AccessibleName = Nothing
        resources.ApplyResources(Me.CHB_REPAIRABLE, "CHB_REPAIRABLE")
        Me.CHB_REPAIRABLE.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.CHB_REPAIRABLE, resources.GetString("CHB_REPAIRABLE.Error"))
        Me.CHB_REPAIRABLE.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.CHB_REPAIRABLE, CType(resources.GetObject("CHB_REPAIRABLE.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.CHB_REPAIRABLE, CType(resources.GetObject("CHB_REPAIRABLE.IconPadding"), Integer))
        Me.CHB_REPAIRABLE.Name = "CHB_REPAIRABLE"
        '
        'CHB_SHELF_LIFE
        '
        Me.CHB_SHELF_LIFE.AccessibleDescription = Nothing
        Me.CHB_SHELF_LIFE.AccessibleName = Nothing
        resources.ApplyResources(Me.CHB_SHELF_LIFE, "CHB_SHELF_LIFE")
        Me.CHB_SHELF_LIFE.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.CHB_SHELF_LIFE, resources.GetString("CHB_SHELF_LIFE.Error"))
        Me.CHB_SHELF_LIFE.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.CHB_SHELF_LIFE, CType(resources.GetObject("CHB_SHELF_LIFE.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.CHB_SHELF_LIFE, CType(resources.GetObject("CHB_SHELF_LIFE.IconPadding"), Integer))
        Me.CHB_SHELF_LIFE.Name = "CHB_SHELF_LIFE"
        '
        'CHB_TOOL
        '
        Me.CHB_TOOL.AccessibleDescription = Nothing
        Me.CHB_TOOL.AccessibleName = Nothing
        resources.ApplyResources(Me.CHB_TOOL, "CHB_TOOL")
        Me.CHB_TOOL.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.CHB_TOOL, resources.GetString("CHB_TOOL.Error"))
        Me.CHB_TOOL.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.CHB_TOOL, CType(resources.GetObject("CHB_TOOL.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.CHB_TOOL, CType(resources.GetObject("CHB_TOOL.IconPadding"), Integer))
        Me.CHB_TOOL.Name = "CHB_TOOL"
        '
        'CHB_CALIBRATION
        '
        Me.CHB_CALIBRATION.AccessibleDescription = Nothing
        Me.CHB_CALIBRATION.AccessibleName = Nothing
        resources.ApplyResources(Me.CHB_CALIBRATION, "CHB_CALIBRATION")
        Me.CHB_CALIBRATION.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.CHB_CALIBRATION, resources.GetString("CHB_CALIBRATION.Error"))
        Me.CHB_CALIBRATION.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.CHB_CALIBRATION, CType(resources.GetObject("CHB_CALIBRATION.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.CHB_CALIBRATION, CType(resources.GetObject("CHB_CALIBRATION.IconPadding"), Integer))
        Me.CHB_CALIBRATION.Name = "CHB_CALIBRATION"
        '
        'CHB_INGREDIENT
        '
        Me.CHB_INGREDIENT.AccessibleDescription = Nothing
        Me.CHB_INGREDIENT.AccessibleName = Nothing
        resources.ApplyResources(Me.CHB_INGREDIENT, "CHB_INGREDIENT")
        Me.CHB_INGREDIENT.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.CHB_INGREDIENT, resources.GetString("CHB_INGREDIENT.Error"))
        Me.CHB_INGREDIENT.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.CHB_INGREDIENT, CType(resources.GetObject("CHB_INGREDIENT.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.CHB_INGREDIENT, CType(resources.GetObject("CHB_INGREDIENT.IconPadding"), Integer))
        Me.CHB_INGREDIENT.Name = "CHB_INGREDIENT"
        '
        'CHB_EXPIRY_TIME
        '
        Me.CHB_EXPIRY_TIME.AccessibleDescription = Nothing
        Me.CHB_EXPIRY_TIME.AccessibleName = Nothing
        resources.ApplyResources(Me.CHB_EXPIRY_TIME, "CHB_EXPIRY_TIME")
        Me.CHB_EXPIRY_TIME.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.CHB_EXPIRY_TIME, resources.GetString("CHB_EXPIRY_TIME.Error"))
        Me.CHB_EXPIRY_TIME.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.CHB_EXPIRY_TIME, CType(resources.GetObject("CHB_EXPIRY_TIME.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.CHB_EXPIRY_TIME, CType(resources.GetObject("CHB_EXPIRY_TIME.IconPadding"), Integer))
        Me.CHB_EXPIRY_TIME.Name = "CHB_EXPIRY_TIME"
        '
        'CHB_KIT
        '
        Me.CHB_KIT.AccessibleDescription = Nothing
        Me.CHB_KIT.AccessibleName = Nothing
        resources.ApplyResources(Me.CHB_KIT, "CHB_KIT")
        Me.CHB_KIT.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.CHB_KIT, resources.GetString("CHB_KIT.Error"))
        Me.CHB_KIT.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.CHB_KIT, CType(resources.GetObject("CHB_KIT.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.CHB_KIT, CType(resources.GetObject("CHB_KIT.IconPadding"), Integer))
        Me.CHB_KIT.Name = "CHB_KIT"
        '
        'TAB_STORES
        '
        Me.TAB_STORES.AccessibleDescription = Nothing
        Me.TAB_STORES.AccessibleName = Nothing
        resources.ApplyResources(Me.TAB_STORES, "TAB_STORES")
        Me.TAB_STORES.BackgroundImage = Nothing
        Me.TAB_STORES.Controls.Add(Me.FPS_STORES)
        Me.TAB_STORES.Font = Nothing
        Me.TAB_STORES.Name = "TAB_STORES"
        Me.TAB_STORES.UseVisualStyleBackColor = True
        '
        'FPS_STORES
        '
        Me.FPS_STORES.AccessibleDescription = Nothing
        Me.FPS_STORES.AccessibleName = Nothing
        resources.ApplyResources(Me.FPS_STORES, "FPS_STORES")
        Me.FPS_STORES.BackgroundImage = Nothing
        Me.FPS_STORES.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_STORES.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_STORES.ContextMenu = Me.CTXMNU_STORES
        Me.ErrorProvider.SetError(Me.FPS_STORES, resources.GetString("FPS_STORES.Error"))
        Me.FPS_STORES.Font = Nothing
        Me.FPS_STORES.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.ErrorProvider.SetIconAlignment(Me.FPS_STORES, CType(resources.GetObject("FPS_STORES.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.FPS_STORES, CType(resources.GetObject("FPS_STORES.IconPadding"), Integer))
        Me.FPS_STORES.Name = "FPS_STORES"
        Me.FPS_STORES.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_STORES.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_STORES_Sheet1})
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_STORES.TextTipAppearance = TipAppearance1
        Me.FPS_STORES.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'CTXMNU_STORES
        '
        Me.CTXMNU_STORES.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_STORES_ADD, Me.CTXMNU_STORES_REMOVE, Me.CTXMNU_STORES_STORE})
        resources.ApplyResources(Me.CTXMNU_STORES, "CTXMNU_STORES")
        '
        'CTXMNU_STORES_ADD
        '
        Me.MenuExtender2.SetDrawMenu(Me.CTXMNU_STORES_ADD, True)
        resources.ApplyResources(Me.CTXMNU_STORES_ADD, "CTXMNU_STORES_ADD")
        Me.CTXMNU_STORES_ADD.Index = 0
        Me.CTXMNU_STORES_ADD.OwnerDraw = True
        Me.MenuExtender2.SetTag(Me.CTXMNU_STORES_ADD, Nothing)
        '
        'CTXMNU_STORES_REMOVE
        '
        Me.MenuExtender2.SetDrawMenu(Me.CTXMNU_STORES_REMOVE, True)
        resources.ApplyResources(Me.CTXMNU_STORES_REMOVE, "CTXMNU_STORES_REMOVE")
        Me.CTXMNU_STORES_REMOVE.Index = 1
        Me.CTXMNU_STORES_REMOVE.OwnerDraw = True
        Me.MenuExtender2.SetTag(Me.CTXMNU_STORES_REMOVE, Nothing)
        '
        'CTXMNU_STORES_STORE
        '
        Me.MenuExtender2.SetDrawMenu(Me.CTXMNU_STORES_STORE, True)
        resources.ApplyResources(Me.CTXMNU_STORES_STORE, "CTXMNU_STORES_STORE")
        Me.CTXMNU_STORES_STORE.Index = 2
        Me.CTXMNU_STORES_STORE.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_STORES_VIEWSTORE, Me.CTXMNU_STORES_MODIFYSTORE})
        Me.CTXMNU_STORES_STORE.OwnerDraw = True
        Me.MenuExtender2.SetTag(Me.CTXMNU_STORES_STORE, Nothing)
        '
        'CTXMNU_STORES_VIEWSTORE
        '
        Me.MenuExtender2.SetDrawMenu(Me.CTXMNU_STORES_VIEWSTORE, True)
        resources.ApplyResources(Me.CTXMNU_STORES_VIEWSTORE, "CTXMNU_STORES_VIEWSTORE")
        Me.CTXMNU_STORES_VIEWSTORE.Index = 0
        Me.CTXMNU_STORES_VIEWSTORE.OwnerDraw = True
        Me.MenuExtender2.SetTag(Me.CTXMNU_STORES_VIEWSTORE, Nothing)
        '
        'CTXMNU_STORES_MODIFYSTORE
        '
        Me.MenuExtender2.SetDrawMenu(Me.CTXMNU_STORES_MODIFYSTORE, True)
        resources.ApplyResources(Me.CTXMNU_STORES_MODIFYSTORE, "CTXMNU_STORES_MODIFYSTORE")
        Me.CTXMNU_STORES_MODIFYSTORE.Index = 1
        Me.CTXMNU_STORES_MODIFYSTORE.OwnerDraw = True
        Me.MenuExtender2.SetTag(Me.CTXMNU_STORES_MODIFYSTORE, Nothing)
        '
        'FPS_STORES_Sheet1
        '
        Me.FPS_STORES_Sheet1.Reset()
        Me.FPS_STORES_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_STORES_Sheet1.SheetName = "Sheet1"
        Me.FPS_STORES_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TAB_ALTERNATE
        '
        Me.TAB_ALTERNATE.AccessibleDescription = Nothing
        Me.TAB_ALTERNATE.AccessibleName = Nothing
        resources.ApplyResources(Me.TAB_ALTERNATE, "TAB_ALTERNATE")
        Me.TAB_ALTERNATE.BackgroundImage = Nothing
        Me.TAB_ALTERNATE.Controls.Add(Me.FPS_ALTERNATE)
        Me.TAB_ALTERNATE.Controls.Add(Me.FPS_ALTERNATE_FILTRE)
        Me.TAB_ALTERNATE.Font = Nothing
        Me.TAB_ALTERNATE.Name = "TAB_ALTERNATE"
        Me.TAB_ALTERNATE.UseVisualStyleBackColor = True
        '
        'FPS_ALTERNATE
        '
        Me.FPS_ALTERNATE.AccessibleDescription = Nothing
        Me.FPS_ALTERNATE.AccessibleName = Nothing
        resources.ApplyResources(Me.FPS_ALTERNATE, "FPS_ALTERNATE")
        Me.FPS_ALTERNATE.BackgroundImage = Nothing
        Me.FPS_ALTERNATE.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_ALTERNATE.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_ALTERNATE.ContextMenu = Me.CTXMNU_ALTERNATE
        Me.ErrorProvider.SetError(Me.FPS_ALTERNATE, resources.GetString("FPS_ALTERNATE.Error"))
        Me.FPS_ALTERNATE.Font = Nothing
        Me.FPS_ALTERNATE.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.ErrorProvider.SetIconAlignment(Me.FPS_ALTERNATE, CType(resources.GetObject("FPS_ALTERNATE.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.FPS_ALTERNATE, CType(resources.GetObject("FPS_ALTERNATE.IconPadding"), Integer))
        Me.FPS_ALTERNATE.Name = "FPS_ALTERNATE"
        Me.FPS_ALTERNATE.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_ALTERNATE.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_ALTERNATE_Sheet1})
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_ALTERNATE.TextTipAppearance = TipAppearance2
        Me.FPS_ALTERNATE.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'CTXMNU_ALTERNATE
        '
        Me.CTXMNU_ALTERNATE.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_ALTERNATE_VIEW, Me.CTXMNU_ALTERNATE_ADD, Me.CTXMNU_ALTERNATE_NEW, Me.CTXMNU_ALTERNATE_REMOVE, Me.CTXMNU_ALTERNATE_DISPLAYALL})
        resources.ApplyResources(Me.CTXMNU_ALTERNATE, "CTXMNU_ALTERNATE")
        '
        'CTXMNU_ALTERNATE_VIEW
        '
        Me.MenuExtender2.SetDrawMenu(Me.CTXMNU_ALTERNATE_VIEW, True)
        resources.ApplyResources(Me.CTXMNU_ALTERNATE_VIEW, "CTXMNU_ALTERNATE_VIEW")
        Me.CTXMNU_ALTERNATE_VIEW.Index = 0
        Me.CTXMNU_ALTERNATE_VIEW.OwnerDraw = True
        Me.MenuExtender2.SetTag(Me.CTXMNU_ALTERNATE_VIEW, Nothing)
        '
        'CTXMNU_ALTERNATE_ADD
        '
        Me.MenuExtender2.SetDrawMenu(Me.CTXMNU_ALTERNATE_ADD, True)
        resources.ApplyResources(Me.CTXMNU_ALTERNATE_ADD, "CTXMNU_ALTERNATE_ADD")
        Me.CTXMNU_ALTERNATE_ADD.Index = 1
        Me.CTXMNU_ALTERNATE_ADD.OwnerDraw = True
        Me.MenuExtender2.SetTag(Me.CTXMNU_ALTERNATE_ADD, Nothing)
        '
        'CTXMNU_ALTERNATE_NEW
        '
        Me.MenuExtender2.SetDrawMenu(Me.CTXMNU_ALTERNATE_NEW, True)
        resources.ApplyResources(Me.CTXMNU_ALTERNATE_NEW, "CTXMNU_ALTERNATE_NEW")
        Me.CTXMNU_ALTERNATE_NEW.Index = 2
        Me.CTXMNU_ALTERNATE_NEW.OwnerDraw = True
        Me.MenuExtender2.SetTag(Me.CTXMNU_ALTERNATE_NEW, Nothing)
        '
        'CTXMNU_ALTERNATE_REMOVE
        '
        Me.MenuExtender2.SetDrawMenu(Me.CTXMNU_ALTERNATE_REMOVE, True)
        resources.ApplyResources(Me.CTXMNU_ALTERNATE_REMOVE, "CTXMNU_ALTERNATE_REMOVE")
        Me.CTXMNU_ALTERNATE_REMOVE.Index = 3
        Me.CTXMNU_ALTERNATE_REMOVE.OwnerDraw = True
        Me.MenuExtender2.SetTag(Me.CTXMNU_ALTERNATE_REMOVE, Nothing)
        '
        'CTXMNU_ALTERNATE_DISPLAYALL
        '
        Me.MenuExtender2.SetDrawMenu(Me.CTXMNU_ALTERNATE_DISPLAYALL, True)
        resources.ApplyResources(Me.CTXMNU_ALTERNATE_DISPLAYALL, "CTXMNU_ALTERNATE_DISPLAYALL")
        Me.CTXMNU_ALTERNATE_DISPLAYALL.Index = 4
        Me.CTXMNU_ALTERNATE_DISPLAYALL.OwnerDraw = True
        Me.MenuExtender2.SetTag(Me.CTXMNU_ALTERNATE_DISPLAYALL, Nothing)
        '
        'FPS_ALTERNATE_Sheet1
        '
        Me.FPS_ALTERNATE_Sheet1.Reset()
        Me.FPS_ALTERNATE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_ALTERNATE_Sheet1.SheetName = "Sheet1"
        Me.FPS_ALTERNATE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FPS_ALTERNATE_FILTRE
        '
        Me.FPS_ALTERNATE_FILTRE.AccessibleDescription = Nothing
        Me.FPS_ALTERNATE_FILTRE.AccessibleName = Nothing
        resources.ApplyResources(Me.FPS_ALTERNATE_FILTRE, "FPS_ALTERNATE_FILTRE")
        Me.FPS_ALTERNATE_FILTRE.BackgroundImage = Nothing
        Me.FPS_ALTERNATE_FILTRE.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_ALTERNATE_FILTRE.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.ErrorProvider.SetError(Me.FPS_ALTERNATE_FILTRE, resources.GetString("FPS_ALTERNATE_FILTRE.Error"))
        Me.FPS_ALTERNATE_FILTRE.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.FPS_ALTERNATE_FILTRE, CType(resources.GetObject("FPS_ALTERNATE_FILTRE.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.FPS_ALTERNATE_FILTRE, CType(resources.GetObject("FPS_ALTERNATE_FILTRE.IconPadding"), Integer))
        Me.FPS_ALTERNATE_FILTRE.Name = "FPS_ALTERNATE_FILTRE"
        Me.FPS_ALTERNATE_FILTRE.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_ALTERNATE_FILTRE.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_ALTERNATE_FILTRE_Sheet1})
        TipAppearance3.BackColor = System.Drawing.SystemColors.Info
        TipAppearance3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        TipAppearance3.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_ALTERNATE_FILTRE.TextTipAppearance = TipAppearance3
        '
        'FPS_ALTERNATE_FILTRE_Sheet1
        '
        Me.FPS_ALTERNATE_FILTRE_Sheet1.Reset()
        Me.FPS_ALTERNATE_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_ALTERNATE_FILTRE_Sheet1.SheetName = "Sheet1"
        Me.FPS_ALTERNATE_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TAB_CHARACTERISTIC
        '
        Me.TAB_CHARACTERISTIC.AccessibleDescription = Nothing
        Me.TAB_CHARACTERISTIC.AccessibleName = Nothing
        resources.ApplyResources(Me.TAB_CHARACTERISTIC, "TAB_CHARACTERISTIC")
        Me.TAB_CHARACTERISTIC.BackgroundImage = Nothing
        Me.TAB_CHARACTERISTIC.Controls.Add(Me.FPS_CHARACTERISTIC)
        Me.TAB_CHARACTERISTIC.Font = Nothing
        Me.TAB_CHARACTERISTIC.Name = "TAB_CHARACTERISTIC"
        Me.TAB_CHARACTERISTIC.UseVisualStyleBackColor = True
        '
        'FPS_CHARACTERISTIC
        '
        Me.FPS_CHARACTERISTIC.AccessibleDescription = Nothing
        Me.FPS_CHARACTERISTIC.AccessibleName = Nothing
        resources.ApplyResources(Me.FPS_CHARACTERISTIC, "FPS_CHARACTERISTIC")
        Me.FPS_CHARACTERISTIC.BackgroundImage = Nothing
        Me.FPS_CHARACTERISTIC.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_CHARACTERISTIC.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_CHARACTERISTIC.ContextMenu = Me.CTXMNU_CHARACTERISTIC
        Me.ErrorProvider.SetError(Me.FPS_CHARACTERISTIC, resources.GetString("FPS_CHARACTERISTIC.Error"))
        Me.FPS_CHARACTERISTIC.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.FPS_CHARACTERISTIC, CType(resources.GetObject("FPS_CHARACTERISTIC.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.FPS_CHARACTERISTIC, CType(resources.GetObject("FPS_CHARACTERISTIC.IconPadding"), Integer))
        Me.FPS_CHARACTERISTIC.Name = "FPS_CHARACTERISTIC"
        Me.FPS_CHARACTERISTIC.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_CHARACTERISTIC.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_CHARACTERISTIC_Sheet1})
        TipAppearance4.BackColor = System.Drawing.SystemColors.Info
        TipAppearance4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        TipAppearance4.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_CHARACTERISTIC.TextTipAppearance = TipAppearance4
        '
        'CTXMNU_CHARACTERISTIC
        '
        Me.CTXMNU_CHARACTERISTIC.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_CHARACTERISTIC_ADD, Me.CTXMNU_CHARACTERISTIC_REMOVE})
        resources.ApplyResources(Me.CTXMNU_CHARACTERISTIC, "CTXMNU_CHARACTERISTIC")
        '
        'CTXMNU_CHARACTERISTIC_ADD
        '
        Me.MenuExtender2.SetDrawMenu(Me.CTXMNU_CHARACTERISTIC_ADD, True)
        resources.ApplyResources(Me.CTXMNU_CHARACTERISTIC_ADD, "CTXMNU_CHARACTERISTIC_ADD")
        Me.CTXMNU_CHARACTERISTIC_ADD.Index = 0
        Me.CTXMNU_CHARACTERISTIC_ADD.OwnerDraw = True
        Me.MenuExtender2.SetTag(Me.CTXMNU_CHARACTERISTIC_ADD, Nothing)
        '
        'CTXMNU_CHARACTERISTIC_REMOVE
        '
        Me.MenuExtender2.SetDrawMenu(Me.CTXMNU_CHARACTERISTIC_REMOVE, True)
        resources.ApplyResources(Me.CTXMNU_CHARACTERISTIC_REMOVE, "CTXMNU_CHARACTERISTIC_REMOVE")
        Me.CTXMNU_CHARACTERISTIC_REMOVE.Index = 1
        Me.CTXMNU_CHARACTERISTIC_REMOVE.OwnerDraw = True
        Me.MenuExtender2.SetTag(Me.CTXMNU_CHARACTERISTIC_REMOVE, Nothing)
        '
        'FPS_CHARACTERISTIC_Sheet1
        '
        Me.FPS_CHARACTERISTIC_Sheet1.Reset()
        Me.FPS_CHARACTERISTIC_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_CHARACTERISTIC_Sheet1.SheetName = "Sheet1"
        Me.FPS_CHARACTERISTIC_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TAB_DIMENSION
        '
        Me.TAB_DIMENSION.AccessibleDescription = Nothing
        Me.TAB_DIMENSION.AccessibleName = Nothing
        resources.ApplyResources(Me.TAB_DIMENSION, "TAB_DIMENSION")
        Me.TAB_DIMENSION.BackgroundImage = Nothing
        Me.TAB_DIMENSION.Controls.Add(Me.GPB_BOX)
        Me.TAB_DIMENSION.Controls.Add(Me.GPB_ITEM)
        Me.TAB_DIMENSION.Font = Nothing
        Me.TAB_DIMENSION.Name = "TAB_DIMENSION"
        Me.TAB_DIMENSION.UseVisualStyleBackColor = True
        '
        'GPB_BOX
        '
        Me.GPB_BOX.AccessibleDescription = Nothing
        Me.GPB_BOX.AccessibleName = Nothing
        resources.ApplyResources(Me.GPB_BOX, "GPB_BOX")
        Me.GPB_BOX.BackgroundImage = Nothing
        Me.GPB_BOX.Controls.Add(Me.RDB_BOX)
        Me.GPB_BOX.Controls.Add(Me.RDB_CRATE)
        Me.GPB_BOX.Controls.Add(Me.LBL_BOX_WEIGHT)
        Me.GPB_BOX.Controls.Add(Me.LBL_BOX_VOLWEIGHT)
        Me.GPB_BOX.Controls.Add(Me.TBX_BOX_VOLUME)
        Me.GPB_BOX.Controls.Add(Me.CBX_BOX_DIM_UNIT)
        Me.GPB_BOX.Controls.Add(Me.CBX_BOX_WEIGHT_UNIT)
        Me.GPB_BOX.Controls.Add(Me.TBX_BOX_VOLWEIGHT)
        Me.GPB_BOX.Controls.Add(Me.LBL_BOX_VOLWEIGHT_UNIT)
        Me.GPB_BOX.Controls.Add(Me.LBL_BOX_VOLUME_UNIT)
        Me.GPB_BOX.Controls.Add(Me.LBL_BOX_DIM_UNIT)
        Me.GPB_BOX.Controls.Add(Me.LBL_BOX_VOLUME)
        Me.GPB_BOX.Controls.Add(Me.LBL_BOX_LENGTH)
        Me.GPB_BOX.Controls.Add(Me.TBX_BOX_LENGTH)
        Me.GPB_BOX.Controls.Add(Me.TBX_BOX_WIDTH)
        Me.GPB_BOX.Controls.Add(Me.TBX_BOX_HEIGHT)
        Me.GPB_BOX.Controls.Add(Me.TBX_BOX_WEIGHT)
        Me.ErrorProvider.SetError(Me.GPB_BOX, resources.GetString("GPB_BOX.Error"))
        Me.GPB_BOX.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.GPB_BOX, CType(resources.GetObject("GPB_BOX.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.GPB_BOX, CType(resources.GetObject("GPB_BOX.IconPadding"), Integer))
        Me.GPB_BOX.Name = "GPB_BOX"
        Me.GPB_BOX.TabStop = False
        '
        'RDB_BOX
        '
        Me.RDB_BOX.AccessibleDescription = Nothing
        Me.RDB_BOX.AccessibleName = Nothing
        resources.ApplyResources(Me.RDB_BOX, "RDB_BOX")
        Me.RDB_BOX.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.RDB_BOX, resources.GetString("RDB_BOX.Error"))
        Me.RDB_BOX.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.RDB_BOX, CType(resources.GetObject("RDB_BOX.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.RDB_BOX, CType(resources.GetObject("RDB_BOX.IconPadding"), Integer))
        Me.RDB_BOX.Name = "RDB_BOX"
        '
        'RDB_CRATE
        '
        Me.RDB_CRATE.AccessibleDescription = Nothing
        Me.RDB_CRATE.AccessibleName = Nothing
        resources.ApplyResources(Me.RDB_CRATE, "RDB_CRATE")
        Me.RDB_CRATE.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.RDB_CRATE, resources.GetString("RDB_CRATE.Error"))
        Me.RDB_CRATE.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.RDB_CRATE, CType(resources.GetObject("RDB_CRATE.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.RDB_CRATE, CType(resources.GetObject("RDB_CRATE.IconPadding"), Integer))
        Me.RDB_CRATE.Name = "RDB_CRATE"
        '
        'LBL_BOX_WEIGHT
        '
        Me.LBL_BOX_WEIGHT.AccessibleDescription = Nothing
        Me.LBL_BOX_WEIGHT.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_BOX_WEIGHT, "LBL_BOX_WEIGHT")
        Me.ErrorProvider.SetError(Me.LBL_BOX_WEIGHT, resources.GetString("LBL_BOX_WEIGHT.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.LBL_BOX_WEIGHT, CType(resources.GetObject("LBL_BOX_WEIGHT.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_BOX_WEIGHT, CType(resources.GetObject("LBL_BOX_WEIGHT.IconPadding"), Integer))
        Me.LBL_BOX_WEIGHT.Name = "LBL_BOX_WEIGHT"
        '
        'LBL_BOX_VOLWEIGHT
        '
        Me.LBL_BOX_VOLWEIGHT.AccessibleDescription = Nothing
        Me.LBL_BOX_VOLWEIGHT.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_BOX_VOLWEIGHT, "LBL_BOX_VOLWEIGHT")
        Me.ErrorProvider.SetError(Me.LBL_BOX_VOLWEIGHT, resources.GetString("LBL_BOX_VOLWEIGHT.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.LBL_BOX_VOLWEIGHT, CType(resources.GetObject("LBL_BOX_VOLWEIGHT.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_BOX_VOLWEIGHT, CType(resources.GetObject("LBL_BOX_VOLWEIGHT.IconPadding"), Integer))
        Me.LBL_BOX_VOLWEIGHT.Name = "LBL_BOX_VOLWEIGHT"
        '
        'TBX_BOX_VOLUME
        '
        Me.TBX_BOX_VOLUME.AccessibleDescription = Nothing
        Me.TBX_BOX_VOLUME.AccessibleName = Nothing
        resources.ApplyResources(Me.TBX_BOX_VOLUME, "TBX_BOX_VOLUME")
        Me.TBX_BOX_VOLUME.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.TBX_BOX_VOLUME, resources.GetString("TBX_BOX_VOLUME.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.TBX_BOX_VOLUME, CType(resources.GetObject("TBX_BOX_VOLUME.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TBX_BOX_VOLUME, CType(resources.GetObject("TBX_BOX_VOLUME.IconPadding"), Integer))
        Me.TBX_BOX_VOLUME.Name = "TBX_BOX_VOLUME"
        '
        'CBX_BOX_DIM_UNIT
        '
        Me.CBX_BOX_DIM_UNIT.AccessibleDescription = Nothing
        Me.CBX_BOX_DIM_UNIT.AccessibleName = Nothing
        resources.ApplyResources(Me.CBX_BOX_DIM_UNIT, "CBX_BOX_DIM_UNIT")
        Me.CBX_BOX_DIM_UNIT.BackgroundImage = Nothing
        Me.CBX_BOX_DIM_UNIT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ErrorProvider.SetError(Me.CBX_BOX_DIM_UNIT, resources.GetString("CBX_BOX_DIM_UNIT.Error"))
        Me.CBX_BOX_DIM_UNIT.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.CBX_BOX_DIM_UNIT, CType(resources.GetObject("CBX_BOX_DIM_UNIT.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.CBX_BOX_DIM_UNIT, CType(resources.GetObject("CBX_BOX_DIM_UNIT.IconPadding"), Integer))
        Me.CBX_BOX_DIM_UNIT.Items.AddRange(New Object() {resources.GetString("CBX_BOX_DIM_UNIT.Items"), resources.GetString("CBX_BOX_DIM_UNIT.Items1"), resources.GetString("CBX_BOX_DIM_UNIT.Items2"), resources.GetString("CBX_BOX_DIM_UNIT.Items3"), resources.GetString("CBX_BOX_DIM_UNIT.Items4"), resources.GetString("CBX_BOX_DIM_UNIT.Items5"), resources.GetString("CBX_BOX_DIM_UNIT.Items6"), resources.GetString("CBX_BOX_DIM_UNIT.Items7"), resources.GetString("CBX_BOX_DIM_UNIT.Items8")})
        Me.CBX_BOX_DIM_UNIT.Name = "CBX_BOX_DIM_UNIT"
        '
        'CBX_BOX_WEIGHT_UNIT
        '
        Me.CBX_BOX_WEIGHT_UNIT.AccessibleDescription = Nothing
        Me.CBX_BOX_WEIGHT_UNIT.AccessibleName = Nothing
        resources.ApplyResources(Me.CBX_BOX_WEIGHT_UNIT, "CBX_BOX_WEIGHT_UNIT")
        Me.CBX_BOX_WEIGHT_UNIT.BackgroundImage = Nothing
        Me.CBX_BOX_WEIGHT_UNIT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ErrorProvider.SetError(Me.CBX_BOX_WEIGHT_UNIT, resources.GetString("CBX_BOX_WEIGHT_UNIT.Error"))
        Me.CBX_BOX_WEIGHT_UNIT.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.CBX_BOX_WEIGHT_UNIT, CType(resources.GetObject("CBX_BOX_WEIGHT_UNIT.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.CBX_BOX_WEIGHT_UNIT, CType(resources.GetObject("CBX_BOX_WEIGHT_UNIT.IconPadding"), Integer))
        Me.CBX_BOX_WEIGHT_UNIT.Items.AddRange(New Object() {resources.GetString("CBX_BOX_WEIGHT_UNIT.Items"), resources.GetString("CBX_BOX_WEIGHT_UNIT.Items1"), resources.GetString("CBX_BOX_WEIGHT_UNIT.Items2"), resources.GetString("CBX_BOX_WEIGHT_UNIT.Items3"), resources.GetString("CBX_BOX_WEIGHT_UNIT.Items4")})
        Me.CBX_BOX_WEIGHT_UNIT.Name = "CBX_BOX_WEIGHT_UNIT"
        '
        'TBX_BOX_VOLWEIGHT
        '
        Me.TBX_BOX_VOLWEIGHT.AccessibleDescription = Nothing
        Me.TBX_BOX_VOLWEIGHT.AccessibleName = Nothing
        resources.ApplyResources(Me.TBX_BOX_VOLWEIGHT, "TBX_BOX_VOLWEIGHT")
        Me.TBX_BOX_VOLWEIGHT.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.TBX_BOX_VOLWEIGHT, resources.GetString("TBX_BOX_VOLWEIGHT.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.TBX_BOX_VOLWEIGHT, CType(resources.GetObject("TBX_BOX_VOLWEIGHT.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TBX_BOX_VOLWEIGHT, CType(resources.GetObject("TBX_BOX_VOLWEIGHT.IconPadding"), Integer))
        Me.TBX_BOX_VOLWEIGHT.Name = "TBX_BOX_VOLWEIGHT"
        '
        'LBL_BOX_VOLWEIGHT_UNIT
        '
        Me.LBL_BOX_VOLWEIGHT_UNIT.AccessibleDescription = Nothing
        Me.LBL_BOX_VOLWEIGHT_UNIT.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_BOX_VOLWEIGHT_UNIT, "LBL_BOX_VOLWEIGHT_UNIT")
        Me.ErrorProvider.SetError(Me.LBL_BOX_VOLWEIGHT_UNIT, resources.GetString("LBL_BOX_VOLWEIGHT_UNIT.Error"))
        Me.LBL_BOX_VOLWEIGHT_UNIT.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.LBL_BOX_VOLWEIGHT_UNIT, CType(resources.GetObject("LBL_BOX_VOLWEIGHT_UNIT.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_BOX_VOLWEIGHT_UNIT, CType(resources.GetObject("LBL_BOX_VOLWEIGHT_UNIT.IconPadding"), Integer))
        Me.LBL_BOX_VOLWEIGHT_UNIT.Name = "LBL_BOX_VOLWEIGHT_UNIT"
        '
        'LBL_BOX_VOLUME_UNIT
        '
        Me.LBL_BOX_VOLUME_UNIT.AccessibleDescription = Nothing
        Me.LBL_BOX_VOLUME_UNIT.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_BOX_VOLUME_UNIT, "LBL_BOX_VOLUME_UNIT")
        Me.ErrorProvider.SetError(Me.LBL_BOX_VOLUME_UNIT, resources.GetString("LBL_BOX_VOLUME_UNIT.Error"))
        Me.LBL_BOX_VOLUME_UNIT.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.LBL_BOX_VOLUME_UNIT, CType(resources.GetObject("LBL_BOX_VOLUME_UNIT.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_BOX_VOLUME_UNIT, CType(resources.GetObject("LBL_BOX_VOLUME_UNIT.IconPadding"), Integer))
        Me.LBL_BOX_VOLUME_UNIT.Name = "LBL_BOX_VOLUME_UNIT"
        '
        'LBL_BOX_DIM_UNIT
        '
        Me.LBL_BOX_DIM_UNIT.AccessibleDescription = Nothing
        Me.LBL_BOX_DIM_UNIT.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_BOX_DIM_UNIT, "LBL_BOX_DIM_UNIT")
        Me.ErrorProvider.SetError(Me.LBL_BOX_DIM_UNIT, resources.GetString("LBL_BOX_DIM_UNIT.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.LBL_BOX_DIM_UNIT, CType(resources.GetObject("LBL_BOX_DIM_UNIT.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_BOX_DIM_UNIT, CType(resources.GetObject("LBL_BOX_DIM_UNIT.IconPadding"), Integer))
        Me.LBL_BOX_DIM_UNIT.Name = "LBL_BOX_DIM_UNIT"
        '
        'LBL_BOX_VOLUME
        '
        Me.LBL_BOX_VOLUME.AccessibleDescription = Nothing
        Me.LBL_BOX_VOLUME.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_BOX_VOLUME, "LBL_BOX_VOLUME")
        Me.ErrorProvider.SetError(Me.LBL_BOX_VOLUME, resources.GetString("LBL_BOX_VOLUME.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.LBL_BOX_VOLUME, CType(resources.GetObject("LBL_BOX_VOLUME.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_BOX_VOLUME, CType(resources.GetObject("LBL_BOX_VOLUME.IconPadding"), Integer))
        Me.LBL_BOX_VOLUME.Name = "LBL_BOX_VOLUME"
        '
        'LBL_BOX_LENGTH
        '
        Me.LBL_BOX_LENGTH.AccessibleDescription = Nothing
        Me.LBL_BOX_LENGTH.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_BOX_LENGTH, "LBL_BOX_LENGTH")
        Me.ErrorProvider.SetError(Me.LBL_BOX_LENGTH, resources.GetString("LBL_BOX_LENGTH.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.LBL_BOX_LENGTH, CType(resources.GetObject("LBL_BOX_LENGTH.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_BOX_LENGTH, CType(resources.GetObject("LBL_BOX_LENGTH.IconPadding"), Integer))
        Me.LBL_BOX_LENGTH.Name = "LBL_BOX_LENGTH"
        '
        'TBX_BOX_LENGTH
        '
        Me.TBX_BOX_LENGTH.AccessibleDescription = Nothing
        Me.TBX_BOX_LENGTH.AccessibleName = Nothing
        resources.ApplyResources(Me.TBX_BOX_LENGTH, "TBX_BOX_LENGTH")
        Me.TBX_BOX_LENGTH.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.TBX_BOX_LENGTH, resources.GetString("TBX_BOX_LENGTH.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.TBX_BOX_LENGTH, CType(resources.GetObject("TBX_BOX_LENGTH.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TBX_BOX_LENGTH, CType(resources.GetObject("TBX_BOX_LENGTH.IconPadding"), Integer))
        Me.TBX_BOX_LENGTH.Name = "TBX_BOX_LENGTH"
        '
        'TBX_BOX_WIDTH
        '
        Me.TBX_BOX_WIDTH.AccessibleDescription = Nothing
        Me.TBX_BOX_WIDTH.AccessibleName = Nothing
        resources.ApplyResources(Me.TBX_BOX_WIDTH, "TBX_BOX_WIDTH")
        Me.TBX_BOX_WIDTH.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.TBX_BOX_WIDTH, resources.GetString("TBX_BOX_WIDTH.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.TBX_BOX_WIDTH, CType(resources.GetObject("TBX_BOX_WIDTH.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TBX_BOX_WIDTH, CType(resources.GetObject("TBX_BOX_WIDTH.IconPadding"), Integer))
        Me.TBX_BOX_WIDTH.Name = "TBX_BOX_WIDTH"
        '
        'TBX_BOX_HEIGHT
        '
        Me.TBX_BOX_HEIGHT.AccessibleDescription = Nothing
        Me.TBX_BOX_HEIGHT.AccessibleName = Nothing
        resources.ApplyResources(Me.TBX_BOX_HEIGHT, "TBX_BOX_HEIGHT")
        Me.TBX_BOX_HEIGHT.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.TBX_BOX_HEIGHT, resources.GetString("TBX_BOX_HEIGHT.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.TBX_BOX_HEIGHT, CType(resources.GetObject("TBX_BOX_HEIGHT.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TBX_BOX_HEIGHT, CType(resources.GetObject("TBX_BOX_HEIGHT.IconPadding"), Integer))
        Me.TBX_BOX_HEIGHT.Name = "TBX_BOX_HEIGHT"
        '
        'TBX_BOX_WEIGHT
        '
        Me.TBX_BOX_WEIGHT.AccessibleDescription = Nothing
        Me.TBX_BOX_WEIGHT.AccessibleName = Nothing
        resources.ApplyResources(Me.TBX_BOX_WEIGHT, "TBX_BOX_WEIGHT")
        Me.TBX_BOX_WEIGHT.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.TBX_BOX_WEIGHT, resources.GetString("TBX_BOX_WEIGHT.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.TBX_BOX_WEIGHT, CType(resources.GetObject("TBX_BOX_WEIGHT.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TBX_BOX_WEIGHT, CType(resources.GetObject("TBX_BOX_WEIGHT.IconPadding"), Integer))
        Me.TBX_BOX_WEIGHT.Name = "TBX_BOX_WEIGHT"
        '
        'GPB_ITEM
        '
        Me.GPB_ITEM.AccessibleDescription = Nothing
        Me.GPB_ITEM.AccessibleName = Nothing
        resources.ApplyResources(Me.GPB_ITEM, "GPB_ITEM")
        Me.GPB_ITEM.BackgroundImage = Nothing
        Me.GPB_ITEM.Controls.Add(Me.TBX_VOLWEIGHT)
        Me.GPB_ITEM.Controls.Add(Me.TBX_HEIGHT)
        Me.GPB_ITEM.Controls.Add(Me.TBX_LENGTH)
        Me.GPB_ITEM.Controls.Add(Me.TBX_WEIGHT)
        Me.GPB_ITEM.Controls.Add(Me.LBL_WEIGHT)
        Me.GPB_ITEM.Controls.Add(Me.LBL_LENGTH)
        Me.GPB_ITEM.Controls.Add(Me.LBL_VOLWEIGHT)
        Me.GPB_ITEM.Controls.Add(Me.LBL_DIM_UNIT)
        Me.GPB_ITEM.Controls.Add(Me.LBL_VOLUME_UNIT)
        Me.GPB_ITEM.Controls.Add(Me.LBL_VOLWEIGHT_UNIT)
        Me.GPB_ITEM.Controls.Add(Me.CBX_WEIGHT_UNIT)
        Me.GPB_ITEM.Controls.Add(Me.CBX_DIM_UNIT)
        Me.GPB_ITEM.Controls.Add(Me.TBX_VOLUME)
        Me.GPB_ITEM.Controls.Add(Me.TBX_WIDTH)
        Me.GPB_ITEM.Controls.Add(Me.LBL_VOLUME)
        Me.ErrorProvider.SetError(Me.GPB_ITEM, resources.GetString("GPB_ITEM.Error"))
        Me.GPB_ITEM.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.GPB_ITEM, CType(resources.GetObject("GPB_ITEM.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
    End Sub

End Class
