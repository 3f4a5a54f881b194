Partial Class FRM_PN
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_PN))
        Dim TipAppearance7 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TipAppearance8 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TipAppearance9 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        '
        'GPB_ITEM
        '
        Me.ErrorProvider.SetIconPadding(Me.GPB_ITEM, CType(resources.GetObject("GPB_ITEM.IconPadding"), Integer))
        Me.GPB_ITEM.Name = "GPB_ITEM"
        Me.GPB_ITEM.TabStop = False
        '
        'TBX_VOLWEIGHT
        '
        Me.TBX_VOLWEIGHT.AccessibleDescription = Nothing
        Me.TBX_VOLWEIGHT.AccessibleName = Nothing
        resources.ApplyResources(Me.TBX_VOLWEIGHT, "TBX_VOLWEIGHT")
        Me.TBX_VOLWEIGHT.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.TBX_VOLWEIGHT, resources.GetString("TBX_VOLWEIGHT.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.TBX_VOLWEIGHT, CType(resources.GetObject("TBX_VOLWEIGHT.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TBX_VOLWEIGHT, CType(resources.GetObject("TBX_VOLWEIGHT.IconPadding"), Integer))
        Me.TBX_VOLWEIGHT.Name = "TBX_VOLWEIGHT"
        '
        'TBX_HEIGHT
        '
        Me.TBX_HEIGHT.AccessibleDescription = Nothing
        Me.TBX_HEIGHT.AccessibleName = Nothing
        resources.ApplyResources(Me.TBX_HEIGHT, "TBX_HEIGHT")
        Me.TBX_HEIGHT.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.TBX_HEIGHT, resources.GetString("TBX_HEIGHT.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.TBX_HEIGHT, CType(resources.GetObject("TBX_HEIGHT.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TBX_HEIGHT, CType(resources.GetObject("TBX_HEIGHT.IconPadding"), Integer))
        Me.TBX_HEIGHT.Name = "TBX_HEIGHT"
        '
        'TBX_LENGTH
        '
        Me.TBX_LENGTH.AccessibleDescription = Nothing
        Me.TBX_LENGTH.AccessibleName = Nothing
        resources.ApplyResources(Me.TBX_LENGTH, "TBX_LENGTH")
        Me.TBX_LENGTH.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.TBX_LENGTH, resources.GetString("TBX_LENGTH.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.TBX_LENGTH, CType(resources.GetObject("TBX_LENGTH.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TBX_LENGTH, CType(resources.GetObject("TBX_LENGTH.IconPadding"), Integer))
        Me.TBX_LENGTH.Name = "TBX_LENGTH"
        '
        'TBX_WEIGHT
        '
        Me.TBX_WEIGHT.AccessibleDescription = Nothing
        Me.TBX_WEIGHT.AccessibleName = Nothing
        resources.ApplyResources(Me.TBX_WEIGHT, "TBX_WEIGHT")
        Me.TBX_WEIGHT.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.TBX_WEIGHT, resources.GetString("TBX_WEIGHT.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.TBX_WEIGHT, CType(resources.GetObject("TBX_WEIGHT.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TBX_WEIGHT, CType(resources.GetObject("TBX_WEIGHT.IconPadding"), Integer))
        Me.TBX_WEIGHT.Name = "TBX_WEIGHT"
        '
        'LBL_WEIGHT
        '
        Me.LBL_WEIGHT.AccessibleDescription = Nothing
        Me.LBL_WEIGHT.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_WEIGHT, "LBL_WEIGHT")
        Me.ErrorProvider.SetError(Me.LBL_WEIGHT, resources.GetString("LBL_WEIGHT.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.LBL_WEIGHT, CType(resources.GetObject("LBL_WEIGHT.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_WEIGHT, CType(resources.GetObject("LBL_WEIGHT.IconPadding"), Integer))
        Me.LBL_WEIGHT.Name = "LBL_WEIGHT"
        '
        'LBL_LENGTH
        '
        Me.LBL_LENGTH.AccessibleDescription = Nothing
        Me.LBL_LENGTH.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_LENGTH, "LBL_LENGTH")
        Me.ErrorProvider.SetError(Me.LBL_LENGTH, resources.GetString("LBL_LENGTH.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.LBL_LENGTH, CType(resources.GetObject("LBL_LENGTH.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_LENGTH, CType(resources.GetObject("LBL_LENGTH.IconPadding"), Integer))
        Me.LBL_LENGTH.Name = "LBL_LENGTH"
        '
        'LBL_VOLWEIGHT
        '
        Me.LBL_VOLWEIGHT.AccessibleDescription = Nothing
        Me.LBL_VOLWEIGHT.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_VOLWEIGHT, "LBL_VOLWEIGHT")
        Me.ErrorProvider.SetError(Me.LBL_VOLWEIGHT, resources.GetString("LBL_VOLWEIGHT.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.LBL_VOLWEIGHT, CType(resources.GetObject("LBL_VOLWEIGHT.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_VOLWEIGHT, CType(resources.GetObject("LBL_VOLWEIGHT.IconPadding"), Integer))
        Me.LBL_VOLWEIGHT.Name = "LBL_VOLWEIGHT"
        '
        'LBL_DIM_UNIT
        '
        Me.LBL_DIM_UNIT.AccessibleDescription = Nothing
        Me.LBL_DIM_UNIT.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_DIM_UNIT, "LBL_DIM_UNIT")
        Me.ErrorProvider.SetError(Me.LBL_DIM_UNIT, resources.GetString("LBL_DIM_UNIT.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.LBL_DIM_UNIT, CType(resources.GetObject("LBL_DIM_UNIT.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_DIM_UNIT, CType(resources.GetObject("LBL_DIM_UNIT.IconPadding"), Integer))
        Me.LBL_DIM_UNIT.Name = "LBL_DIM_UNIT"
        '
        'LBL_VOLUME_UNIT
        '
        Me.LBL_VOLUME_UNIT.AccessibleDescription = Nothing
        Me.LBL_VOLUME_UNIT.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_VOLUME_UNIT, "LBL_VOLUME_UNIT")
        Me.ErrorProvider.SetError(Me.LBL_VOLUME_UNIT, resources.GetString("LBL_VOLUME_UNIT.Error"))
        Me.LBL_VOLUME_UNIT.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.LBL_VOLUME_UNIT, CType(resources.GetObject("LBL_VOLUME_UNIT.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_VOLUME_UNIT, CType(resources.GetObject("LBL_VOLUME_UNIT.IconPadding"), Integer))
        Me.LBL_VOLUME_UNIT.Name = "LBL_VOLUME_UNIT"
        '
        'LBL_VOLWEIGHT_UNIT
        '
        Me.LBL_VOLWEIGHT_UNIT.AccessibleDescription = Nothing
        Me.LBL_VOLWEIGHT_UNIT.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_VOLWEIGHT_UNIT, "LBL_VOLWEIGHT_UNIT")
        Me.ErrorProvider.SetError(Me.LBL_VOLWEIGHT_UNIT, resources.GetString("LBL_VOLWEIGHT_UNIT.Error"))
        Me.LBL_VOLWEIGHT_UNIT.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.LBL_VOLWEIGHT_UNIT, CType(resources.GetObject("LBL_VOLWEIGHT_UNIT.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_VOLWEIGHT_UNIT, CType(resources.GetObject("LBL_VOLWEIGHT_UNIT.IconPadding"), Integer))
        Me.LBL_VOLWEIGHT_UNIT.Name = "LBL_VOLWEIGHT_UNIT"
        '
        'CBX_WEIGHT_UNIT
        '
        Me.CBX_WEIGHT_UNIT.AccessibleDescription = Nothing
        Me.CBX_WEIGHT_UNIT.AccessibleName = Nothing
        resources.ApplyResources(Me.CBX_WEIGHT_UNIT, "CBX_WEIGHT_UNIT")
        Me.CBX_WEIGHT_UNIT.BackgroundImage = Nothing
        Me.CBX_WEIGHT_UNIT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ErrorProvider.SetError(Me.CBX_WEIGHT_UNIT, resources.GetString("CBX_WEIGHT_UNIT.Error"))
        Me.CBX_WEIGHT_UNIT.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.CBX_WEIGHT_UNIT, CType(resources.GetObject("CBX_WEIGHT_UNIT.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.CBX_WEIGHT_UNIT, CType(resources.GetObject("CBX_WEIGHT_UNIT.IconPadding"), Integer))
        Me.CBX_WEIGHT_UNIT.Items.AddRange(New Object() {resources.GetString("CBX_WEIGHT_UNIT.Items"), resources.GetString("CBX_WEIGHT_UNIT.Items1"), resources.GetString("CBX_WEIGHT_UNIT.Items2"), resources.GetString("CBX_WEIGHT_UNIT.Items3"), resources.GetString("CBX_WEIGHT_UNIT.Items4")})
        Me.CBX_WEIGHT_UNIT.Name = "CBX_WEIGHT_UNIT"
        '
        'CBX_DIM_UNIT
        '
        Me.CBX_DIM_UNIT.AccessibleDescription = Nothing
        Me.CBX_DIM_UNIT.AccessibleName = Nothing
        resources.ApplyResources(Me.CBX_DIM_UNIT, "CBX_DIM_UNIT")
        Me.CBX_DIM_UNIT.BackgroundImage = Nothing
        Me.CBX_DIM_UNIT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ErrorProvider.SetError(Me.CBX_DIM_UNIT, resources.GetString("CBX_DIM_UNIT.Error"))
        Me.CBX_DIM_UNIT.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.CBX_DIM_UNIT, CType(resources.GetObject("CBX_DIM_UNIT.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.CBX_DIM_UNIT, CType(resources.GetObject("CBX_DIM_UNIT.IconPadding"), Integer))
        Me.CBX_DIM_UNIT.Items.AddRange(New Object() {resources.GetString("CBX_DIM_UNIT.Items"), resources.GetString("CBX_DIM_UNIT.Items1"), resources.GetString("CBX_DIM_UNIT.Items2"), resources.GetString("CBX_DIM_UNIT.Items3"), resources.GetString("CBX_DIM_UNIT.Items4"), resources.GetString("CBX_DIM_UNIT.Items5"), resources.GetString("CBX_DIM_UNIT.Items6"), resources.GetString("CBX_DIM_UNIT.Items7"), resources.GetString("CBX_DIM_UNIT.Items8")})
        Me.CBX_DIM_UNIT.Name = "CBX_DIM_UNIT"
        '
        'TBX_VOLUME
        '
        Me.TBX_VOLUME.AccessibleDescription = Nothing
        Me.TBX_VOLUME.AccessibleName = Nothing
        resources.ApplyResources(Me.TBX_VOLUME, "TBX_VOLUME")
        Me.TBX_VOLUME.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.TBX_VOLUME, resources.GetString("TBX_VOLUME.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.TBX_VOLUME, CType(resources.GetObject("TBX_VOLUME.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TBX_VOLUME, CType(resources.GetObject("TBX_VOLUME.IconPadding"), Integer))
        Me.TBX_VOLUME.Name = "TBX_VOLUME"
        '
        'TBX_WIDTH
        '
        Me.TBX_WIDTH.AccessibleDescription = Nothing
        Me.TBX_WIDTH.AccessibleName = Nothing
        resources.ApplyResources(Me.TBX_WIDTH, "TBX_WIDTH")
        Me.TBX_WIDTH.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.TBX_WIDTH, resources.GetString("TBX_WIDTH.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.TBX_WIDTH, CType(resources.GetObject("TBX_WIDTH.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TBX_WIDTH, CType(resources.GetObject("TBX_WIDTH.IconPadding"), Integer))
        Me.TBX_WIDTH.Name = "TBX_WIDTH"
        '
        'LBL_VOLUME
        '
        Me.LBL_VOLUME.AccessibleDescription = Nothing
        Me.LBL_VOLUME.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_VOLUME, "LBL_VOLUME")
        Me.ErrorProvider.SetError(Me.LBL_VOLUME, resources.GetString("LBL_VOLUME.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.LBL_VOLUME, CType(resources.GetObject("LBL_VOLUME.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_VOLUME, CType(resources.GetObject("LBL_VOLUME.IconPadding"), Integer))
        Me.LBL_VOLUME.Name = "LBL_VOLUME"
        '
        'TAB_UOM
        '
        Me.TAB_UOM.AccessibleDescription = Nothing
        Me.TAB_UOM.AccessibleName = Nothing
        resources.ApplyResources(Me.TAB_UOM, "TAB_UOM")
        Me.TAB_UOM.BackgroundImage = Nothing
        Me.TAB_UOM.Controls.Add(Me.BTN_CONVERTUOMBASE)
        Me.TAB_UOM.Controls.Add(Me.BTN_SAVEREFRESHVENDORS)
        Me.TAB_UOM.Controls.Add(Me.FPS_UOM)
        Me.TAB_UOM.Controls.Add(Me.CHB_UNITCANBESPLIT)
        Me.TAB_UOM.Controls.Add(Me.Label1)
        Me.TAB_UOM.Controls.Add(Me.BTN_BASEUOM)
        Me.TAB_UOM.Controls.Add(Me.TBX_BASEUOM)
        Me.TAB_UOM.Controls.Add(Me.LBL_BASEUNIT)
        Me.TAB_UOM.Controls.Add(Me.CHB_UNITCANBECOMBINED)
        Me.TAB_UOM.Controls.Add(Me.CHB_SPLITGENERATESUBPN)
        Me.TAB_UOM.Font = Nothing
        Me.TAB_UOM.Name = "TAB_UOM"
        Me.TAB_UOM.UseVisualStyleBackColor = True
        '
        'BTN_CONVERTUOMBASE
        '
        Me.BTN_CONVERTUOMBASE.AccessibleDescription = Nothing
        Me.BTN_CONVERTUOMBASE.AccessibleName = Nothing
        resources.ApplyResources(Me.BTN_CONVERTUOMBASE, "BTN_CONVERTUOMBASE")
        Me.BTN_CONVERTUOMBASE.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.BTN_CONVERTUOMBASE, resources.GetString("BTN_CONVERTUOMBASE.Error"))
        Me.BTN_CONVERTUOMBASE.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.BTN_CONVERTUOMBASE, CType(resources.GetObject("BTN_CONVERTUOMBASE.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.BTN_CONVERTUOMBASE, CType(resources.GetObject("BTN_CONVERTUOMBASE.IconPadding"), Integer))
        Me.BTN_CONVERTUOMBASE.Name = "BTN_CONVERTUOMBASE"
        '
        'BTN_SAVEREFRESHVENDORS
        '
        Me.BTN_SAVEREFRESHVENDORS.AccessibleDescription = Nothing
        Me.BTN_SAVEREFRESHVENDORS.AccessibleName = Nothing
        resources.ApplyResources(Me.BTN_SAVEREFRESHVENDORS, "BTN_SAVEREFRESHVENDORS")
        Me.BTN_SAVEREFRESHVENDORS.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.BTN_SAVEREFRESHVENDORS, resources.GetString("BTN_SAVEREFRESHVENDORS.Error"))
        Me.BTN_SAVEREFRESHVENDORS.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.BTN_SAVEREFRESHVENDORS, CType(resources.GetObject("BTN_SAVEREFRESHVENDORS.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.BTN_SAVEREFRESHVENDORS, CType(resources.GetObject("BTN_SAVEREFRESHVENDORS.IconPadding"), Integer))
        Me.BTN_SAVEREFRESHVENDORS.Name = "BTN_SAVEREFRESHVENDORS"
        '
        'FPS_UOM
        '
        Me.FPS_UOM.AccessibleDescription = Nothing
        Me.FPS_UOM.AccessibleName = Nothing
        resources.ApplyResources(Me.FPS_UOM, "FPS_UOM")
        Me.FPS_UOM.BackgroundImage = Nothing
        Me.FPS_UOM.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_UOM.ContextMenu = Me.CTXMNU_UOM
        Me.ErrorProvider.SetError(Me.FPS_UOM, resources.GetString("FPS_UOM.Error"))
        Me.FPS_UOM.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.FPS_UOM, CType(resources.GetObject("FPS_UOM.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.FPS_UOM, CType(resources.GetObject("FPS_UOM.IconPadding"), Integer))
        Me.FPS_UOM.Name = "FPS_UOM"
        Me.FPS_UOM.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_UOM.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_UOM_Sheet1})
        TipAppearance7.BackColor = System.Drawing.SystemColors.Info
        TipAppearance7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        TipAppearance7.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_UOM.TextTipAppearance = TipAppearance7
        '
        'CTXMNU_UOM
        '
        Me.CTXMNU_UOM.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_UOM_ADD, Me.CTXMNU_UOM_REMOVE})
        resources.ApplyResources(Me.CTXMNU_UOM, "CTXMNU_UOM")
        '
        'CTXMNU_UOM_ADD
        '
        Me.MenuExtender2.SetDrawMenu(Me.CTXMNU_UOM_ADD, True)
        resources.ApplyResources(Me.CTXMNU_UOM_ADD, "CTXMNU_UOM_ADD")
        Me.CTXMNU_UOM_ADD.Index = 0
        Me.CTXMNU_UOM_ADD.OwnerDraw = True
        Me.MenuExtender2.SetTag(Me.CTXMNU_UOM_ADD, Nothing)
        '
        'CTXMNU_UOM_REMOVE
        '
        Me.MenuExtender2.SetDrawMenu(Me.CTXMNU_UOM_REMOVE, True)
        resources.ApplyResources(Me.CTXMNU_UOM_REMOVE, "CTXMNU_UOM_REMOVE")
        Me.CTXMNU_UOM_REMOVE.Index = 1
        Me.CTXMNU_UOM_REMOVE.OwnerDraw = True
        Me.MenuExtender2.SetTag(Me.CTXMNU_UOM_REMOVE, Nothing)
        '
        'FPS_UOM_Sheet1
        '
        Me.FPS_UOM_Sheet1.Reset()
        Me.FPS_UOM_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_UOM_Sheet1.SheetName = "Sheet1"
        Me.FPS_UOM_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'CHB_UNITCANBESPLIT
        '
        Me.CHB_UNITCANBESPLIT.AccessibleDescription = Nothing
        Me.CHB_UNITCANBESPLIT.AccessibleName = Nothing
        resources.ApplyResources(Me.CHB_UNITCANBESPLIT, "CHB_UNITCANBESPLIT")
        Me.CHB_UNITCANBESPLIT.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.CHB_UNITCANBESPLIT, resources.GetString("CHB_UNITCANBESPLIT.Error"))
        Me.CHB_UNITCANBESPLIT.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.CHB_UNITCANBESPLIT, CType(resources.GetObject("CHB_UNITCANBESPLIT.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.CHB_UNITCANBESPLIT, CType(resources.GetObject("CHB_UNITCANBESPLIT.IconPadding"), Integer))
        Me.CHB_UNITCANBESPLIT.Name = "CHB_UNITCANBESPLIT"
        '
        'Label1
        '
        Me.Label1.AccessibleDescription = Nothing
        Me.Label1.AccessibleName = Nothing
        resources.ApplyResources(Me.Label1, "Label1")
        Me.ErrorProvider.SetError(Me.Label1, resources.GetString("Label1.Error"))
        Me.Label1.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.Label1, CType(resources.GetObject("Label1.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.Label1, CType(resources.GetObject("Label1.IconPadding"), Integer))
        Me.Label1.Name = "Label1"
        '
        'BTN_BASEUOM
        '
        Me.BTN_BASEUOM.AccessibleDescription = Nothing
        Me.BTN_BASEUOM.AccessibleName = Nothing
        resources.ApplyResources(Me.BTN_BASEUOM, "BTN_BASEUOM")
        Me.BTN_BASEUOM.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.BTN_BASEUOM, resources.GetString("BTN_BASEUOM.Error"))
        Me.BTN_BASEUOM.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.BTN_BASEUOM, CType(resources.GetObject("BTN_BASEUOM.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.BTN_BASEUOM, CType(resources.GetObject("BTN_BASEUOM.IconPadding"), Integer))
        Me.BTN_BASEUOM.Name = "BTN_BASEUOM"
        '
        'TBX_BASEUOM
        '
        Me.TBX_BASEUOM.AccessibleDescription = Nothing
        Me.TBX_BASEUOM.AccessibleName = Nothing
        resources.ApplyResources(Me.TBX_BASEUOM, "TBX_BASEUOM")
        Me.TBX_BASEUOM.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.TBX_BASEUOM, resources.GetString("TBX_BASEUOM.Error"))
        Me.TBX_BASEUOM.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.TBX_BASEUOM, CType(resources.GetObject("TBX_BASEUOM.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TBX_BASEUOM, CType(resources.GetObject("TBX_BASEUOM.IconPadding"), Integer))
        Me.TBX_BASEUOM.Name = "TBX_BASEUOM"
        '
        'LBL_BASEUNIT
        '
        Me.LBL_BASEUNIT.AccessibleDescription = Nothing
        Me.LBL_BASEUNIT.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_BASEUNIT, "LBL_BASEUNIT")
        Me.ErrorProvider.SetError(Me.LBL_BASEUNIT, resources.GetString("LBL_BASEUNIT.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.LBL_BASEUNIT, CType(resources.GetObject("LBL_BASEUNIT.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_BASEUNIT, CType(resources.GetObject("LBL_BASEUNIT.IconPadding"), Integer))
        Me.LBL_BASEUNIT.Name = "LBL_BASEUNIT"
        '
        'CHB_UNITCANBECOMBINED
        '
        Me.CHB_UNITCANBECOMBINED.AccessibleDescription = Nothing
        Me.CHB_UNITCANBECOMBINED.AccessibleName = Nothing
        resources.ApplyResources(Me.CHB_UNITCANBECOMBINED, "CHB_UNITCANBECOMBINED")
        Me.CHB_UNITCANBECOMBINED.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.CHB_UNITCANBECOMBINED, resources.GetString("CHB_UNITCANBECOMBINED.Error"))
        Me.CHB_UNITCANBECOMBINED.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.CHB_UNITCANBECOMBINED, CType(resources.GetObject("CHB_UNITCANBECOMBINED.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.CHB_UNITCANBECOMBINED, CType(resources.GetObject("CHB_UNITCANBECOMBINED.IconPadding"), Integer))
        Me.CHB_UNITCANBECOMBINED.Name = "CHB_UNITCANBECOMBINED"
        '
        'CHB_SPLITGENERATESUBPN
        '
        Me.CHB_SPLITGENERATESUBPN.AccessibleDescription = Nothing
        Me.CHB_SPLITGENERATESUBPN.AccessibleName = Nothing
        resources.ApplyResources(Me.CHB_SPLITGENERATESUBPN, "CHB_SPLITGENERATESUBPN")
        Me.CHB_SPLITGENERATESUBPN.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.CHB_SPLITGENERATESUBPN, resources.GetString("CHB_SPLITGENERATESUBPN.Error"))
        Me.CHB_SPLITGENERATESUBPN.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.CHB_SPLITGENERATESUBPN, CType(resources.GetObject("CHB_SPLITGENERATESUBPN.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.CHB_SPLITGENERATESUBPN, CType(resources.GetObject("CHB_SPLITGENERATESUBPN.IconPadding"), Integer))
        Me.CHB_SPLITGENERATESUBPN.Name = "CHB_SPLITGENERATESUBPN"
        '
        'TAB_KIT
        '
        Me.TAB_KIT.AccessibleDescription = Nothing
        Me.TAB_KIT.AccessibleName = Nothing
        resources.ApplyResources(Me.TAB_KIT, "TAB_KIT")
        Me.TAB_KIT.BackgroundImage = Nothing
        Me.TAB_KIT.Controls.Add(Me.FPS_KIT)
        Me.TAB_KIT.Controls.Add(Me.FPS_KIT_FILTRE)
        Me.TAB_KIT.Font = Nothing
        Me.TAB_KIT.Name = "TAB_KIT"
        Me.TAB_KIT.UseVisualStyleBackColor = True
        '
        'FPS_KIT
        '
        Me.FPS_KIT.AccessibleDescription = Nothing
        Me.FPS_KIT.AccessibleName = Nothing
        resources.ApplyResources(Me.FPS_KIT, "FPS_KIT")
        Me.FPS_KIT.BackgroundImage = Nothing
        Me.FPS_KIT.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_KIT.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_KIT.ContextMenu = Me.CTXMNU_KIT
        Me.ErrorProvider.SetError(Me.FPS_KIT, resources.GetString("FPS_KIT.Error"))
        Me.FPS_KIT.Font = Nothing
        Me.FPS_KIT.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.ErrorProvider.SetIconAlignment(Me.FPS_KIT, CType(resources.GetObject("FPS_KIT.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.FPS_KIT, CType(resources.GetObject("FPS_KIT.IconPadding"), Integer))
        Me.FPS_KIT.Name = "FPS_KIT"
        Me.FPS_KIT.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_KIT.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_KIT_Sheet1})
        TipAppearance8.BackColor = System.Drawing.SystemColors.Info
        TipAppearance8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        TipAppearance8.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_KIT.TextTipAppearance = TipAppearance8
        Me.FPS_KIT.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'CTXMNU_KIT
        '
        Me.CTXMNU_KIT.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_KIT_VIEW, Me.CTXMNU_KIT_ADD, Me.CTXMNU_KIT_NEW, Me.CTXMNU_KIT_REMOVE, Me.CTXMNU_KIT_DISPLAYALL, Me.MenuItem1, Me.CTXMNU_KIT_RANG_UP, Me.CTXMNU_KIT_RANG_DOWN})
        resources.ApplyResources(Me.CTXMNU_KIT, "CTXMNU_KIT")
        '
        'CTXMNU_KIT_VIEW
        '
        Me.MenuExtender2.SetDrawMenu(Me.CTXMNU_KIT_VIEW, True)
        resources.ApplyResources(Me.CTXMNU_KIT_VIEW, "CTXMNU_KIT_VIEW")
        Me.CTXMNU_KIT_VIEW.Index = 0
        Me.CTXMNU_KIT_VIEW.OwnerDraw = True
        Me.MenuExtender2.SetTag(Me.CTXMNU_KIT_VIEW, Nothing)
        '
        'CTXMNU_KIT_ADD
        '
        Me.MenuExtender2.SetDrawMenu(Me.CTXMNU_KIT_ADD, True)
        resources.ApplyResources(Me.CTXMNU_KIT_ADD, "CTXMNU_KIT_ADD")
        Me.CTXMNU_KIT_ADD.Index = 1
        Me.CTXMNU_KIT_ADD.OwnerDraw = True
        Me.MenuExtender2.SetTag(Me.CTXMNU_KIT_ADD, Nothing)
        '
        'CTXMNU_KIT_NEW
        '
        Me.MenuExtender2.SetDrawMenu(Me.CTXMNU_KIT_NEW, True)
        resources.ApplyResources(Me.CTXMNU_KIT_NEW, "CTXMNU_KIT_NEW")
        Me.CTXMNU_KIT_NEW.Index = 2
        Me.CTXMNU_KIT_NEW.OwnerDraw = True
        Me.MenuExtender2.SetTag(Me.CTXMNU_KIT_NEW, Nothing)
        '
        'CTXMNU_KIT_REMOVE
        '
        Me.MenuExtender2.SetDrawMenu(Me.CTXMNU_KIT_REMOVE, True)
        resources.ApplyResources(Me.CTXMNU_KIT_REMOVE, "CTXMNU_KIT_REMOVE")
        Me.CTXMNU_KIT_REMOVE.Index = 3
        Me.CTXMNU_KIT_REMOVE.OwnerDraw = True
        Me.MenuExtender2.SetTag(Me.CTXMNU_KIT_REMOVE, Nothing)
        '
        'CTXMNU_KIT_DISPLAYALL
        '
        Me.MenuExtender2.SetDrawMenu(Me.CTXMNU_KIT_DISPLAYALL, True)
        resources.ApplyResources(Me.CTXMNU_KIT_DISPLAYALL, "CTXMNU_KIT_DISPLAYALL")
        Me.CTXMNU_KIT_DISPLAYALL.Index = 4
        Me.CTXMNU_KIT_DISPLAYALL.OwnerDraw = True
        Me.MenuExtender2.SetTag(Me.CTXMNU_KIT_DISPLAYALL, Nothing)
        '
        'MenuItem1
        '
        Me.MenuExtender2.SetDrawMenu(Me.MenuItem1, True)
        resources.ApplyResources(Me.MenuItem1, "MenuItem1")
        Me.MenuItem1.Index = 5
        Me.MenuItem1.OwnerDraw = True
        Me.MenuExtender2.SetTag(Me.MenuItem1, Nothing)
        '
        'CTXMNU_KIT_RANG_UP
        '
        Me.MenuExtender2.SetDrawMenu(Me.CTXMNU_KIT_RANG_UP, True)
        resources.ApplyResources(Me.CTXMNU_KIT_RANG_UP, "CTXMNU_KIT_RANG_UP")
        Me.MenuExtender2.SetImage(Me.CTXMNU_KIT_RANG_UP, CType(resources.GetObject("CTXMNU_KIT_RANG_UP.Image"), System.Drawing.Image))
        Me.CTXMNU_KIT_RANG_UP.Index = 6
        Me.CTXMNU_KIT_RANG_UP.OwnerDraw = True
        Me.MenuExtender2.SetTag(Me.CTXMNU_KIT_RANG_UP, Nothing)
        '
        'CTXMNU_KIT_RANG_DOWN
        '
        Me.MenuExtender2.SetDrawMenu(Me.CTXMNU_KIT_RANG_DOWN, True)
        resources.ApplyResources(Me.CTXMNU_KIT_RANG_DOWN, "CTXMNU_KIT_RANG_DOWN")
        Me.MenuExtender2.SetImage(Me.CTXMNU_KIT_RANG_DOWN, CType(resources.GetObject("CTXMNU_KIT_RANG_DOWN.Image"), System.Drawing.Image))
        Me.CTXMNU_KIT_RANG_DOWN.Index = 7
        Me.CTXMNU_KIT_RANG_DOWN.OwnerDraw = True
        Me.MenuExtender2.SetTag(Me.CTXMNU_KIT_RANG_DOWN, Nothing)
        '
        'FPS_KIT_Sheet1
        '
        Me.FPS_KIT_Sheet1.Reset()
        Me.FPS_KIT_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_KIT_Sheet1.SheetName = "Sheet1"
        Me.FPS_KIT_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FPS_KIT_FILTRE
        '
        Me.FPS_KIT_FILTRE.AccessibleDescription = Nothing
        Me.FPS_KIT_FILTRE.AccessibleName = Nothing
        resources.ApplyResources(Me.FPS_KIT_FILTRE, "FPS_KIT_FILTRE")
        Me.FPS_KIT_FILTRE.BackgroundImage = Nothing
        Me.FPS_KIT_FILTRE.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_KIT_FILTRE.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.ErrorProvider.SetError(Me.FPS_KIT_FILTRE, resources.GetString("FPS_KIT_FILTRE.Error"))
        Me.FPS_KIT_FILTRE.Font = Nothing
        Me.FPS_KIT_FILTRE.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.ErrorProvider.SetIconAlignment(Me.FPS_KIT_FILTRE, CType(resources.GetObject("FPS_KIT_FILTRE.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.FPS_KIT_FILTRE, CType(resources.GetObject("FPS_KIT_FILTRE.IconPadding"), Integer))
        Me.FPS_KIT_FILTRE.Name = "FPS_KIT_FILTRE"
        Me.FPS_KIT_FILTRE.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_KIT_FILTRE.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_KIT_FILTRE_Sheet1})
        TipAppearance9.BackColor = System.Drawing.SystemColors.Info
        TipAppearance9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        TipAppearance9.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_KIT_FILTRE.TextTipAppearance = TipAppearance9
        Me.FPS_KIT_FILTRE.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'FPS_KIT_FILTRE_Sheet1
        '
        Me.FPS_KIT_FILTRE_Sheet1.Reset()
        Me.FPS_KIT_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_KIT_FILTRE_Sheet1.SheetName = "Sheet1"
        Me.FPS_KIT_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TAB_POTENTIALS
        '
        Me.TAB_POTENTIALS.AccessibleDescription = Nothing
        Me.TAB_POTENTIALS.AccessibleName = Nothing
        resources.ApplyResources(Me.TAB_POTENTIALS, "TAB_POTENTIALS")
        Me.TAB_POTENTIALS.BackgroundImage = Nothing
        Me.TAB_POTENTIALS.Controls.Add(Me.CBX_NEW)
        Me.TAB_POTENTIALS.Controls.Add(Me.RTB_POTENTIALS_COMMENT)
        Me.TAB_POTENTIALS.Controls.Add(Me.LBL_NEW)
        Me.TAB_POTENTIALS.Controls.Add(Me.TBX_NEW)
        Me.TAB_POTENTIALS.Controls.Add(Me.TBX_OVERHAULED)
        Me.TAB_POTENTIALS.Controls.Add(Me.LBL_OVERHAULED)
        Me.TAB_POTENTIALS.Controls.Add(Me.LBL_INSPECTION)
        Me.TAB_POTENTIALS.Controls.Add(Me.TBX_INSPECTION)
        Me.TAB_POTENTIALS.Controls.Add(Me.TBX_MAINTENANCE)
        Me.TAB_POTENTIALS.Controls.Add(Me.LBL_MAINTENANCE)
        Me.TAB_POTENTIALS.Controls.Add(Me.LBL_POTENTIALS_COMMENT)
        Me.TAB_POTENTIALS.Controls.Add(Me.CBX_OVERHAULED)
        Me.TAB_POTENTIALS.Controls.Add(Me.CBX_INSPECTION)
        Me.TAB_POTENTIALS.Controls.Add(Me.CBX_MAINTENANCE)
        Me.TAB_POTENTIALS.Font = Nothing
        Me.TAB_POTENTIALS.Name = "TAB_POTENTIALS"
        Me.TAB_POTENTIALS.UseVisualStyleBackColor = True
        '
        'CBX_NEW
        '
        Me.CBX_NEW.AccessibleDescription = Nothing
        Me.CBX_NEW.AccessibleName = Nothing
        resources.ApplyResources(Me.CBX_NEW, "CBX_NEW")
        Me.CBX_NEW.BackgroundImage = Nothing
        Me.CBX_NEW.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ErrorProvider.SetError(Me.CBX_NEW, resources.GetString("CBX_NEW.Error"))
        Me.CBX_NEW.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.CBX_NEW, CType(resources.GetObject("CBX_NEW.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.CBX_NEW, CType(resources.GetObject("CBX_NEW.IconPadding"), Integer))
        Me.CBX_NEW.Name = "CBX_NEW"
        '
        'RTB_POTENTIALS_COMMENT
        '
        Me.RTB_POTENTIALS_COMMENT.AccessibleDescription = Nothing
        Me.RTB_POTENTIALS_COMMENT.AccessibleName = Nothing
        resources.ApplyResources(Me.RTB_POTENTIALS_COMMENT, "RTB_POTENTIALS_COMMENT")
        Me.RTB_POTENTIALS_COMMENT.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.RTB_POTENTIALS_COMMENT, resources.GetString("RTB_POTENTIALS_COMMENT.Error"))
        Me.RTB_POTENTIALS_COMMENT.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.RTB_POTENTIALS_COMMENT, CType(resources.GetObject("RTB_POTENTIALS_COMMENT.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.RTB_POTENTIALS_COMMENT, CType(resources.GetObject("RTB_POTENTIALS_COMMENT.IconPadding"), Integer))
        Me.RTB_POTENTIALS_COMMENT.Name = "RTB_POTENTIALS_COMMENT"
        '
        'TBX_NEW
        '
        Me.TBX_NEW.AccessibleDescription = Nothing
        Me.TBX_NEW.AccessibleName = Nothing
        resources.ApplyResources(Me.TBX_NEW, "TBX_NEW")
        Me.TBX_NEW.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.TBX_NEW, resources.GetString("TBX_NEW.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.TBX_NEW, CType(resources.GetObject("TBX_NEW.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TBX_NEW, CType(resources.GetObject("TBX_NEW.IconPadding"), Integer))
        Me.TBX_NEW.Name = "TBX_NEW"
        '
        'TBX_OVERHAULED
        '
        Me.TBX_OVERHAULED.AccessibleDescription = Nothing
        Me.TBX_OVERHAULED.AccessibleName = Nothing
        resources.ApplyResources(Me.TBX_OVERHAULED, "TBX_OVERHAULED")
        Me.TBX_OVERHAULED.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.TBX_OVERHAULED, resources.GetString("TBX_OVERHAULED.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.TBX_OVERHAULED, CType(resources.GetObject("TBX_OVERHAULED.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TBX_OVERHAULED, CType(resources.GetObject("TBX_OVERHAULED.IconPadding"), Integer))
        Me.TBX_OVERHAULED.Name = "TBX_OVERHAULED"
        '
        'TBX_INSPECTION
        '
        Me.TBX_INSPECTION.AccessibleDescription = Nothing
        Me.TBX_INSPECTION.AccessibleName = Nothing
        resources.ApplyResources(Me.TBX_INSPECTION, "TBX_INSPECTION")
        Me.TBX_INSPECTION.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.TBX_INSPECTION, resources.GetString("TBX_INSPECTION.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.TBX_INSPECTION, CType(resources.GetObject("TBX_INSPECTION.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TBX_INSPECTION, CType(resources.GetObject("TBX_INSPECTION.IconPadding"), Integer))
        Me.TBX_INSPECTION.Name = "TBX_INSPECTION"
        '
        'TBX_MAINTENANCE
        '
        Me.TBX_MAINTENANCE.AccessibleDescription = Nothing
        Me.TBX_MAINTENANCE.AccessibleName = Nothing
        resources.ApplyResources(Me.TBX_MAINTENANCE, "TBX_MAINTENANCE")
        Me.TBX_MAINTENANCE.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.TBX_MAINTENANCE, resources.GetString("TBX_MAINTENANCE.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.TBX_MAINTENANCE, CType(resources.GetObject("TBX_MAINTENANCE.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TBX_MAINTENANCE, CType(resources.GetObject("TBX_MAINTENANCE.IconPadding"), Integer))
        Me.TBX_MAINTENANCE.Name = "TBX_MAINTENANCE"
        '
        'CBX_OVERHAULED
        '
        Me.CBX_OVERHAULED.AccessibleDescription = Nothing
        Me.CBX_OVERHAULED.AccessibleName = Nothing
        resources.ApplyResources(Me.CBX_OVERHAULED, "CBX_OVERHAULED")
        Me.CBX_OVERHAULED.BackgroundImage = Nothing
        Me.CBX_OVERHAULED.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ErrorProvider.SetError(Me.CBX_OVERHAULED, resources.GetString("CBX_OVERHAULED.Error"))
        Me.CBX_OVERHAULED.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.CBX_OVERHAULED, CType(resources.GetObject("CBX_OVERHAULED.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.CBX_OVERHAULED, CType(resources.GetObject("CBX_OVERHAULED.IconPadding"), Integer))
        Me.CBX_OVERHAULED.Name = "CBX_OVERHAULED"
        '
        'CBX_INSPECTION
        '
        Me.CBX_INSPECTION.AccessibleDescription = Nothing
        Me.CBX_INSPECTION.AccessibleName = Nothing
        resources.ApplyResources(Me.CBX_INSPECTION, "CBX_INSPECTION")
        Me.CBX_INSPECTION.BackgroundImage = Nothing
        Me.CBX_INSPECTION.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ErrorProvider.SetError(Me.CBX_INSPECTION, resources.GetString("CBX_INSPECTION.Error"))
        Me.CBX_INSPECTION.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.CBX_INSPECTION, CType(resources.GetObject("CBX_INSPECTION.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.CBX_INSPECTION, CType(resources.GetObject("CBX_INSPECTION.IconPadding"), Integer))
        Me.CBX_INSPECTION.Name = "CBX_INSPECTION"
        '
        'CBX_MAINTENANCE
        '
        Me.CBX_MAINTENANCE.AccessibleDescription = Nothing
        Me.CBX_MAINTENANCE.AccessibleName = Nothing
        resources.ApplyResources(Me.CBX_MAINTENANCE, "CBX_MAINTENANCE")
        Me.CBX_MAINTENANCE.BackgroundImage = Nothing
        Me.CBX_MAINTENANCE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ErrorProvider.SetError(Me.CBX_MAINTENANCE, resources.GetString("CBX_MAINTENANCE.Error"))
        Me.CBX_MAINTENANCE.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.CBX_MAINTENANCE, CType(resources.GetObject("CBX_MAINTENANCE.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.CBX_MAINTENANCE, CType(resources.GetObject("CBX_MAINTENANCE.IconPadding"), Integer))
        Me.CBX_MAINTENANCE.Name = "CBX_MAINTENANCE"
        '
        'TAB_OTHERDATA
        '
        Me.TAB_OTHERDATA.AccessibleDescription = Nothing
        Me.TAB_OTHERDATA.AccessibleName = Nothing
        resources.ApplyResources(Me.TAB_OTHERDATA, "TAB_OTHERDATA")
        Me.TAB_OTHERDATA.BackgroundImage = Nothing
        Me.TAB_OTHERDATA.Controls.Add(Me.BTN_IMPORTLICENCE)
        Me.TAB_OTHERDATA.Controls.Add(Me.TBX_IMPORTLICENCE)
        Me.TAB_OTHERDATA.Controls.Add(Me.BTN_CUSTOMTARIFFHEADING)
        Me.TAB_OTHERDATA.Controls.Add(Me.TBX_CUSTOMTARIFFHEADING)
        Me.TAB_OTHERDATA.Controls.Add(Me.BTN_DOCUMENTATION)
        Me.TAB_OTHERDATA.Controls.Add(Me.TBX_DOCUMENTATION)
        Me.TAB_OTHERDATA.Controls.Add(Me.BTN_OTHERSPEC)
        Me.TAB_OTHERDATA.Controls.Add(Me.TBX_OTHERSPEC)
        Me.TAB_OTHERDATA.Controls.Add(Me.BTN_NATOSPEC)
        Me.TAB_OTHERDATA.Controls.Add(Me.TBX_NATOSPEC)
        Me.TAB_OTHERDATA.Controls.Add(Me.BTN_MILSPEC)
        Me.TAB_OTHERDATA.Controls.Add(Me.TBX_MILSPEC)
        Me.TAB_OTHERDATA.Controls.Add(Me.LBL_OTHERSPEC)
        Me.TAB_OTHERDATA.Controls.Add(Me.LBL_IMPORTLICENCE)
        Me.TAB_OTHERDATA.Controls.Add(Me.LBL_DOCNUMBER)
        Me.TAB_OTHERDATA.Controls.Add(Me.TBX_DOCNUMBER)
        Me.TAB_OTHERDATA.Controls.Add(Me.LBL_DOCUMENTATION)
        Me.TAB_OTHERDATA.Controls.Add(Me.LBL_CUSTOMTARIFFHEADING)
        Me.TAB_OTHERDATA.Controls.Add(Me.LBL_NATOSPEC)
        Me.TAB_OTHERDATA.Controls.Add(Me.LBL_MILSPEC)
        Me.TAB_OTHERDATA.Font = Nothing
        Me.TAB_OTHERDATA.Name = "TAB_OTHERDATA"
        Me.TAB_OTHERDATA.UseVisualStyleBackColor = True
        '
        'BTN_IMPORTLICENCE
        '
        Me.BTN_IMPORTLICENCE.AccessibleDescription = Nothing
        Me.BTN_IMPORTLICENCE.AccessibleName = Nothing
        resources.ApplyResources(Me.BTN_IMPORTLICENCE, "BTN_IMPORTLICENCE")
        Me.BTN_IMPORTLICENCE.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.BTN_IMPORTLICENCE, resources.GetString("BTN_IMPORTLICENCE.Error"))
        Me.BTN_IMPORTLICENCE.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.BTN_IMPORTLICENCE, CType(resources.GetObject("BTN_IMPORTLICENCE.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.BTN_IMPORTLICENCE, CType(resources.GetObject("BTN_IMPORTLICENCE.IconPadding"), Integer))
        Me.BTN_IMPORTLICENCE.Name = "BTN_IMPORTLICENCE"
        '
        'TBX_IMPORTLICENCE
        '
        Me.TBX_IMPORTLICENCE.AccessibleDescription = Nothing
        Me.TBX_IMPORTLICENCE.AccessibleName = Nothing
        resources.ApplyResources(Me.TBX_IMPORTLICENCE, "TBX_IMPORTLICENCE")
        Me.TBX_IMPORTLICENCE.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.TBX_IMPORTLICENCE, resources.GetString("TBX_IMPORTLICENCE.Error"))
        Me.TBX_IMPORTLICENCE.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.TBX_IMPORTLICENCE, CType(resources.GetObject("TBX_IMPORTLICENCE.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TBX_IMPORTLICENCE, CType(resources.GetObject("TBX_IMPORTLICENCE.IconPadding"), Integer))
        Me.TBX_IMPORTLICENCE.Name = "TBX_IMPORTLICENCE"
        '
        'BTN_CUSTOMTARIFFHEADING
        '
        Me.BTN_CUSTOMTARIFFHEADING.AccessibleDescription = Nothing
        Me.BTN_CUSTOMTARIFFHEADING.AccessibleName = Nothing
        resources.ApplyResources(Me.BTN_CUSTOMTARIFFHEADING, "BTN_CUSTOMTARIFFHEADING")
        Me.BTN_CUSTOMTARIFFHEADING.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.BTN_CUSTOMTARIFFHEADING, resources.GetString("BTN_CUSTOMTARIFFHEADING.Error"))
        Me.BTN_CUSTOMTARIFFHEADING.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.BTN_CUSTOMTARIFFHEADING, CType(resources.GetObject("BTN_CUSTOMTARIFFHEADING.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.BTN_CUSTOMTARIFFHEADING, CType(resources.GetObject("BTN_CUSTOMTARIFFHEADING.IconPadding"), Integer))
        Me.BTN_CUSTOMTARIFFHEADING.Name = "BTN_CUSTOMTARIFFHEADING"
        '
        'TBX_CUSTOMTARIFFHEADING
        '
        Me.TBX_CUSTOMTARIFFHEADING.AccessibleDescription = Nothing
        Me.TBX_CUSTOMTARIFFHEADING.AccessibleName = Nothing
        resources.ApplyResources(Me.TBX_CUSTOMTARIFFHEADING, "TBX_CUSTOMTARIFFHEADING")
        Me.TBX_CUSTOMTARIFFHEADING.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.TBX_CUSTOMTARIFFHEADING, resources.GetString("TBX_CUSTOMTARIFFHEADING.Error"))
        Me.TBX_CUSTOMTARIFFHEADING.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.TBX_CUSTOMTARIFFHEADING, CType(resources.GetObject("TBX_CUSTOMTARIFFHEADING.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TBX_CUSTOMTARIFFHEADING, CType(resources.GetObject("TBX_CUSTOMTARIFFHEADING.IconPadding"), Integer))
        Me.TBX_CUSTOMTARIFFHEADING.Name = "TBX_CUSTOMTARIFFHEADING"
        '
        'BTN_DOCUMENTATION
        '
        Me.BTN_DOCUMENTATION.AccessibleDescription = Nothing
    End Sub

End Class
