#Region "Imports"
Imports System
Imports System.Data.OleDb
Imports System.Drawing.Color
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Data
Imports System.Math
Imports System.Xml.Serialization
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Imports TalvoVia
Imports SPM_Core.TYPE_MANAGER
Imports SPM_Core.CLASS_MANAGER
Imports SPM_Core.CLASS_USER
Imports SPM_Core.CLASS_BUSINESS_OBJECT
Imports SPM_Core.SharedDataManager
Imports SPM_Core.FCT_GENERAL
Imports SPM_Core.FCT_DB
Imports SPM_Core.Util
Imports PeldeRex
Imports AMS_DBTools
Imports AMS_Wizard
Imports SPM_Core
Imports CrystalDecisions.Shared
Imports VB = Microsoft.VisualBasic
Imports System.Web.Mail

#End Region

Partial Public Class FRM_PN
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_PN))
        Dim TipAppearance11 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TipAppearance12 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TipAppearance6 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TipAppearance3 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TipAppearance4 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TipAppearance5 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Me.BTN_DOCUMENTATION.AccessibleName = Nothing
        resources.ApplyResources(Me.BTN_DOCUMENTATION, "BTN_DOCUMENTATION")
        Me.BTN_DOCUMENTATION.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.BTN_DOCUMENTATION, resources.GetString("BTN_DOCUMENTATION.Error"))
        Me.BTN_DOCUMENTATION.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.BTN_DOCUMENTATION, CType(resources.GetObject("BTN_DOCUMENTATION.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.BTN_DOCUMENTATION, CType(resources.GetObject("BTN_DOCUMENTATION.IconPadding"), Integer))
        Me.BTN_DOCUMENTATION.Name = "BTN_DOCUMENTATION"
        Me.TBX_DOCUMENTATION.AccessibleDescription = Nothing
        Me.TBX_DOCUMENTATION.AccessibleName = Nothing
        resources.ApplyResources(Me.TBX_DOCUMENTATION, "TBX_DOCUMENTATION")
        Me.TBX_DOCUMENTATION.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.TBX_DOCUMENTATION, resources.GetString("TBX_DOCUMENTATION.Error"))
        Me.TBX_DOCUMENTATION.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.TBX_DOCUMENTATION, CType(resources.GetObject("TBX_DOCUMENTATION.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TBX_DOCUMENTATION, CType(resources.GetObject("TBX_DOCUMENTATION.IconPadding"), Integer))
        Me.TBX_DOCUMENTATION.Name = "TBX_DOCUMENTATION"
        Me.BTN_OTHERSPEC.AccessibleDescription = Nothing
        Me.BTN_OTHERSPEC.AccessibleName = Nothing
        resources.ApplyResources(Me.BTN_OTHERSPEC, "BTN_OTHERSPEC")
        Me.BTN_OTHERSPEC.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.BTN_OTHERSPEC, resources.GetString("BTN_OTHERSPEC.Error"))
        Me.BTN_OTHERSPEC.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.BTN_OTHERSPEC, CType(resources.GetObject("BTN_OTHERSPEC.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.BTN_OTHERSPEC, CType(resources.GetObject("BTN_OTHERSPEC.IconPadding"), Integer))
        Me.BTN_OTHERSPEC.Name = "BTN_OTHERSPEC"
        Me.TBX_OTHERSPEC.AccessibleDescription = Nothing
        Me.TBX_OTHERSPEC.AccessibleName = Nothing
        resources.ApplyResources(Me.TBX_OTHERSPEC, "TBX_OTHERSPEC")
        Me.TBX_OTHERSPEC.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.TBX_OTHERSPEC, resources.GetString("TBX_OTHERSPEC.Error"))
        Me.TBX_OTHERSPEC.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.TBX_OTHERSPEC, CType(resources.GetObject("TBX_OTHERSPEC.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TBX_OTHERSPEC, CType(resources.GetObject("TBX_OTHERSPEC.IconPadding"), Integer))
        Me.TBX_OTHERSPEC.Name = "TBX_OTHERSPEC"
        Me.BTN_NATOSPEC.AccessibleDescription = Nothing
        Me.BTN_NATOSPEC.AccessibleName = Nothing
        resources.ApplyResources(Me.BTN_NATOSPEC, "BTN_NATOSPEC")
        Me.BTN_NATOSPEC.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.BTN_NATOSPEC, resources.GetString("BTN_NATOSPEC.Error"))
        Me.BTN_NATOSPEC.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.BTN_NATOSPEC, CType(resources.GetObject("BTN_NATOSPEC.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.BTN_NATOSPEC, CType(resources.GetObject("BTN_NATOSPEC.IconPadding"), Integer))
        Me.BTN_NATOSPEC.Name = "BTN_NATOSPEC"
        Me.TBX_NATOSPEC.AccessibleDescription = Nothing
        Me.TBX_NATOSPEC.AccessibleName = Nothing
        resources.ApplyResources(Me.TBX_NATOSPEC, "TBX_NATOSPEC")
        Me.TBX_NATOSPEC.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.TBX_NATOSPEC, resources.GetString("TBX_NATOSPEC.Error"))
        Me.TBX_NATOSPEC.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.TBX_NATOSPEC, CType(resources.GetObject("TBX_NATOSPEC.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TBX_NATOSPEC, CType(resources.GetObject("TBX_NATOSPEC.IconPadding"), Integer))
        Me.TBX_NATOSPEC.Name = "TBX_NATOSPEC"
        Me.BTN_MILSPEC.AccessibleDescription = Nothing
        Me.BTN_MILSPEC.AccessibleName = Nothing
        resources.ApplyResources(Me.BTN_MILSPEC, "BTN_MILSPEC")
        Me.BTN_MILSPEC.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.BTN_MILSPEC, resources.GetString("BTN_MILSPEC.Error"))
        Me.BTN_MILSPEC.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.BTN_MILSPEC, CType(resources.GetObject("BTN_MILSPEC.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.BTN_MILSPEC, CType(resources.GetObject("BTN_MILSPEC.IconPadding"), Integer))
        Me.BTN_MILSPEC.Name = "BTN_MILSPEC"
        Me.TBX_MILSPEC.AccessibleDescription = Nothing
        Me.TBX_MILSPEC.AccessibleName = Nothing
        resources.ApplyResources(Me.TBX_MILSPEC, "TBX_MILSPEC")
        Me.TBX_MILSPEC.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.TBX_MILSPEC, resources.GetString("TBX_MILSPEC.Error"))
        Me.TBX_MILSPEC.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.TBX_MILSPEC, CType(resources.GetObject("TBX_MILSPEC.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TBX_MILSPEC, CType(resources.GetObject("TBX_MILSPEC.IconPadding"), Integer))
        Me.TBX_MILSPEC.Name = "TBX_MILSPEC"
        Me.LBL_OTHERSPEC.AccessibleDescription = Nothing
        Me.LBL_OTHERSPEC.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_OTHERSPEC, "LBL_OTHERSPEC")
        Me.ErrorProvider.SetError(Me.LBL_OTHERSPEC, resources.GetString("LBL_OTHERSPEC.Error"))
        Me.LBL_OTHERSPEC.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.LBL_OTHERSPEC, CType(resources.GetObject("LBL_OTHERSPEC.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_OTHERSPEC, CType(resources.GetObject("LBL_OTHERSPEC.IconPadding"), Integer))
        Me.LBL_OTHERSPEC.Name = "LBL_OTHERSPEC"
        Me.LBL_IMPORTLICENCE.AccessibleDescription = Nothing
        Me.LBL_IMPORTLICENCE.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_IMPORTLICENCE, "LBL_IMPORTLICENCE")
        Me.ErrorProvider.SetError(Me.LBL_IMPORTLICENCE, resources.GetString("LBL_IMPORTLICENCE.Error"))
        Me.LBL_IMPORTLICENCE.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.LBL_IMPORTLICENCE, CType(resources.GetObject("LBL_IMPORTLICENCE.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_IMPORTLICENCE, CType(resources.GetObject("LBL_IMPORTLICENCE.IconPadding"), Integer))
        Me.LBL_IMPORTLICENCE.Name = "LBL_IMPORTLICENCE"
        Me.LBL_DOCNUMBER.AccessibleDescription = Nothing
        Me.LBL_DOCNUMBER.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_DOCNUMBER, "LBL_DOCNUMBER")
        Me.ErrorProvider.SetError(Me.LBL_DOCNUMBER, resources.GetString("LBL_DOCNUMBER.Error"))
        Me.LBL_DOCNUMBER.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.LBL_DOCNUMBER, CType(resources.GetObject("LBL_DOCNUMBER.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_DOCNUMBER, CType(resources.GetObject("LBL_DOCNUMBER.IconPadding"), Integer))
        Me.LBL_DOCNUMBER.Name = "LBL_DOCNUMBER"
        Me.TBX_DOCNUMBER.AccessibleDescription = Nothing
        Me.TBX_DOCNUMBER.AccessibleName = Nothing
        resources.ApplyResources(Me.TBX_DOCNUMBER, "TBX_DOCNUMBER")
        Me.TBX_DOCNUMBER.BackgroundImage = Nothing
        Me.TBX_DOCNUMBER.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ErrorProvider.SetError(Me.TBX_DOCNUMBER, resources.GetString("TBX_DOCNUMBER.Error"))
        Me.TBX_DOCNUMBER.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.TBX_DOCNUMBER, CType(resources.GetObject("TBX_DOCNUMBER.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TBX_DOCNUMBER, CType(resources.GetObject("TBX_DOCNUMBER.IconPadding"), Integer))
        Me.TBX_DOCNUMBER.Name = "TBX_DOCNUMBER"
        Me.LBL_DOCUMENTATION.AccessibleDescription = Nothing
        Me.LBL_DOCUMENTATION.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_DOCUMENTATION, "LBL_DOCUMENTATION")
        Me.ErrorProvider.SetError(Me.LBL_DOCUMENTATION, resources.GetString("LBL_DOCUMENTATION.Error"))
        Me.LBL_DOCUMENTATION.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.LBL_DOCUMENTATION, CType(resources.GetObject("LBL_DOCUMENTATION.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_DOCUMENTATION, CType(resources.GetObject("LBL_DOCUMENTATION.IconPadding"), Integer))
        Me.LBL_DOCUMENTATION.Name = "LBL_DOCUMENTATION"
        Me.LBL_CUSTOMTARIFFHEADING.AccessibleDescription = Nothing
        Me.LBL_CUSTOMTARIFFHEADING.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_CUSTOMTARIFFHEADING, "LBL_CUSTOMTARIFFHEADING")
        Me.ErrorProvider.SetError(Me.LBL_CUSTOMTARIFFHEADING, resources.GetString("LBL_CUSTOMTARIFFHEADING.Error"))
        Me.LBL_CUSTOMTARIFFHEADING.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.LBL_CUSTOMTARIFFHEADING, CType(resources.GetObject("LBL_CUSTOMTARIFFHEADING.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_CUSTOMTARIFFHEADING, CType(resources.GetObject("LBL_CUSTOMTARIFFHEADING.IconPadding"), Integer))
        Me.LBL_CUSTOMTARIFFHEADING.Name = "LBL_CUSTOMTARIFFHEADING"
        Me.LBL_NATOSPEC.AccessibleDescription = Nothing
        Me.LBL_NATOSPEC.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_NATOSPEC, "LBL_NATOSPEC")
        Me.ErrorProvider.SetError(Me.LBL_NATOSPEC, resources.GetString("LBL_NATOSPEC.Error"))
        Me.LBL_NATOSPEC.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.LBL_NATOSPEC, CType(resources.GetObject("LBL_NATOSPEC.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_NATOSPEC, CType(resources.GetObject("LBL_NATOSPEC.IconPadding"), Integer))
        Me.LBL_NATOSPEC.Name = "LBL_NATOSPEC"
        Me.LBL_MILSPEC.AccessibleDescription = Nothing
        Me.LBL_MILSPEC.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_MILSPEC, "LBL_MILSPEC")
        Me.ErrorProvider.SetError(Me.LBL_MILSPEC, resources.GetString("LBL_MILSPEC.Error"))
        Me.LBL_MILSPEC.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.LBL_MILSPEC, CType(resources.GetObject("LBL_MILSPEC.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_MILSPEC, CType(resources.GetObject("LBL_MILSPEC.IconPadding"), Integer))
        Me.LBL_MILSPEC.Name = "LBL_MILSPEC"
        Me.TAB_COMMENT.AccessibleDescription = Nothing
        Me.TAB_COMMENT.AccessibleName = Nothing
        resources.ApplyResources(Me.TAB_COMMENT, "TAB_COMMENT")
        Me.TAB_COMMENT.BackgroundImage = Nothing
        Me.TAB_COMMENT.Controls.Add(Me.RTB_COMMENT)
        Me.TAB_COMMENT.Font = Nothing
        Me.TAB_COMMENT.Name = "TAB_COMMENT"
        Me.TAB_COMMENT.UseVisualStyleBackColor = True
        Me.RTB_COMMENT.AccessibleDescription = Nothing
        Me.RTB_COMMENT.AccessibleName = Nothing
        resources.ApplyResources(Me.RTB_COMMENT, "RTB_COMMENT")
        Me.RTB_COMMENT.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.RTB_COMMENT, resources.GetString("RTB_COMMENT.Error"))
        Me.RTB_COMMENT.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.RTB_COMMENT, CType(resources.GetObject("RTB_COMMENT.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.RTB_COMMENT, CType(resources.GetObject("RTB_COMMENT.IconPadding"), Integer))
        Me.RTB_COMMENT.Name = "RTB_COMMENT"
        Me.TAB_PICTURES.AccessibleDescription = Nothing
        Me.TAB_PICTURES.AccessibleName = Nothing
        resources.ApplyResources(Me.TAB_PICTURES, "TAB_PICTURES")
        Me.TAB_PICTURES.BackgroundImage = Nothing
        Me.TAB_PICTURES.Controls.Add(Me.UsR_PictureList1)
        Me.TAB_PICTURES.Font = Nothing
        Me.TAB_PICTURES.Name = "TAB_PICTURES"
        Me.TAB_PICTURES.UseVisualStyleBackColor = True
        Me.UsR_PictureList1.AccessibleDescription = Nothing
        Me.UsR_PictureList1.AccessibleName = Nothing
        resources.ApplyResources(Me.UsR_PictureList1, "UsR_PictureList1")
        Me.UsR_PictureList1.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.UsR_PictureList1, resources.GetString("UsR_PictureList1.Error"))
        Me.UsR_PictureList1.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.UsR_PictureList1, CType(resources.GetObject("UsR_PictureList1.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.UsR_PictureList1, CType(resources.GetObject("UsR_PictureList1.IconPadding"), Integer))
        Me.UsR_PictureList1.Name = "UsR_PictureList1"
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "comment_yellow.gif")
        Me.ImageList2.Images.SetKeyName(1, "gear_1_16.png")
        Me.FPS_ALTERNATE2.AccessibleDescription = Nothing
        Me.FPS_ALTERNATE2.AccessibleName = Nothing
        resources.ApplyResources(Me.FPS_ALTERNATE2, "FPS_ALTERNATE2")
        Me.FPS_ALTERNATE2.BackgroundImage = Nothing
        Me.FPS_ALTERNATE2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_ALTERNATE2.ColumnSplitBoxPolicy = CType(1, FarPoint.Win.Spread.SplitBoxPolicy)
        Me.ErrorProvider.SetError(Me.FPS_ALTERNATE2, resources.GetString("FPS_ALTERNATE2.Error"))
        Me.FPS_ALTERNATE2.Font = Nothing
        Me.FPS_ALTERNATE2.HorizontalScrollBarPolicy = CType(0, FarPoint.Win.Spread.ScrollBarPolicy)
        Me.ErrorProvider.SetIconAlignment(Me.FPS_ALTERNATE2, CType(resources.GetObject("FPS_ALTERNATE2.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.FPS_ALTERNATE2, CType(resources.GetObject("FPS_ALTERNATE2.IconPadding"), Integer))
        Me.FPS_ALTERNATE2.Name = "FPS_ALTERNATE2"
        Me.FPS_ALTERNATE2.RowSplitBoxPolicy = CType(1, FarPoint.Win.Spread.SplitBoxPolicy)
        Me.FPS_ALTERNATE2.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_ALTERNATE2_Sheet1})
        TipAppearance11.BackColor = System.Drawing.SystemColors.Info
        TipAppearance11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        TipAppearance11.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_ALTERNATE2.TextTipAppearance = TipAppearance11
        Me.FPS_ALTERNATE2.VerticalScrollBarPolicy = CType(0, FarPoint.Win.Spread.ScrollBarPolicy)
        Me.FPS_ALTERNATE2_Sheet1.Reset()
        Me.FPS_ALTERNATE2_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_ALTERNATE2_Sheet1.SheetName = "Sheet1"
        Me.FPS_ALTERNATE2_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.FPS_STORES_DETAILS.AccessibleDescription = Nothing
        Me.FPS_STORES_DETAILS.AccessibleName = Nothing
        resources.ApplyResources(Me.FPS_STORES_DETAILS, "FPS_STORES_DETAILS")
        Me.FPS_STORES_DETAILS.BackgroundImage = Nothing
        Me.FPS_STORES_DETAILS.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_STORES_DETAILS.ColumnSplitBoxPolicy = CType(1, FarPoint.Win.Spread.SplitBoxPolicy)
        Me.FPS_STORES_DETAILS.ContextMenu = Me.CTXMNU_STORE_DETAILS
        Me.ErrorProvider.SetError(Me.FPS_STORES_DETAILS, resources.GetString("FPS_STORES_DETAILS.Error"))
        Me.FPS_STORES_DETAILS.Font = Nothing
        Me.FPS_STORES_DETAILS.HorizontalScrollBarPolicy = CType(0, FarPoint.Win.Spread.ScrollBarPolicy)
        Me.ErrorProvider.SetIconAlignment(Me.FPS_STORES_DETAILS, CType(resources.GetObject("FPS_STORES_DETAILS.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.FPS_STORES_DETAILS, CType(resources.GetObject("FPS_STORES_DETAILS.IconPadding"), Integer))
        Me.FPS_STORES_DETAILS.Name = "FPS_STORES_DETAILS"
        Me.FPS_STORES_DETAILS.RowSplitBoxPolicy = CType(1, FarPoint.Win.Spread.SplitBoxPolicy)
        Me.FPS_STORES_DETAILS.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_STORES_DETAILS_Sheet1})
        TipAppearance12.BackColor = System.Drawing.SystemColors.Info
        TipAppearance12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        TipAppearance12.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_STORES_DETAILS.TextTipAppearance = TipAppearance12
        Me.FPS_STORES_DETAILS.VerticalScrollBarPolicy = CType(0, FarPoint.Win.Spread.ScrollBarPolicy)
        Me.CTXMNU_STORE_DETAILS.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ctx_detail_item, Me.CTXMNU_STORE_DETAILS_MODIFYPRICE, Me.CTXMNU_STORE_DETAILS_BookingParts, Me.MenuItem2, Me.ctx_store_details_available, Me.ctx_store_details_notavailable, Me.MenuItem3, Me.ctx_pictures})
        resources.ApplyResources(Me.CTXMNU_STORE_DETAILS, "CTXMNU_STORE_DETAILS")
        MenuExtender2.SetDrawMenu(Me.ctx_detail_item, True)
        resources.ApplyResources(Me.ctx_detail_item, "ctx_detail_item")
        MenuExtender2.SetImage(Me.ctx_detail_item, CType(resources.GetObject("ctx_detail_item.Image"), System.Drawing.Image))
        Me.ctx_detail_item.Index = 0
        Me.ctx_detail_item.OwnerDraw = True
        MenuExtender2.SetTag(Me.ctx_detail_item, Nothing)
        MenuExtender2.SetDrawMenu(Me.CTXMNU_STORE_DETAILS_MODIFYPRICE, True)
        resources.ApplyResources(Me.CTXMNU_STORE_DETAILS_MODIFYPRICE, "CTXMNU_STORE_DETAILS_MODIFYPRICE")
        Me.CTXMNU_STORE_DETAILS_MODIFYPRICE.Index = 1
        Me.CTXMNU_STORE_DETAILS_MODIFYPRICE.OwnerDraw = True
        MenuExtender2.SetTag(Me.CTXMNU_STORE_DETAILS_MODIFYPRICE, Nothing)
        MenuExtender2.SetDrawMenu(Me.CTXMNU_STORE_DETAILS_BookingParts, True)
        resources.ApplyResources(Me.CTXMNU_STORE_DETAILS_BookingParts, "CTXMNU_STORE_DETAILS_BookingParts")
        Me.CTXMNU_STORE_DETAILS_BookingParts.Index = 2
        Me.CTXMNU_STORE_DETAILS_BookingParts.OwnerDraw = True
        Me.CTXMNU_STORE_DETAILS_BookingParts.Tag = "BookedParts"
        MenuExtender2.SetTag(Me.CTXMNU_STORE_DETAILS_BookingParts, "BookedParts")
        MenuExtender2.SetDrawMenu(Me.MenuItem2, True)
        resources.ApplyResources(Me.MenuItem2, "MenuItem2")
        Me.MenuItem2.Index = 3
        Me.MenuItem2.OwnerDraw = True
        MenuExtender2.SetTag(Me.MenuItem2, Nothing)
        MenuExtender2.SetDrawMenu(Me.ctx_store_details_available, True)
        resources.ApplyResources(Me.ctx_store_details_available, "ctx_store_details_available")
        Me.ctx_store_details_available.Index = 4
        Me.ctx_store_details_available.OwnerDraw = True
        MenuExtender2.SetTag(Me.ctx_store_details_available, Nothing)
        MenuExtender2.SetDrawMenu(Me.ctx_store_details_notavailable, True)
        resources.ApplyResources(Me.ctx_store_details_notavailable, "ctx_store_details_notavailable")
        Me.ctx_store_details_notavailable.Index = 5
        Me.ctx_store_details_notavailable.OwnerDraw = True
        MenuExtender2.SetTag(Me.ctx_store_details_notavailable, Nothing)
        MenuExtender2.SetDrawMenu(Me.MenuItem3, True)
        resources.ApplyResources(Me.MenuItem3, "MenuItem3")
        Me.MenuItem3.Index = 6
        Me.MenuItem3.OwnerDraw = True
        MenuExtender2.SetTag(Me.MenuItem3, Nothing)
        MenuExtender2.SetDrawMenu(Me.ctx_pictures, True)
        resources.ApplyResources(Me.ctx_pictures, "ctx_pictures")
        MenuExtender2.SetImage(Me.ctx_pictures, CType(resources.GetObject("ctx_pictures.Image"), System.Drawing.Image))
        Me.ctx_pictures.Index = 7
        Me.ctx_pictures.OwnerDraw = True
        MenuExtender2.SetTag(Me.ctx_pictures, Nothing)
        Me.FPS_STORES_DETAILS_Sheet1.Reset()
        Me.FPS_STORES_DETAILS_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_STORES_DETAILS_Sheet1.SheetName = "Sheet1"
        Me.FPS_STORES_DETAILS_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.TAB_ORDERS.AccessibleDescription = Nothing
        Me.TAB_ORDERS.AccessibleName = Nothing
        resources.ApplyResources(Me.TAB_ORDERS, "TAB_ORDERS")
        Me.TAB_ORDERS.BackgroundImage = Nothing
        Me.TAB_ORDERS.Controls.Add(Me.TAB_QUOTATION)
        Me.TAB_ORDERS.Controls.Add(Me.TAB_REQUISITION)
        Me.TAB_ORDERS.Controls.Add(Me.TAB_RFQ)
        Me.TAB_ORDERS.Controls.Add(Me.TAB_PO)
        Me.TAB_ORDERS.Controls.Add(Me.TAB_VENDORS)
        Me.TAB_ORDERS.Controls.Add(Me.TAB_HISTORY)
        Me.TAB_ORDERS.Controls.Add(Me.TAB_CUSTOMERINVOICE)
        Me.TAB_ORDERS.Controls.Add(Me.TAB_VENDORINVOICE)
        Me.ErrorProvider.SetError(Me.TAB_ORDERS, resources.GetString("TAB_ORDERS.Error"))
        Me.TAB_ORDERS.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.TAB_ORDERS, CType(resources.GetObject("TAB_ORDERS.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TAB_ORDERS, CType(resources.GetObject("TAB_ORDERS.IconPadding"), Integer))
        Me.TAB_ORDERS.Multiline = True
        Me.TAB_ORDERS.Name = "TAB_ORDERS"
        Me.TAB_ORDERS.SelectedIndex = 0
        Me.TAB_ORDERS.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TAB_QUOTATION.AccessibleDescription = Nothing
        Me.TAB_QUOTATION.AccessibleName = Nothing
        resources.ApplyResources(Me.TAB_QUOTATION, "TAB_QUOTATION")
        Me.TAB_QUOTATION.BackgroundImage = Nothing
        Me.TAB_QUOTATION.Controls.Add(Me.FPS_QUOTATION)
        Me.TAB_QUOTATION.Controls.Add(Me.FPS_QUOTATION_FILTRE)
        Me.TAB_QUOTATION.Font = Nothing
        Me.TAB_QUOTATION.Name = "TAB_QUOTATION"
        Me.TAB_QUOTATION.UseVisualStyleBackColor = True
        Me.FPS_QUOTATION.AccessibleDescription = Nothing
        Me.FPS_QUOTATION.AccessibleName = Nothing
        resources.ApplyResources(Me.FPS_QUOTATION, "FPS_QUOTATION")
        Me.FPS_QUOTATION.BackgroundImage = Nothing
        Me.FPS_QUOTATION.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_QUOTATION.ColumnSplitBoxPolicy = CType(1, FarPoint.Win.Spread.SplitBoxPolicy)
        Me.FPS_QUOTATION.ContextMenu = Me.CTXMNU_QUOTATION
        Me.ErrorProvider.SetError(Me.FPS_QUOTATION, resources.GetString("FPS_QUOTATION.Error"))
        Me.FPS_QUOTATION.Font = Nothing
        Me.FPS_QUOTATION.HorizontalScrollBarPolicy = CType(0, FarPoint.Win.Spread.ScrollBarPolicy)
        Me.ErrorProvider.SetIconAlignment(Me.FPS_QUOTATION, CType(resources.GetObject("FPS_QUOTATION.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.FPS_QUOTATION, CType(resources.GetObject("FPS_QUOTATION.IconPadding"), Integer))
        Me.FPS_QUOTATION.Name = "FPS_QUOTATION"
        Me.FPS_QUOTATION.RowSplitBoxPolicy = CType(1, FarPoint.Win.Spread.SplitBoxPolicy)
        Me.FPS_QUOTATION.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_QUOTATION_Sheet1})
        TipAppearance6.BackColor = System.Drawing.SystemColors.Info
        TipAppearance6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        TipAppearance6.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_QUOTATION.TextTipAppearance = TipAppearance6
        Me.FPS_QUOTATION.VerticalScrollBarPolicy = CType(0, FarPoint.Win.Spread.ScrollBarPolicy)
        Me.CTXMNU_QUOTATION.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_QUOTATION_QUOT, Me.CTXMNU_QUOTATION_DISPLAYALL})
        resources.ApplyResources(Me.CTXMNU_QUOTATION, "CTXMNU_QUOTATION")
        MenuExtender2.SetDrawMenu(Me.CTXMNU_QUOTATION_QUOT, True)
        resources.ApplyResources(Me.CTXMNU_QUOTATION_QUOT, "CTXMNU_QUOTATION_QUOT")
        Me.CTXMNU_QUOTATION_QUOT.Index = 0
        Me.CTXMNU_QUOTATION_QUOT.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_QUOTATION_VIEWQUOT, Me.CTXMNU_QUOTATION_NEWQUOT})
        Me.CTXMNU_QUOTATION_QUOT.OwnerDraw = True
        MenuExtender2.SetTag(Me.CTXMNU_QUOTATION_QUOT, Nothing)
        MenuExtender2.SetDrawMenu(Me.CTXMNU_QUOTATION_VIEWQUOT, True)
        resources.ApplyResources(Me.CTXMNU_QUOTATION_VIEWQUOT, "CTXMNU_QUOTATION_VIEWQUOT")
        Me.CTXMNU_QUOTATION_VIEWQUOT.Index = 0
        Me.CTXMNU_QUOTATION_VIEWQUOT.OwnerDraw = True
        MenuExtender2.SetTag(Me.CTXMNU_QUOTATION_VIEWQUOT, Nothing)
        MenuExtender2.SetDrawMenu(Me.CTXMNU_QUOTATION_NEWQUOT, True)
        resources.ApplyResources(Me.CTXMNU_QUOTATION_NEWQUOT, "CTXMNU_QUOTATION_NEWQUOT")
        Me.CTXMNU_QUOTATION_NEWQUOT.Index = 1
        Me.CTXMNU_QUOTATION_NEWQUOT.OwnerDraw = True
        MenuExtender2.SetTag(Me.CTXMNU_QUOTATION_NEWQUOT, Nothing)
        MenuExtender2.SetDrawMenu(Me.CTXMNU_QUOTATION_DISPLAYALL, True)
        resources.ApplyResources(Me.CTXMNU_QUOTATION_DISPLAYALL, "CTXMNU_QUOTATION_DISPLAYALL")
        Me.CTXMNU_QUOTATION_DISPLAYALL.Index = 1
        Me.CTXMNU_QUOTATION_DISPLAYALL.OwnerDraw = True
        MenuExtender2.SetTag(Me.CTXMNU_QUOTATION_DISPLAYALL, Nothing)
        Me.FPS_QUOTATION_Sheet1.Reset()
        Me.FPS_QUOTATION_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_QUOTATION_Sheet1.SheetName = "Sheet1"
        Me.FPS_QUOTATION_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.FPS_QUOTATION_FILTRE.AccessibleDescription = Nothing
        Me.FPS_QUOTATION_FILTRE.AccessibleName = Nothing
        resources.ApplyResources(Me.FPS_QUOTATION_FILTRE, "FPS_QUOTATION_FILTRE")
        Me.FPS_QUOTATION_FILTRE.BackgroundImage = Nothing
        Me.FPS_QUOTATION_FILTRE.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_QUOTATION_FILTRE.ColumnSplitBoxPolicy = CType(1, FarPoint.Win.Spread.SplitBoxPolicy)
        Me.ErrorProvider.SetError(Me.FPS_QUOTATION_FILTRE, resources.GetString("FPS_QUOTATION_FILTRE.Error"))
        Me.FPS_QUOTATION_FILTRE.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.FPS_QUOTATION_FILTRE, CType(resources.GetObject("FPS_QUOTATION_FILTRE.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.FPS_QUOTATION_FILTRE, CType(resources.GetObject("FPS_QUOTATION_FILTRE.IconPadding"), Integer))
        Me.FPS_QUOTATION_FILTRE.Name = "FPS_QUOTATION_FILTRE"
        Me.FPS_QUOTATION_FILTRE.RowSplitBoxPolicy = CType(1, FarPoint.Win.Spread.SplitBoxPolicy)
        Me.FPS_QUOTATION_FILTRE.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_QUOTATION_FILTRE_Sheet1})
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_QUOTATION_FILTRE.TextTipAppearance = TipAppearance1
        Me.FPS_QUOTATION_FILTRE_Sheet1.Reset()
        Me.FPS_QUOTATION_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_QUOTATION_FILTRE_Sheet1.SheetName = "Sheet1"
        Me.FPS_QUOTATION_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.TAB_REQUISITION.AccessibleDescription = Nothing
        Me.TAB_REQUISITION.AccessibleName = Nothing
        resources.ApplyResources(Me.TAB_REQUISITION, "TAB_REQUISITION")
        Me.TAB_REQUISITION.BackgroundImage = Nothing
        Me.TAB_REQUISITION.Controls.Add(Me.FPS_REQUISITION)
        Me.TAB_REQUISITION.Controls.Add(Me.FPS_REQUISITION_FILTRE)
        Me.TAB_REQUISITION.Font = Nothing
        Me.TAB_REQUISITION.Name = "TAB_REQUISITION"
        Me.TAB_REQUISITION.UseVisualStyleBackColor = True
        Me.FPS_REQUISITION.AccessibleDescription = Nothing
        Me.FPS_REQUISITION.AccessibleName = Nothing
        resources.ApplyResources(Me.FPS_REQUISITION, "FPS_REQUISITION")
        Me.FPS_REQUISITION.BackgroundImage = Nothing
        Me.FPS_REQUISITION.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_REQUISITION.ColumnSplitBoxPolicy = CType(1, FarPoint.Win.Spread.SplitBoxPolicy)
        Me.FPS_REQUISITION.ContextMenu = Me.CTXMNU_REQUISITION
        Me.ErrorProvider.SetError(Me.FPS_REQUISITION, resources.GetString("FPS_REQUISITION.Error"))
        Me.FPS_REQUISITION.Font = Nothing
        Me.FPS_REQUISITION.HorizontalScrollBarPolicy = CType(0, FarPoint.Win.Spread.ScrollBarPolicy)
        Me.ErrorProvider.SetIconAlignment(Me.FPS_REQUISITION, CType(resources.GetObject("FPS_REQUISITION.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.FPS_REQUISITION, CType(resources.GetObject("FPS_REQUISITION.IconPadding"), Integer))
        Me.FPS_REQUISITION.Name = "FPS_REQUISITION"
        Me.FPS_REQUISITION.RowSplitBoxPolicy = CType(1, FarPoint.Win.Spread.SplitBoxPolicy)
        Me.FPS_REQUISITION.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_REQUISITION_Sheet1})
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_REQUISITION.TextTipAppearance = TipAppearance2
        Me.FPS_REQUISITION.VerticalScrollBarPolicy = CType(0, FarPoint.Win.Spread.ScrollBarPolicy)
        Me.CTXMNU_REQUISITION.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_REQUISITION_VIEWREQ})
        resources.ApplyResources(Me.CTXMNU_REQUISITION, "CTXMNU_REQUISITION")
        MenuExtender2.SetDrawMenu(Me.CTXMNU_REQUISITION_VIEWREQ, True)
        resources.ApplyResources(Me.CTXMNU_REQUISITION_VIEWREQ, "CTXMNU_REQUISITION_VIEWREQ")
        MenuExtender2.SetImage(Me.CTXMNU_REQUISITION_VIEWREQ, CType(resources.GetObject("CTXMNU_REQUISITION_VIEWREQ.Image"), System.Drawing.Image))
        Me.CTXMNU_REQUISITION_VIEWREQ.Index = 0
        Me.CTXMNU_REQUISITION_VIEWREQ.OwnerDraw = True
        MenuExtender2.SetTag(Me.CTXMNU_REQUISITION_VIEWREQ, Nothing)
        Me.FPS_REQUISITION_Sheet1.Reset()
        Me.FPS_REQUISITION_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_REQUISITION_Sheet1.SheetName = "Sheet1"
        Me.FPS_REQUISITION_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.FPS_REQUISITION_FILTRE.AccessibleDescription = Nothing
        Me.FPS_REQUISITION_FILTRE.AccessibleName = Nothing
        resources.ApplyResources(Me.FPS_REQUISITION_FILTRE, "FPS_REQUISITION_FILTRE")
        Me.FPS_REQUISITION_FILTRE.BackgroundImage = Nothing
        Me.FPS_REQUISITION_FILTRE.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_REQUISITION_FILTRE.ColumnSplitBoxPolicy = CType(1, FarPoint.Win.Spread.SplitBoxPolicy)
        Me.ErrorProvider.SetError(Me.FPS_REQUISITION_FILTRE, resources.GetString("FPS_REQUISITION_FILTRE.Error"))
        Me.FPS_REQUISITION_FILTRE.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.FPS_REQUISITION_FILTRE, CType(resources.GetObject("FPS_REQUISITION_FILTRE.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.FPS_REQUISITION_FILTRE, CType(resources.GetObject("FPS_REQUISITION_FILTRE.IconPadding"), Integer))
        Me.FPS_REQUISITION_FILTRE.Name = "FPS_REQUISITION_FILTRE"
        Me.FPS_REQUISITION_FILTRE.RowSplitBoxPolicy = CType(1, FarPoint.Win.Spread.SplitBoxPolicy)
        Me.FPS_REQUISITION_FILTRE.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_REQUISITION_FILTRE_Sheet1})
        TipAppearance3.BackColor = System.Drawing.SystemColors.Info
        TipAppearance3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        TipAppearance3.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_REQUISITION_FILTRE.TextTipAppearance = TipAppearance3
        Me.FPS_REQUISITION_FILTRE_Sheet1.Reset()
        Me.FPS_REQUISITION_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_REQUISITION_FILTRE_Sheet1.SheetName = "Sheet1"
        Me.FPS_REQUISITION_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.TAB_RFQ.AccessibleDescription = Nothing
        Me.TAB_RFQ.AccessibleName = Nothing
        resources.ApplyResources(Me.TAB_RFQ, "TAB_RFQ")
        Me.TAB_RFQ.BackgroundImage = Nothing
        Me.TAB_RFQ.Controls.Add(Me.FPS_RFQ)
        Me.TAB_RFQ.Controls.Add(Me.FPS_RFQ_FILTRE)
        Me.TAB_RFQ.Font = Nothing
        Me.TAB_RFQ.Name = "TAB_RFQ"
        Me.TAB_RFQ.UseVisualStyleBackColor = True
        Me.FPS_RFQ.AccessibleDescription = Nothing
        Me.FPS_RFQ.AccessibleName = Nothing
        resources.ApplyResources(Me.FPS_RFQ, "FPS_RFQ")
        Me.FPS_RFQ.BackgroundImage = Nothing
        Me.FPS_RFQ.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_RFQ.ColumnSplitBoxPolicy = CType(1, FarPoint.Win.Spread.SplitBoxPolicy)
        Me.FPS_RFQ.ContextMenu = Me.CTXMNU_RFQ
        Me.ErrorProvider.SetError(Me.FPS_RFQ, resources.GetString("FPS_RFQ.Error"))
        Me.FPS_RFQ.Font = Nothing
        Me.FPS_RFQ.HorizontalScrollBarPolicy = CType(0, FarPoint.Win.Spread.ScrollBarPolicy)
        Me.ErrorProvider.SetIconAlignment(Me.FPS_RFQ, CType(resources.GetObject("FPS_RFQ.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.FPS_RFQ, CType(resources.GetObject("FPS_RFQ.IconPadding"), Integer))
        Me.FPS_RFQ.Name = "FPS_RFQ"
        Me.FPS_RFQ.RowSplitBoxPolicy = CType(1, FarPoint.Win.Spread.SplitBoxPolicy)
        Me.FPS_RFQ.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_RFQ_Sheet1})
        TipAppearance4.BackColor = System.Drawing.SystemColors.Info
        TipAppearance4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        TipAppearance4.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_RFQ.TextTipAppearance = TipAppearance4
        Me.FPS_RFQ.VerticalScrollBarPolicy = CType(0, FarPoint.Win.Spread.ScrollBarPolicy)
        Me.CTXMNU_RFQ.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_RFQ_RFQ, Me.CTXMNU_RFQ_DISPLAYALL})
        resources.ApplyResources(Me.CTXMNU_RFQ, "CTXMNU_RFQ")
        MenuExtender2.SetDrawMenu(Me.CTXMNU_RFQ_RFQ, True)
        resources.ApplyResources(Me.CTXMNU_RFQ_RFQ, "CTXMNU_RFQ_RFQ")
        Me.CTXMNU_RFQ_RFQ.Index = 0
        Me.CTXMNU_RFQ_RFQ.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_RFQ_VIEWRFQ, Me.CTXMNU_RFQ_NEWRFQ})
        Me.CTXMNU_RFQ_RFQ.OwnerDraw = True
        MenuExtender2.SetTag(Me.CTXMNU_RFQ_RFQ, Nothing)
        MenuExtender2.SetDrawMenu(Me.CTXMNU_RFQ_VIEWRFQ, True)
        resources.ApplyResources(Me.CTXMNU_RFQ_VIEWRFQ, "CTXMNU_RFQ_VIEWRFQ")
        Me.CTXMNU_RFQ_VIEWRFQ.Index = 0
        Me.CTXMNU_RFQ_VIEWRFQ.OwnerDraw = True
        MenuExtender2.SetTag(Me.CTXMNU_RFQ_VIEWRFQ, Nothing)
        MenuExtender2.SetDrawMenu(Me.CTXMNU_RFQ_NEWRFQ, True)
        resources.ApplyResources(Me.CTXMNU_RFQ_NEWRFQ, "CTXMNU_RFQ_NEWRFQ")
        Me.CTXMNU_RFQ_NEWRFQ.Index = 1
        Me.CTXMNU_RFQ_NEWRFQ.OwnerDraw = True
        MenuExtender2.SetTag(Me.CTXMNU_RFQ_NEWRFQ, Nothing)
        MenuExtender2.SetDrawMenu(Me.CTXMNU_RFQ_DISPLAYALL, True)
        resources.ApplyResources(Me.CTXMNU_RFQ_DISPLAYALL, "CTXMNU_RFQ_DISPLAYALL")
        Me.CTXMNU_RFQ_DISPLAYALL.Index = 1
        Me.CTXMNU_RFQ_DISPLAYALL.OwnerDraw = True
        MenuExtender2.SetTag(Me.CTXMNU_RFQ_DISPLAYALL, Nothing)
        Me.FPS_RFQ_Sheet1.Reset()
        Me.FPS_RFQ_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_RFQ_Sheet1.SheetName = "Sheet1"
        Me.FPS_RFQ_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.FPS_RFQ_FILTRE.AccessibleDescription = Nothing
        Me.FPS_RFQ_FILTRE.AccessibleName = Nothing
        resources.ApplyResources(Me.FPS_RFQ_FILTRE, "FPS_RFQ_FILTRE")
        Me.FPS_RFQ_FILTRE.BackgroundImage = Nothing
        Me.FPS_RFQ_FILTRE.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_RFQ_FILTRE.ColumnSplitBoxPolicy = CType(1, FarPoint.Win.Spread.SplitBoxPolicy)
        Me.ErrorProvider.SetError(Me.FPS_RFQ_FILTRE, resources.GetString("FPS_RFQ_FILTRE.Error"))
        Me.FPS_RFQ_FILTRE.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.FPS_RFQ_FILTRE, CType(resources.GetObject("FPS_RFQ_FILTRE.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.FPS_RFQ_FILTRE, CType(resources.GetObject("FPS_RFQ_FILTRE.IconPadding"), Integer))
        Me.FPS_RFQ_FILTRE.Name = "FPS_RFQ_FILTRE"
        Me.FPS_RFQ_FILTRE.RowSplitBoxPolicy = CType(1, FarPoint.Win.Spread.SplitBoxPolicy)
        Me.FPS_RFQ_FILTRE.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_RFQ_FILTRE_Sheet1})
        TipAppearance5.BackColor = System.Drawing.SystemColors.Info
        TipAppearance5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        TipAppearance5.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_RFQ_FILTRE.TextTipAppearance = TipAppearance5
        Me.FPS_RFQ_FILTRE_Sheet1.Reset()
        Me.FPS_RFQ_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_RFQ_FILTRE_Sheet1.SheetName = "Sheet1"
        Me.FPS_RFQ_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.TAB_PO.AccessibleDescription = Nothing
        Me.TAB_PO.AccessibleName = Nothing
        resources.ApplyResources(Me.TAB_PO, "TAB_PO")
        Me.TAB_PO.BackgroundImage = Nothing
        Me.TAB_PO.Controls.Add(Me.FPS_PO)
        Me.TAB_PO.Controls.Add(Me.FPS_PO_FILTRE)
        Me.TAB_PO.Font = Nothing
        Me.TAB_PO.Name = "TAB_PO"
        Me.TAB_PO.UseVisualStyleBackColor = True
        Me.FPS_PO.AccessibleDescription = Nothing
        Me.FPS_PO.AccessibleName = Nothing
        resources.ApplyResources(Me.FPS_PO, "FPS_PO")
        Me.FPS_PO.BackgroundImage = Nothing
        Me.FPS_PO.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_PO.ColumnSplitBoxPolicy = CType(1, FarPoint.Win.Spread.SplitBoxPolicy)
        Me.FPS_PO.ContextMenu = Me.CTXMNU_PO
        Me.ErrorProvider.SetError(Me.FPS_PO, resources.GetString("FPS_PO.Error"))
        Me.FPS_PO.Font = Nothing
        Me.FPS_PO.HorizontalScrollBarPolicy = CType(0, FarPoint.Win.Spread.ScrollBarPolicy)
        Me.ErrorProvider.SetIconAlignment(Me.FPS_PO, CType(resources.GetObject("FPS_PO.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.FPS_PO, CType(resources.GetObject("FPS_PO.IconPadding"), Integer))
    End Sub

End Class
