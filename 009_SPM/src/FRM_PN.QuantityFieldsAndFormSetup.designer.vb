Partial Class FRM_PN
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(FRM_PN))
        Me.ErrorProvider.SetIconPadding(Me.TBX_ATA, CType(resources.GetObject("TBX_ATA.IconPadding"), Integer))
        Me.TBX_ATA.Name = "TBX_ATA"
        '
        'TBX_DIS_QTY
        '
        Me.TBX_DIS_QTY.AccessibleDescription = Nothing
        Me.TBX_DIS_QTY.AccessibleName = Nothing
        resources.ApplyResources(Me.TBX_DIS_QTY, "TBX_DIS_QTY")
        Me.TBX_DIS_QTY.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.TBX_DIS_QTY, resources.GetString("TBX_DIS_QTY.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.TBX_DIS_QTY, CType(resources.GetObject("TBX_DIS_QTY.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TBX_DIS_QTY, CType(resources.GetObject("TBX_DIS_QTY.IconPadding"), Integer))
        Me.TBX_DIS_QTY.Name = "TBX_DIS_QTY"
        Me.TBX_DIS_QTY.ReadOnly = True
        '
        'LBL_DIS_QTY
        '
        Me.LBL_DIS_QTY.AccessibleDescription = Nothing
        Me.LBL_DIS_QTY.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_DIS_QTY, "LBL_DIS_QTY")
        Me.ErrorProvider.SetError(Me.LBL_DIS_QTY, resources.GetString("LBL_DIS_QTY.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.LBL_DIS_QTY, CType(resources.GetObject("LBL_DIS_QTY.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_DIS_QTY, CType(resources.GetObject("LBL_DIS_QTY.IconPadding"), Integer))
        Me.LBL_DIS_QTY.Name = "LBL_DIS_QTY"
        '
        'BTN_PRECITEM
        '
        Me.BTN_PRECITEM.AccessibleDescription = Nothing
        Me.BTN_PRECITEM.AccessibleName = Nothing
        resources.ApplyResources(Me.BTN_PRECITEM, "BTN_PRECITEM")
        Me.BTN_PRECITEM.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.BTN_PRECITEM, resources.GetString("BTN_PRECITEM.Error"))
        Me.BTN_PRECITEM.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.BTN_PRECITEM, CType(resources.GetObject("BTN_PRECITEM.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.BTN_PRECITEM, CType(resources.GetObject("BTN_PRECITEM.IconPadding"), Integer))
        Me.BTN_PRECITEM.Name = "BTN_PRECITEM"
        '
        'BTN_NEXTITEM
        '
        Me.BTN_NEXTITEM.AccessibleDescription = Nothing
        Me.BTN_NEXTITEM.AccessibleName = Nothing
        resources.ApplyResources(Me.BTN_NEXTITEM, "BTN_NEXTITEM")
        Me.BTN_NEXTITEM.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.BTN_NEXTITEM, resources.GetString("BTN_NEXTITEM.Error"))
        Me.BTN_NEXTITEM.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.BTN_NEXTITEM, CType(resources.GetObject("BTN_NEXTITEM.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.BTN_NEXTITEM, CType(resources.GetObject("BTN_NEXTITEM.IconPadding"), Integer))
        Me.BTN_NEXTITEM.Name = "BTN_NEXTITEM"
        '
        'LBL_STOCK_QTY
        '
        Me.LBL_STOCK_QTY.AccessibleDescription = Nothing
        Me.LBL_STOCK_QTY.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_STOCK_QTY, "LBL_STOCK_QTY")
        Me.ErrorProvider.SetError(Me.LBL_STOCK_QTY, resources.GetString("LBL_STOCK_QTY.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.LBL_STOCK_QTY, CType(resources.GetObject("LBL_STOCK_QTY.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_STOCK_QTY, CType(resources.GetObject("LBL_STOCK_QTY.IconPadding"), Integer))
        Me.LBL_STOCK_QTY.Name = "LBL_STOCK_QTY"
        '
        'TBX_Manufacturer
        '
        Me.TBX_Manufacturer.AccessibleDescription = Nothing
        Me.TBX_Manufacturer.AccessibleName = Nothing
        resources.ApplyResources(Me.TBX_Manufacturer, "TBX_Manufacturer")
        Me.TBX_Manufacturer.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.TBX_Manufacturer, resources.GetString("TBX_Manufacturer.Error"))
        Me.TBX_Manufacturer.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.TBX_Manufacturer, CType(resources.GetObject("TBX_Manufacturer.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TBX_Manufacturer, CType(resources.GetObject("TBX_Manufacturer.IconPadding"), Integer))
        Me.TBX_Manufacturer.Name = "TBX_Manufacturer"
        Me.TBX_Manufacturer.TypeDeTiers = TalvoVia.RSCache.typeCacheTiers.Tout
        '
        'FRM_PN
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.TBX_Manufacturer)
        Me.Controls.Add(Me.TBX_ATA)
        Me.Controls.Add(Me.TBX_NHA)
        Me.Controls.Add(Me.TBX_DESCRIPTION)
        Me.Controls.Add(Me.TBX_STOCK_QTY)
        Me.Controls.Add(Me.TBX_ORD_QTY)
        Me.Controls.Add(Me.TBX_RES_QTY)
        Me.Controls.Add(Me.TBX_PN)
        Me.Controls.Add(Me.TBX_DIS_QTY)
        Me.Controls.Add(Me.BTN_ATA)
        Me.Controls.Add(Me.LBL_ATA)
        Me.Controls.Add(Me.LBL_MANUFACTURER)
        Me.Controls.Add(Me.LBL_NHA)
        Me.Controls.Add(Me.BTN_DESCRIPTION)
        Me.Controls.Add(Me.LBL_STOCK_QTY)
        Me.Controls.Add(Me.LBL_ORD_QTY)
        Me.Controls.Add(Me.LBL_RES_QTY)
        Me.Controls.Add(Me.TAB_PN)
        Me.Controls.Add(Me.LBL_DESCRIPTION)
        Me.Controls.Add(Me.LBL_PN)
        Me.Controls.Add(Me.LBL_FAMILY)
        Me.Controls.Add(Me.CBX_FAMILY)
        Me.Controls.Add(Me.TAB_ORDERS)
        Me.Controls.Add(Me.LBL_DIS_QTY)
        Me.Controls.Add(Me.BTN_PRECITEM)
        Me.Controls.Add(Me.BTN_NEXTITEM)
        Me.Controls.Add(Me.FPS_ALTERNATE2)
        Me.Controls.Add(Me.FPS_STORES_DETAILS)
        Me.Font = Nothing
        Me.Name = "FRM_PN"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.gv_history, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctx_history.ResumeLayout(False)
        Me.TAB_PN.ResumeLayout(False)
        Me.TAB_GENERALDATA.ResumeLayout(False)
        Me.GBP_EFFECTIVITY.ResumeLayout(False)
        CType(Me.FPS_EFFECTIVITY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_EFFECTIVITY_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBP_CIVILMILITARYPART.ResumeLayout(False)
        Me.GBP_GONOGOGOIF.ResumeLayout(False)
        Me.TAB_STORES.ResumeLayout(False)
        CType(Me.FPS_STORES, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_STORES_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_ALTERNATE.ResumeLayout(False)
        CType(Me.FPS_ALTERNATE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_ALTERNATE_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_ALTERNATE_FILTRE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_ALTERNATE_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_CHARACTERISTIC.ResumeLayout(False)
        CType(Me.FPS_CHARACTERISTIC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_CHARACTERISTIC_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_DIMENSION.ResumeLayout(False)
        Me.GPB_BOX.ResumeLayout(False)
        Me.GPB_BOX.PerformLayout()
        Me.GPB_ITEM.ResumeLayout(False)
        Me.GPB_ITEM.PerformLayout()
        Me.TAB_UOM.ResumeLayout(False)
        Me.TAB_UOM.PerformLayout()
        CType(Me.FPS_UOM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_UOM_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_KIT.ResumeLayout(False)
        CType(Me.FPS_KIT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_KIT_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_KIT_FILTRE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_KIT_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_POTENTIALS.ResumeLayout(False)
        Me.TAB_POTENTIALS.PerformLayout()
        Me.TAB_OTHERDATA.ResumeLayout(False)
        Me.TAB_OTHERDATA.PerformLayout()
        Me.TAB_COMMENT.ResumeLayout(False)
        Me.TAB_PICTURES.ResumeLayout(False)
        CType(Me.FPS_ALTERNATE2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_ALTERNATE2_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_STORES_DETAILS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_STORES_DETAILS_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_ORDERS.ResumeLayout(False)
        Me.TAB_QUOTATION.ResumeLayout(False)
        CType(Me.FPS_QUOTATION, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_QUOTATION_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_QUOTATION_FILTRE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_QUOTATION_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_REQUISITION.ResumeLayout(False)
        CType(Me.FPS_REQUISITION, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_REQUISITION_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_REQUISITION_FILTRE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_REQUISITION_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_RFQ.ResumeLayout(False)
        CType(Me.FPS_RFQ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_RFQ_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_RFQ_FILTRE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_RFQ_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_PO.ResumeLayout(False)
        CType(Me.FPS_PO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_PO_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_PO_FILTRE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_PO_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_VENDORS.ResumeLayout(False)
        CType(Me.FPS_PRICELIST, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_PRICELIST_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_PRICELIST_FILTRE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_PRICELIST_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_HISTORY.ResumeLayout(False)
        Me.TAB_CUSTOMERINVOICE.ResumeLayout(False)
        CType(Me.FPS_CUSTOMERINVOICE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_CUSTOMERINVOICE_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_VENDORINVOICE.ResumeLayout(False)
        CType(Me.FPS_VENDORINVOICE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_VENDORINVOICE_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
