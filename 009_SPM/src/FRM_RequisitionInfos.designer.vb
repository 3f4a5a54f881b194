Partial Class FRM_RequisitionInfos
    Inherits System.Windows.Forms.Form

    Friend WithEvents CTXMNU_STOCK_ADD As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_STOCK_VIEW As System.Windows.Forms.MenuItem
    'Onglet Fournisseur
    Friend WithEvents TAB_VENDOR As System.Windows.Forms.TabPage
    Friend WithEvents FPS_VENDOR As FarPoint.Win.Spread.FpSpread
    Friend WithEvents CTXMNU_VENDOR As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_VENDOR_VIEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_VENDOR_ADD As System.Windows.Forms.MenuItem
    Friend WithEvents FPS_VENDOR_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Timer_Vendor As System.Windows.Forms.Timer
    Friend WithEvents CTXMNU_RFQ As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_RFQ_VIEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_PO As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_PO_VIEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_QUOT As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_QUOT_VIEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_REQ As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_REQ_VIEW As System.Windows.Forms.MenuItem
    Friend WithEvents TAB_PN As System.Windows.Forms.TabPage
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents TAB_COMMENT As System.Windows.Forms.TabPage
    Friend WithEvents RCT As System.Windows.Forms.RichTextBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_VENDOR_WEBSPM As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_VENDOR_WEBBROWSER As System.Windows.Forms.MenuItem
End Class
