Imports TalvoVia.WsSPM
Imports SPM_Core.SCT
Imports SPM_Core.BSR
Imports SPM_Core.STK
Imports SPM_Core.PO
Imports SPM_Core.SSL
Imports SPM_Core.CUS
Imports SPM_Core.UNI
Imports VelveVik

Imports DRADEREX_DBTools
Imports WelreRex
Imports System.Data
Imports SPM_Core.HIS
Imports SPM_Core.Misc
Imports SPM_Core.PN
Imports SPMStatus_Library
Imports PeldeRex
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Data.SqlClient
Imports System.Web.HttpUtility

Partial Public Class FRM_PN
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument

#Region "Init"
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_PN))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TipAppearance3 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TipAppearance4 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TipAppearance5 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TipAppearance6 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        '
        'FPS_PO
        '
        Me.FPS_PO.Name = "FPS_PO"
        Me.FPS_PO.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_PO.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_PO_Sheet1})
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_PO.TextTipAppearance = TipAppearance1
        Me.FPS_PO.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'CTXMNU_PO
        '
        Me.CTXMNU_PO.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_PO_VIEWPO})
        resources.ApplyResources(Me.CTXMNU_PO, "CTXMNU_PO")
        '
        'CTXMNU_PO_VIEWPO
        '
        Me.MenuExtender2.SetDrawMenu(Me.CTXMNU_PO_VIEWPO, True)
        resources.ApplyResources(Me.CTXMNU_PO_VIEWPO, "CTXMNU_PO_VIEWPO")
        Me.MenuExtender2.SetImage(Me.CTXMNU_PO_VIEWPO, CType(resources.GetObject("CTXMNU_PO_VIEWPO.Image"), System.Drawing.Image))
        Me.CTXMNU_PO_VIEWPO.Index = 0
        Me.CTXMNU_PO_VIEWPO.OwnerDraw = True
        Me.MenuExtender2.SetTag(Me.CTXMNU_PO_VIEWPO, Nothing)
        '
        'FPS_PO_Sheet1
        '
        Me.FPS_PO_Sheet1.Reset()
        Me.FPS_PO_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_PO_Sheet1.SheetName = "Sheet1"
        Me.FPS_PO_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FPS_PO_FILTRE
        '
        Me.FPS_PO_FILTRE.AccessibleDescription = Nothing
        Me.FPS_PO_FILTRE.AccessibleName = Nothing
        resources.ApplyResources(Me.FPS_PO_FILTRE, "FPS_PO_FILTRE")
        Me.FPS_PO_FILTRE.BackgroundImage = Nothing
        Me.FPS_PO_FILTRE.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_PO_FILTRE.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.ErrorProvider.SetError(Me.FPS_PO_FILTRE, resources.GetString("FPS_PO_FILTRE.Error"))
        Me.FPS_PO_FILTRE.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.FPS_PO_FILTRE, CType(resources.GetObject("FPS_PO_FILTRE.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.FPS_PO_FILTRE, CType(resources.GetObject("FPS_PO_FILTRE.IconPadding"), Integer))
        Me.FPS_PO_FILTRE.Name = "FPS_PO_FILTRE"
        Me.FPS_PO_FILTRE.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_PO_FILTRE.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_PO_FILTRE_Sheet1})
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_PO_FILTRE.TextTipAppearance = TipAppearance2
        '
        'FPS_PO_FILTRE_Sheet1
        '
        Me.FPS_PO_FILTRE_Sheet1.Reset()
        Me.FPS_PO_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_PO_FILTRE_Sheet1.SheetName = "Sheet1"
        Me.FPS_PO_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TAB_VENDORS
        '
        Me.TAB_VENDORS.AccessibleDescription = Nothing
        Me.TAB_VENDORS.AccessibleName = Nothing
        resources.ApplyResources(Me.TAB_VENDORS, "TAB_VENDORS")
        Me.TAB_VENDORS.BackgroundImage = Nothing
        Me.TAB_VENDORS.Controls.Add(Me.FPS_PRICELIST)
        Me.TAB_VENDORS.Controls.Add(Me.FPS_PRICELIST_FILTRE)
        Me.TAB_VENDORS.Font = Nothing
        Me.TAB_VENDORS.Name = "TAB_VENDORS"
        Me.TAB_VENDORS.UseVisualStyleBackColor = True
        '
        'FPS_PRICELIST
        '
        Me.FPS_PRICELIST.AccessibleDescription = Nothing
        Me.FPS_PRICELIST.AccessibleName = Nothing
        resources.ApplyResources(Me.FPS_PRICELIST, "FPS_PRICELIST")
        Me.FPS_PRICELIST.BackgroundImage = Nothing
        Me.FPS_PRICELIST.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_PRICELIST.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_PRICELIST.ContextMenu = Me.CTXMNU_PRICELIST
        Me.ErrorProvider.SetError(Me.FPS_PRICELIST, resources.GetString("FPS_PRICELIST.Error"))
        Me.FPS_PRICELIST.Font = Nothing
        Me.FPS_PRICELIST.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.ErrorProvider.SetIconAlignment(Me.FPS_PRICELIST, CType(resources.GetObject("FPS_PRICELIST.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.FPS_PRICELIST, CType(resources.GetObject("FPS_PRICELIST.IconPadding"), Integer))
        Me.FPS_PRICELIST.Name = "FPS_PRICELIST"
        Me.FPS_PRICELIST.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_PRICELIST.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_PRICELIST_Sheet1})
        TipAppearance3.BackColor = System.Drawing.SystemColors.Info
        TipAppearance3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        TipAppearance3.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_PRICELIST.TextTipAppearance = TipAppearance3
        Me.FPS_PRICELIST.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'CTXMNU_PRICELIST
        '
        Me.CTXMNU_PRICELIST.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_PRICELIST_VIEW, Me.CTXMNU_PRICELISTE_VIEWWEBSITE, Me.CTXMNU_PRICELIST_ADD, Me.CTXMNU_PRICELIST_NEW, Me.CTXMNU_PRICELIST_SELECTALL, Me.CTXMNU_PRICELIST_REMOVE_SELECTION, Me.CTXMNU_PRICELIST_REMOVE_PN, Me.CTXMNU_PRICELIST_DISPLAYALL})
        resources.ApplyResources(Me.CTXMNU_PRICELIST, "CTXMNU_PRICELIST")
        '
        'CTXMNU_PRICELIST_VIEW
        '
        Me.MenuExtender2.SetDrawMenu(Me.CTXMNU_PRICELIST_VIEW, True)
        resources.ApplyResources(Me.CTXMNU_PRICELIST_VIEW, "CTXMNU_PRICELIST_VIEW")
        Me.CTXMNU_PRICELIST_VIEW.Index = 0
        Me.CTXMNU_PRICELIST_VIEW.OwnerDraw = True
        Me.CTXMNU_PRICELIST_VIEW.Tag = "View"
        Me.MenuExtender2.SetTag(Me.CTXMNU_PRICELIST_VIEW, "View")
        '
        'CTXMNU_PRICELISTE_VIEWWEBSITE
        '
        Me.MenuExtender2.SetDrawMenu(Me.CTXMNU_PRICELISTE_VIEWWEBSITE, True)
        resources.ApplyResources(Me.CTXMNU_PRICELISTE_VIEWWEBSITE, "CTXMNU_PRICELISTE_VIEWWEBSITE")
        Me.CTXMNU_PRICELISTE_VIEWWEBSITE.Index = 1
        Me.CTXMNU_PRICELISTE_VIEWWEBSITE.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_PRICELISTE_WEBSPM, Me.CTXMNU_PRICELISTE_WEBBROWSER})
        Me.CTXMNU_PRICELISTE_VIEWWEBSITE.OwnerDraw = True
        Me.CTXMNU_PRICELISTE_VIEWWEBSITE.Tag = "Web"
        Me.MenuExtender2.SetTag(Me.CTXMNU_PRICELISTE_VIEWWEBSITE, "Web")
        '
        'CTXMNU_PRICELISTE_WEBSPM
        '
        Me.MenuExtender2.SetDrawMenu(Me.CTXMNU_PRICELISTE_WEBSPM, True)
        resources.ApplyResources(Me.CTXMNU_PRICELISTE_WEBSPM, "CTXMNU_PRICELISTE_WEBSPM")
        Me.CTXMNU_PRICELISTE_WEBSPM.Index = 0
        Me.CTXMNU_PRICELISTE_WEBSPM.OwnerDraw = True
        Me.MenuExtender2.SetTag(Me.CTXMNU_PRICELISTE_WEBSPM, Nothing)
        '
        'CTXMNU_PRICELISTE_WEBBROWSER
        '
        Me.MenuExtender2.SetDrawMenu(Me.CTXMNU_PRICELISTE_WEBBROWSER, True)
        resources.ApplyResources(Me.CTXMNU_PRICELISTE_WEBBROWSER, "CTXMNU_PRICELISTE_WEBBROWSER")
        Me.CTXMNU_PRICELISTE_WEBBROWSER.Index = 1
        Me.CTXMNU_PRICELISTE_WEBBROWSER.OwnerDraw = True
        Me.MenuExtender2.SetTag(Me.CTXMNU_PRICELISTE_WEBBROWSER, Nothing)
        '
        'CTXMNU_PRICELIST_ADD
        '
        Me.MenuExtender2.SetDrawMenu(Me.CTXMNU_PRICELIST_ADD, True)
        resources.ApplyResources(Me.CTXMNU_PRICELIST_ADD, "CTXMNU_PRICELIST_ADD")
        Me.CTXMNU_PRICELIST_ADD.Index = 2
        Me.CTXMNU_PRICELIST_ADD.OwnerDraw = True
        Me.MenuExtender2.SetTag(Me.CTXMNU_PRICELIST_ADD, Nothing)
        '
        'CTXMNU_PRICELIST_NEW
        '
        Me.MenuExtender2.SetDrawMenu(Me.CTXMNU_PRICELIST_NEW, True)
        resources.ApplyResources(Me.CTXMNU_PRICELIST_NEW, "CTXMNU_PRICELIST_NEW")
        Me.CTXMNU_PRICELIST_NEW.Index = 3
        Me.CTXMNU_PRICELIST_NEW.OwnerDraw = True
        Me.MenuExtender2.SetTag(Me.CTXMNU_PRICELIST_NEW, Nothing)
        '
        'CTXMNU_PRICELIST_SELECTALL
        '
        Me.MenuExtender2.SetDrawMenu(Me.CTXMNU_PRICELIST_SELECTALL, True)
        resources.ApplyResources(Me.CTXMNU_PRICELIST_SELECTALL, "CTXMNU_PRICELIST_SELECTALL")
        Me.CTXMNU_PRICELIST_SELECTALL.Index = 4
        Me.CTXMNU_PRICELIST_SELECTALL.OwnerDraw = True
        Me.MenuExtender2.SetTag(Me.CTXMNU_PRICELIST_SELECTALL, Nothing)
        '
        'CTXMNU_PRICELIST_REMOVE_SELECTION
        '
        Me.MenuExtender2.SetDrawMenu(Me.CTXMNU_PRICELIST_REMOVE_SELECTION, True)
        resources.ApplyResources(Me.CTXMNU_PRICELIST_REMOVE_SELECTION, "CTXMNU_PRICELIST_REMOVE_SELECTION")
        Me.CTXMNU_PRICELIST_REMOVE_SELECTION.Index = 5
        Me.CTXMNU_PRICELIST_REMOVE_SELECTION.OwnerDraw = True
        Me.MenuExtender2.SetTag(Me.CTXMNU_PRICELIST_REMOVE_SELECTION, Nothing)
        '
        'CTXMNU_PRICELIST_REMOVE_PN
        '
        Me.MenuExtender2.SetDrawMenu(Me.CTXMNU_PRICELIST_REMOVE_PN, True)
        resources.ApplyResources(Me.CTXMNU_PRICELIST_REMOVE_PN, "CTXMNU_PRICELIST_REMOVE_PN")
        Me.CTXMNU_PRICELIST_REMOVE_PN.Index = 6
        Me.CTXMNU_PRICELIST_REMOVE_PN.OwnerDraw = True
        Me.MenuExtender2.SetTag(Me.CTXMNU_PRICELIST_REMOVE_PN, Nothing)
        '
        'CTXMNU_PRICELIST_DISPLAYALL
        '
        Me.MenuExtender2.SetDrawMenu(Me.CTXMNU_PRICELIST_DISPLAYALL, True)
        resources.ApplyResources(Me.CTXMNU_PRICELIST_DISPLAYALL, "CTXMNU_PRICELIST_DISPLAYALL")
        Me.CTXMNU_PRICELIST_DISPLAYALL.Index = 7
        Me.CTXMNU_PRICELIST_DISPLAYALL.OwnerDraw = True
        Me.MenuExtender2.SetTag(Me.CTXMNU_PRICELIST_DISPLAYALL, Nothing)
        '
        'FPS_PRICELIST_Sheet1
        '
        Me.FPS_PRICELIST_Sheet1.Reset()
        Me.FPS_PRICELIST_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_PRICELIST_Sheet1.SheetName = "Sheet1"
        Me.FPS_PRICELIST_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FPS_PRICELIST_FILTRE
        '
        Me.FPS_PRICELIST_FILTRE.AccessibleDescription = Nothing
        Me.FPS_PRICELIST_FILTRE.AccessibleName = Nothing
        resources.ApplyResources(Me.FPS_PRICELIST_FILTRE, "FPS_PRICELIST_FILTRE")
        Me.FPS_PRICELIST_FILTRE.BackgroundImage = Nothing
        Me.FPS_PRICELIST_FILTRE.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_PRICELIST_FILTRE.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.ErrorProvider.SetError(Me.FPS_PRICELIST_FILTRE, resources.GetString("FPS_PRICELIST_FILTRE.Error"))
        Me.FPS_PRICELIST_FILTRE.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.FPS_PRICELIST_FILTRE, CType(resources.GetObject("FPS_PRICELIST_FILTRE.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.FPS_PRICELIST_FILTRE, CType(resources.GetObject("FPS_PRICELIST_FILTRE.IconPadding"), Integer))
        Me.FPS_PRICELIST_FILTRE.Name = "FPS_PRICELIST_FILTRE"
        Me.FPS_PRICELIST_FILTRE.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_PRICELIST_FILTRE.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_PRICELIST_FILTRE_Sheet1})
        TipAppearance4.BackColor = System.Drawing.SystemColors.Info
        TipAppearance4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        TipAppearance4.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_PRICELIST_FILTRE.TextTipAppearance = TipAppearance4
        '
        'FPS_PRICELIST_FILTRE_Sheet1
        '
        Me.FPS_PRICELIST_FILTRE_Sheet1.Reset()
        Me.FPS_PRICELIST_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_PRICELIST_FILTRE_Sheet1.SheetName = "Sheet1"
        Me.FPS_PRICELIST_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        ' TAB_HISTORY
        '
        Me.TAB_HISTORY.AccessibleDescription = Nothing
        Me.TAB_HISTORY.AccessibleName = Nothing
        resources.ApplyResources(Me.TAB_HISTORY, "TAB_HISTORY")
        Me.TAB_HISTORY.BackgroundImage = Nothing
        Me.TAB_HISTORY.Controls.Add(Me.Splitter3)
        Me.TAB_HISTORY.Controls.Add(Me.SplitContainer1)
        Me.TAB_HISTORY.Font = Nothing
        Me.TAB_HISTORY.Name = "TAB_HISTORY"
        Me.TAB_HISTORY.UseVisualStyleBackColor = True
        '
        ' Splitter3
        '
        Me.Splitter3.AccessibleDescription = Nothing
        Me.Splitter3.AccessibleName = Nothing
        resources.ApplyResources(Me.Splitter3, "Splitter3")
        Me.Splitter3.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.Splitter3, resources.GetString("Splitter3.Error"))
        Me.Splitter3.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.Splitter3, CType(resources.GetObject("Splitter3.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.Splitter3, CType(resources.GetObject("Splitter3.IconPadding"), Integer))
        Me.Splitter3.Name = "Splitter3"
        Me.Splitter3.TabStop = False
        ' 
        ' TAB_CUSTOMERINVOICE
        ' 
        Me.TAB_CUSTOMERINVOICE.AccessibleDescription = Nothing
        Me.TAB_CUSTOMERINVOICE.AccessibleName = Nothing
        resources.ApplyResources(Me.TAB_CUSTOMERINVOICE, "TAB_CUSTOMERINVOICE")
        Me.TAB_CUSTOMERINVOICE.BackgroundImage = Nothing
        Me.TAB_CUSTOMERINVOICE.Controls.Add(Me.FPS_CUSTOMERINVOICE)
        Me.TAB_CUSTOMERINVOICE.Font = Nothing
        Me.TAB_CUSTOMERINVOICE.Name = "TAB_CUSTOMERINVOICE"
        Me.TAB_CUSTOMERINVOICE.UseVisualStyleBackColor = True
        ' 
        ' FPS_CUSTOMERINVOICE
        ' 
        Me.FPS_CUSTOMERINVOICE.AccessibleDescription = Nothing
        Me.FPS_CUSTOMERINVOICE.AccessibleName = Nothing
        resources.ApplyResources(Me.FPS_CUSTOMERINVOICE, "FPS_CUSTOMERINVOICE")
        Me.FPS_CUSTOMERINVOICE.BackgroundImage = Nothing
        Me.FPS_CUSTOMERINVOICE.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_CUSTOMERINVOICE.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_CUSTOMERINVOICE.ContextMenu = Me.CTXMNU_CustomerInvoice
        Me.ErrorProvider.SetError(Me.FPS_CUSTOMERINVOICE, resources.GetString("FPS_CUSTOMERINVOICE.Error"))
        Me.FPS_CUSTOMERINVOICE.Font = Nothing
        Me.FPS_CUSTOMERINVOICE.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.ErrorProvider.SetIconAlignment(Me.FPS_CUSTOMERINVOICE, CType(resources.GetObject("FPS_CUSTOMERINVOICE.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.FPS_CUSTOMERINVOICE, CType(resources.GetObject("FPS_CUSTOMERINVOICE.IconPadding"), Integer))
        Me.FPS_CUSTOMERINVOICE.Name = "FPS_CUSTOMERINVOICE"
        Me.FPS_CUSTOMERINVOICE.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_CUSTOMERINVOICE.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_CUSTOMERINVOICE_Sheet1})
        TipAppearance5.BackColor = System.Drawing.SystemColors.Info
        TipAppearance5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        TipAppearance5.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_CUSTOMERINVOICE.TextTipAppearance = TipAppearance5
        Me.FPS_CUSTOMERINVOICE.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'CTXMNU_CustomerInvoice
        '
        Me.CTXMNU_CustomerInvoice.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_CustomerInvoice_View})
        resources.ApplyResources(Me.CTXMNU_CustomerInvoice, "CTXMNU_CustomerInvoice")
        '
        'CTXMNU_CustomerInvoice_View
        '
        Me.MenuExtender2.SetDrawMenu(Me.CTXMNU_CustomerInvoice_View, True)
        resources.ApplyResources(Me.CTXMNU_CustomerInvoice_View, "CTXMNU_CustomerInvoice_View")
        Me.CTXMNU_CustomerInvoice_View.Index = 0
        Me.CTXMNU_CustomerInvoice_View.OwnerDraw = True
        Me.CTXMNU_CustomerInvoice_View.Tag = "View"
        Me.MenuExtender2.SetTag(Me.CTXMNU_CustomerInvoice_View, "View")
        '
        'FPS_CUSTOMERINVOICE_Sheet1
        '
        Me.FPS_CUSTOMERINVOICE_Sheet1.Reset()
        Me.FPS_CUSTOMERINVOICE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_CUSTOMERINVOICE_Sheet1.SheetName = "Sheet1"
        Me.FPS_CUSTOMERINVOICE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        ' 
        ' TAB_VENDORINVOICE
        ' 
        Me.TAB_VENDORINVOICE.AccessibleDescription = Nothing
        Me.TAB_VENDORINVOICE.AccessibleName = Nothing
        resources.ApplyResources(Me.TAB_VENDORINVOICE, "TAB_VENDORINVOICE")
        Me.TAB_VENDORINVOICE.BackgroundImage = Nothing
        Me.TAB_VENDORINVOICE.Controls.Add(Me.FPS_VENDORINVOICE)
        Me.TAB_VENDORINVOICE.Font = Nothing
        Me.TAB_VENDORINVOICE.Name = "TAB_VENDORINVOICE"
        Me.TAB_VENDORINVOICE.UseVisualStyleBackColor = True
        ' 
        ' FPS_VENDORINVOICE
        ' 
        Me.FPS_VENDORINVOICE.AccessibleDescription = Nothing
        Me.FPS_VENDORINVOICE.AccessibleName = Nothing
        resources.ApplyResources(Me.FPS_VENDORINVOICE, "FPS_VENDORINVOICE")
        Me.FPS_VENDORINVOICE.BackgroundImage = Nothing
        Me.FPS_VENDORINVOICE.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_VENDORINVOICE.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_VENDORINVOICE.ContextMenu = Me.CTXMNU_VendorInvoice
        Me.ErrorProvider.SetError(Me.FPS_VENDORINVOICE, resources.GetString("FPS_VENDORINVOICE.Error"))
        Me.FPS_VENDORINVOICE.Font = Nothing
        Me.FPS_VENDORINVOICE.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.ErrorProvider.SetIconAlignment(Me.FPS_VENDORINVOICE, CType(resources.GetObject("FPS_VENDORINVOICE.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.FPS_VENDORINVOICE, CType(resources.GetObject("FPS_VENDORINVOICE.IconPadding"), Integer))
        Me.FPS_VENDORINVOICE.Name = "FPS_VENDORINVOICE"
        Me.FPS_VENDORINVOICE.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_VENDORINVOICE.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_VENDORINVOICE_Sheet1})
        TipAppearance6.BackColor = System.Drawing.SystemColors.Info
        TipAppearance6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        TipAppearance6.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_VENDORINVOICE.TextTipAppearance = TipAppearance6
        Me.FPS_VENDORINVOICE.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'CTXMNU_VendorInvoice
        '
        Me.CTXMNU_VendorInvoice.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_VendorInvoice_View})
        resources.ApplyResources(Me.CTXMNU_VendorInvoice, "CTXMNU_VendorInvoice")
        '
        'CTXMNU_VendorInvoice_View
        '
        Me.MenuExtender2.SetDrawMenu(Me.CTXMNU_VendorInvoice_View, True)
        resources.ApplyResources(Me.CTXMNU_VendorInvoice_View, "CTXMNU_VendorInvoice_View")
        Me.CTXMNU_VendorInvoice_View.Index = 0
        Me.CTXMNU_VendorInvoice_View.OwnerDraw = True
        Me.CTXMNU_VendorInvoice_View.Tag = "View"
        Me.MenuExtender2.SetTag(Me.CTXMNU_VendorInvoice_View, "View")
        '
        'FPS_VENDORINVOICE_Sheet1
        '
        Me.FPS_VENDORINVOICE_Sheet1.Reset()
        Me.FPS_VENDORINVOICE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_VENDORINVOICE_Sheet1.SheetName = "Sheet1"
        Me.FPS_VENDORINVOICE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'CTXMNU_HISTORY
        '
        Me.CTXMNU_HISTORY.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ctx_history_item, Me.CTXMNU_HISTORY_ORDER, Me.CTXMNU_HISTORY_RECEIPT, Me.CTXMNU_HISTORY_DELIVERY})
        resources.ApplyResources(Me.CTXMNU_HISTORY, "CTXMNU_HISTORY")
        '
        'ctx_history_item
        '
        Me.MenuExtender2.SetDrawMenu(Me.ctx_history_item, True)
        resources.ApplyResources(Me.ctx_history_item, "ctx_history_item")
        Me.MenuExtender2.SetImage(Me.ctx_history_item, CType(resources.GetObject("ctx_history_item.Image"), System.Drawing.Image))
        Me.ctx_history_item.Index = 0
        Me.ctx_history_item.OwnerDraw = True
        '
        'CTXMNU_HISTORY_ORDER
        '
        Me.MenuExtender2.SetDrawMenu(Me.CTXMNU_HISTORY_ORDER, True)
        resources.ApplyResources(Me.CTXMNU_HISTORY_ORDER, "CTXMNU_HISTORY_ORDER")
        Me.CTXMNU_HISTORY_ORDER.Index = 1
        Me.CTXMNU_HISTORY_ORDER.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_HISTORY_ORDER_VIEW})
        Me.CTXMNU_HISTORY_ORDER.OwnerDraw = True
        Me.MenuExtender2.SetTag(Me.CTXMNU_HISTORY_ORDER, Nothing)
        '
        'CTXMNU_HISTORY_ORDER_VIEW
        '
        Me.MenuExtender2.SetDrawMenu(Me.CTXMNU_HISTORY_ORDER_VIEW, True)
        resources.ApplyResources(Me.CTXMNU_HISTORY_ORDER_VIEW, "CTXMNU_HISTORY_ORDER_VIEW")
        Me.CTXMNU_HISTORY_ORDER_VIEW.Index = 0
        Me.CTXMNU_HISTORY_ORDER_VIEW.OwnerDraw = True
        Me.MenuExtender2.SetTag(Me.CTXMNU_HISTORY_ORDER_VIEW, Nothing)
        '
        'CTXMNU_HISTORY_RECEIPT
        '
        Me.MenuExtender2.SetDrawMenu(Me.CTXMNU_HISTORY_RECEIPT, True)
        resources.ApplyResources(Me.CTXMNU_HISTORY_RECEIPT, "CTXMNU_HISTORY_RECEIPT")
        Me.CTXMNU_HISTORY_RECEIPT.Index = 2
        Me.CTXMNU_HISTORY_RECEIPT.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_HISTORY_RECEIPT_VIEW})
        Me.CTXMNU_HISTORY_RECEIPT.OwnerDraw = True
        Me.MenuExtender2.SetTag(Me.CTXMNU_HISTORY_RECEIPT, Nothing)
        '
        'CTXMNU_HISTORY_RECEIPT_VIEW
        '
        Me.MenuExtender2.SetDrawMenu(Me.CTXMNU_HISTORY_RECEIPT_VIEW, True)
        resources.ApplyResources(Me.CTXMNU_HISTORY_RECEIPT_VIEW, "CTXMNU_HISTORY_RECEIPT_VIEW")
        Me.CTXMNU_HISTORY_RECEIPT_VIEW.Index = 0
        Me.CTXMNU_HISTORY_RECEIPT_VIEW.OwnerDraw = True
        Me.MenuExtender2.SetTag(Me.CTXMNU_HISTORY_RECEIPT_VIEW, Nothing)
        '
        'CTXMNU_HISTORY_DELIVERY
        '
        Me.MenuExtender2.SetDrawMenu(Me.CTXMNU_HISTORY_DELIVERY, True)
        resources.ApplyResources(Me.CTXMNU_HISTORY_DELIVERY, "CTXMNU_HISTORY_DELIVERY")
        Me.CTXMNU_HISTORY_DELIVERY.Index = 3
        Me.CTXMNU_HISTORY_DELIVERY.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_HISTORY_DELIVERY_VIEW})
        Me.CTXMNU_HISTORY_DELIVERY.OwnerDraw = True
        Me.MenuExtender2.SetTag(Me.CTXMNU_HISTORY_DELIVERY, Nothing)
        '
        'CTXMNU_HISTORY_DELIVERY_VIEW
        '
        Me.MenuExtender2.SetDrawMenu(Me.CTXMNU_HISTORY_DELIVERY_VIEW, True)
        resources.ApplyResources(Me.CTXMNU_HISTORY_DELIVERY_VIEW, "CTXMNU_HISTORY_DELIVERY_VIEW")
        Me.CTXMNU_HISTORY_DELIVERY_VIEW.Index = 0
        Me.CTXMNU_HISTORY_DELIVERY_VIEW.OwnerDraw = True
        Me.MenuExtender2.SetTag(Me.CTXMNU_HISTORY_DELIVERY_VIEW, Nothing)
        '
        'CBX_FAMILY
        '
        Me.CBX_FAMILY.AccessibleDescription = Nothing
        Me.CBX_FAMILY.AccessibleName = Nothing
        resources.ApplyResources(Me.CBX_FAMILY, "CBX_FAMILY")
        Me.CBX_FAMILY.BackgroundImage = Nothing
        Me.CBX_FAMILY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ErrorProvider.SetError(Me.CBX_FAMILY, resources.GetString("CBX_FAMILY.Error"))
        Me.CBX_FAMILY.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.CBX_FAMILY, CType(resources.GetObject("CBX_FAMILY.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.CBX_FAMILY, CType(resources.GetObject("CBX_FAMILY.IconPadding"), Integer))
        Me.CBX_FAMILY.Name = "CBX_FAMILY"
        '
        'TBX_STOCK_QTY
        '
        Me.TBX_STOCK_QTY.AccessibleDescription = Nothing
        Me.TBX_STOCK_QTY.AccessibleName = Nothing
        resources.ApplyResources(Me.TBX_STOCK_QTY, "TBX_STOCK_QTY")
        Me.TBX_STOCK_QTY.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.TBX_STOCK_QTY, resources.GetString("TBX_STOCK_QTY.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.TBX_STOCK_QTY, CType(resources.GetObject("TBX_STOCK_QTY.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TBX_STOCK_QTY, CType(resources.GetObject("TBX_STOCK_QTY.IconPadding"), Integer))
        Me.TBX_STOCK_QTY.Name = "TBX_STOCK_QTY"
        Me.TBX_STOCK_QTY.ReadOnly = True
        '
        'TBX_ORD_QTY
        '
        Me.TBX_ORD_QTY.AccessibleDescription = Nothing
        Me.TBX_ORD_QTY.AccessibleName = Nothing
        resources.ApplyResources(Me.TBX_ORD_QTY, "TBX_ORD_QTY")
        Me.TBX_ORD_QTY.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.TBX_ORD_QTY, resources.GetString("TBX_ORD_QTY.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.TBX_ORD_QTY, CType(resources.GetObject("TBX_ORD_QTY.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TBX_ORD_QTY, CType(resources.GetObject("TBX_ORD_QTY.IconPadding"), Integer))
        Me.TBX_ORD_QTY.Name = "TBX_ORD_QTY"
        Me.TBX_ORD_QTY.ReadOnly = True
        '
        'LBL_ORD_QTY
        '
        Me.LBL_ORD_QTY.AccessibleDescription = Nothing
        Me.LBL_ORD_QTY.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_ORD_QTY, "LBL_ORD_QTY")
        Me.ErrorProvider.SetError(Me.LBL_ORD_QTY, resources.GetString("LBL_ORD_QTY.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.LBL_ORD_QTY, CType(resources.GetObject("LBL_ORD_QTY.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_ORD_QTY, CType(resources.GetObject("LBL_ORD_QTY.IconPadding"), Integer))
        Me.LBL_ORD_QTY.Name = "LBL_ORD_QTY"
        '
        'TBX_RES_QTY
        '
        Me.TBX_RES_QTY.AccessibleDescription = Nothing
        Me.TBX_RES_QTY.AccessibleName = Nothing
        resources.ApplyResources(Me.TBX_RES_QTY, "TBX_RES_QTY")
        Me.TBX_RES_QTY.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.TBX_RES_QTY, resources.GetString("TBX_RES_QTY.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.TBX_RES_QTY, CType(resources.GetObject("TBX_RES_QTY.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TBX_RES_QTY, CType(resources.GetObject("TBX_RES_QTY.IconPadding"), Integer))
        Me.TBX_RES_QTY.Name = "TBX_RES_QTY"
        Me.TBX_RES_QTY.ReadOnly = True
        '
        'LBL_RES_QTY
        '
        Me.LBL_RES_QTY.AccessibleDescription = Nothing
        Me.LBL_RES_QTY.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_RES_QTY, "LBL_RES_QTY")
        Me.ErrorProvider.SetError(Me.LBL_RES_QTY, resources.GetString("LBL_RES_QTY.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.LBL_RES_QTY, CType(resources.GetObject("LBL_RES_QTY.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_RES_QTY, CType(resources.GetObject("LBL_RES_QTY.IconPadding"), Integer))
        Me.LBL_RES_QTY.Name = "LBL_RES_QTY"
        '
        'ErrorProvider
        '
        Me.ErrorProvider.ContainerControl = Me
        resources.ApplyResources(Me.ErrorProvider, "ErrorProvider")
        '
        'TBX_DESCRIPTION
        '
        Me.TBX_DESCRIPTION.AccessibleDescription = Nothing
        Me.TBX_DESCRIPTION.AccessibleName = Nothing
        resources.ApplyResources(Me.TBX_DESCRIPTION, "TBX_DESCRIPTION")
        Me.TBX_DESCRIPTION.BackColor = System.Drawing.Color.AliceBlue
        Me.TBX_DESCRIPTION.BackgroundImage = Nothing
        Me.TBX_DESCRIPTION.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ErrorProvider.SetError(Me.TBX_DESCRIPTION, resources.GetString("TBX_DESCRIPTION.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.TBX_DESCRIPTION, CType(resources.GetObject("TBX_DESCRIPTION.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TBX_DESCRIPTION, CType(resources.GetObject("TBX_DESCRIPTION.IconPadding"), Integer))
        Me.TBX_DESCRIPTION.Name = "TBX_DESCRIPTION"
        '
        'BTN_DESCRIPTION
        '
        Me.BTN_DESCRIPTION.AccessibleDescription = Nothing
        Me.BTN_DESCRIPTION.AccessibleName = Nothing
        resources.ApplyResources(Me.BTN_DESCRIPTION, "BTN_DESCRIPTION")
        Me.BTN_DESCRIPTION.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.BTN_DESCRIPTION, resources.GetString("BTN_DESCRIPTION.Error"))
        Me.BTN_DESCRIPTION.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.BTN_DESCRIPTION, CType(resources.GetObject("BTN_DESCRIPTION.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.BTN_DESCRIPTION, CType(resources.GetObject("BTN_DESCRIPTION.IconPadding"), Integer))
        Me.BTN_DESCRIPTION.Name = "BTN_DESCRIPTION"
        '
        ' TBX_NHA
        '
        Me.TBX_NHA.AccessibleDescription = Nothing
        Me.TBX_NHA.AccessibleName = Nothing
        resources.ApplyResources(Me.TBX_NHA, "TBX_NHA")
        Me.TBX_NHA.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.TBX_NHA, resources.GetString("TBX_NHA.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.TBX_NHA, CType(resources.GetObject("TBX_NHA.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TBX_NHA, CType(resources.GetObject("TBX_NHA.IconPadding"), Integer))
        Me.TBX_NHA.Name = "TBX_NHA"
        '
        ' LBL_NHA
        '
        Me.LBL_NHA.AccessibleDescription = Nothing
        Me.LBL_NHA.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_NHA, "LBL_NHA")
        Me.ErrorProvider.SetError(Me.LBL_NHA, resources.GetString("LBL_NHA.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.LBL_NHA, CType(resources.GetObject("LBL_NHA.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_NHA, CType(resources.GetObject("LBL_NHA.IconPadding"), Integer))
        Me.LBL_NHA.Name = "LBL_NHA"
        '
        'LBL_MANUFACTURER
        '
        Me.LBL_MANUFACTURER.AccessibleDescription = Nothing
        Me.LBL_MANUFACTURER.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_MANUFACTURER, "LBL_MANUFACTURER")
        Me.ErrorProvider.SetError(Me.LBL_MANUFACTURER, resources.GetString("LBL_MANUFACTURER.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.LBL_MANUFACTURER, CType(resources.GetObject("LBL_MANUFACTURER.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_MANUFACTURER, CType(resources.GetObject("LBL_MANUFACTURER.IconPadding"), Integer))
        Me.LBL_MANUFACTURER.Name = "LBL_MANUFACTURER"
        '
        ' LBL_ATA
        '
        Me.LBL_ATA.AccessibleDescription = Nothing
        Me.LBL_ATA.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_ATA, "LBL_ATA")
        Me.ErrorProvider.SetError(Me.LBL_ATA, resources.GetString("LBL_ATA.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.LBL_ATA, CType(resources.GetObject("LBL_ATA.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_ATA, CType(resources.GetObject("LBL_ATA.IconPadding"), Integer))
        Me.LBL_ATA.Name = "LBL_ATA"
        '
        'BTN_ATA
        '
        Me.BTN_ATA.AccessibleDescription = Nothing
        Me.BTN_ATA.AccessibleName = Nothing
        resources.ApplyResources(Me.BTN_ATA, "BTN_ATA")
        Me.BTN_ATA.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.BTN_ATA, resources.GetString("BTN_ATA.Error"))
        Me.BTN_ATA.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.BTN_ATA, CType(resources.GetObject("BTN_ATA.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.BTN_ATA, CType(resources.GetObject("BTN_ATA.IconPadding"), Integer))
        Me.BTN_ATA.Name = "BTN_ATA"
        '
        ' TBX_ATA
        '
        Me.TBX_ATA.AccessibleDescription = Nothing
        Me.TBX_ATA.AccessibleName = Nothing
        resources.ApplyResources(Me.TBX_ATA, "TBX_ATA")
        Me.TBX_ATA.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.TBX_ATA, resources.GetString("TBX_ATA.Error"))
        Me.TBX_ATA.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.TBX_ATA, CType(resources.GetObject("TBX_ATA.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))

    End Sub

#End Region

End Class
