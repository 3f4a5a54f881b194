Partial Class FRM_Site
    Inherits System.Windows.Forms.Form

    Friend WithEvents TBX_MAIN_CITY As System.Windows.Forms.TextBox
    Friend WithEvents TBX_MAIN_ADDRESS_2 As System.Windows.Forms.TextBox
    Friend WithEvents TBX_MAIN_ADDRESS_3 As System.Windows.Forms.TextBox
    Friend WithEvents TBX_MAIN_PHONE As System.Windows.Forms.TextBox
    Friend WithEvents TBX_MAIN_FAX As System.Windows.Forms.TextBox
    Friend WithEvents TBX_MAIN_MAIL As System.Windows.Forms.TextBox
    Friend WithEvents LBL_MAIN_PHONE As System.Windows.Forms.Label
    Friend WithEvents LBL_MAIN_FAX As System.Windows.Forms.Label
    Friend WithEvents LBL_MAIN_MAIL As System.Windows.Forms.Label
    Friend WithEvents LBL_MAIN_WEBSITE As System.Windows.Forms.Label
    Friend WithEvents TBX_MAIN_WEBSITE As System.Windows.Forms.TextBox
    Friend WithEvents PCT_WEB As System.Windows.Forms.PictureBox
    Friend WithEvents FPS_CONTACT_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FPS_STORES_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents CTXMNU_CONTACT As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_CONTACT_VIEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_CONTACT_NEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_CONTACT_DEL As System.Windows.Forms.MenuItem
    Friend WithEvents MenuExtender1 As VelveVik.MenuExtender
    Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents LBL_VAT As System.Windows.Forms.Label
    Friend WithEvents CBX_VAT As System.Windows.Forms.ComboBox
    Friend WithEvents CTXMNU_STORE As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_STORE_VIEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_STORE_ADD As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_STORE_NEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_STORE_REMOVE As System.Windows.Forms.MenuItem
    Friend WithEvents FPS_CONTACT_FILTRE_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FPS_STORES_FILTRE_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Timer_Contact As System.Windows.Forms.Timer
    Friend WithEvents Timer_Store As System.Windows.Forms.Timer
    Friend WithEvents CTXMNU_CONTACT_DISPLAYALL As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_STORE_DISPLAYALL As System.Windows.Forms.MenuItem
    Friend WithEvents LBL_DELAYPAYMENT As System.Windows.Forms.Label
    Friend WithEvents CBX_DELAY_PAYMENT As System.Windows.Forms.ComboBox
    Friend WithEvents TAB_INVOICING_ADDRESS As System.Windows.Forms.TabPage
    Friend WithEvents TAB_DELIVERY_ADDRESS As System.Windows.Forms.TabPage
    Friend WithEvents FPS_INVOICING_ADDRESS_FILTRE_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FPS_DELIVERY_ADDRESS_FILTRE_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FPS_INVOICING_ADDRESS_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FPS_DELIVERY_ADDRESS_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents CTXMNU_INVOICING As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_INVOICING_VIEW As System.Windows.Forms.MenuItem

End Class
