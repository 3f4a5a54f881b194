Partial Class FRM_REQUISITION
    Inherits System.Windows.Forms.Form

    Friend WithEvents CTXMNU_REQUISITION_EXCHRATEDATE As System.Windows.Forms.MenuItem
    Friend WithEvents BTN_CONSOLIDATE As System.Windows.Forms.Button
    Friend WithEvents CTXMNU_REQUISITION_SYNCHRONIZE_PO As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_REQUISITION_DELETE_PO As System.Windows.Forms.MenuItem
    Friend WithEvents PCB_INTERSITE As System.Windows.Forms.PictureBox
    Friend WithEvents btn_POStatus As System.Windows.Forms.Button
    Friend WithEvents TBX_CUSTOMER As SPM_Core.CacheTools.Tiers.TextBoxTiers
    Friend WithEvents TAB_INVOICE As System.Windows.Forms.TabPage
    Friend WithEvents FPS_Invoice As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_Invoice_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents CTXMNU_INVOICE As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_INVOICE_VIEW As System.Windows.Forms.MenuItem
End Class
