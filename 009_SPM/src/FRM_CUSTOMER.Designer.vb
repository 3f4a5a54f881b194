Partial Class FRM_CUSTOMER
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument

    Friend WithEvents CTXMNU_DELIVERY_VIEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_DELIVERY_NEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_DELIVERY_DEL As System.Windows.Forms.MenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents MenuExtender1 As VelveVik.MenuExtender
    Friend WithEvents CTXMNU_CONTACT As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_CONTACT_VIEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_CONTACT_NEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_CONTACT_DEL As System.Windows.Forms.MenuItem
    Friend WithEvents FPS_INVOICING_ADDRESS As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_INVOICING_ADDRESS_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents TAB_ADDRESS As System.Windows.Forms.TabControl
    Friend WithEvents FPS_DELIVERY_ADDRESS As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_DELIVERY_ADDRESS_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FPS_CONTACT As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_CONTACT_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FPS_QUOTATION As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_QUOTATION_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents PCT_MAIL As System.Windows.Forms.PictureBox
    Friend WithEvents PCT_WEB As System.Windows.Forms.PictureBox
    Friend WithEvents FPS_INVOICING_ADDRESS_FILTRE As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_INVOICING_ADDRESS_FILTRE_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FPS_DELIVERY_ADDRESS_FILTRE As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_DELIVERY_ADDRESS_FILTRE_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FPS_CONTACT_FILTRE As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_CONTACT_FILTRE_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
