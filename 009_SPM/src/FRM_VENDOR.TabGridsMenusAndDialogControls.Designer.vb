Partial Class FRM_VENDOR
    Inherits System.Windows.Forms.Form

    Friend WithEvents FPS_CONTACT As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_CONTACT_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FPS_CERTIFICATION As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_CERTIFICATION_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FPS_RFQ As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_RFQ_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FPS_PRICELIST As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_PRICELIST_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents CTXMNU_CONTACT As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_CONTACT_VIEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_CONTACT_NEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_CONTACT_DEL As System.Windows.Forms.MenuItem
    Friend WithEvents PCT_MAIL As System.Windows.Forms.PictureBox
    Friend WithEvents PCT_WEB As System.Windows.Forms.PictureBox
    Friend WithEvents CTXMNU_CERTIFICATION As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_CERTIFICATION_ADD As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_CERTIFICATION_DEL As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_PRICELIST As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_PRICELIST_VIEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_PRICELIST_ADD As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_PRICELIST_NEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_PRICELIST_REMOVE_PN As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_PRICELIST_REMOVE_SELECTION As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_PRICELIST_EXPORT As System.Windows.Forms.MenuItem
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents CTXMNU_PRICELIST_IMPORT As System.Windows.Forms.MenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents CTXMNU_PRICELIST_SELECTALL As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_PRICELIST_IMPORT_REPLACE As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_PRICELIST_IMPORT_ADD As System.Windows.Forms.MenuItem
    Friend WithEvents FPS_SITE_ADDRESS_FILTRE As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_SITE_ADDRESS_FILTRE_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
