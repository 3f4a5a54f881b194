Partial Class FRM_VENDOR
    Inherits System.Windows.Forms.Form

    Friend WithEvents TBX_MAIN_ADDRESS_1 As System.Windows.Forms.TextBox
    Friend WithEvents TBX_MAIN_ZC As System.Windows.Forms.TextBox
    Friend WithEvents TBX_MAIN_CITY As System.Windows.Forms.TextBox
    Friend WithEvents TBX_MAIN_ADDRESS_2 As System.Windows.Forms.TextBox
    Friend WithEvents TBX_MAIN_ADDRESS_3 As System.Windows.Forms.TextBox
    Friend WithEvents TBX_MAIN_PHONE As System.Windows.Forms.TextBox
    Friend WithEvents TBX_MAIN_FAX As System.Windows.Forms.TextBox
    Friend WithEvents TBX_MAIN_MAIL As System.Windows.Forms.TextBox
    Friend WithEvents LBL_MAIN_PHONE As System.Windows.Forms.Label
    Friend WithEvents LBL_MAIN_FAX As System.Windows.Forms.Label
    Friend WithEvents LBL_MAIN_MAIL As System.Windows.Forms.Label
    Friend WithEvents TAB_CONTACT As System.Windows.Forms.TabPage
    Friend WithEvents LBL_CODE As System.Windows.Forms.Label
    Friend WithEvents LBL_NAME As System.Windows.Forms.Label
    Friend WithEvents TBX_NAME As System.Windows.Forms.TextBox
    Friend WithEvents TAB_QUOTATIONS_ORDERS As System.Windows.Forms.TabControl
    Friend WithEvents TAB_CERTIFICATIONS As System.Windows.Forms.TabPage
    Friend WithEvents LBL_RELIABILITY As System.Windows.Forms.Label
    Friend WithEvents LBL_MOV As System.Windows.Forms.Label
    Friend WithEvents TBX_MOV As System.Windows.Forms.TextBox
    Friend WithEvents TAB_RFQ As System.Windows.Forms.TabPage
    Friend WithEvents TAB_PRICE_LIST As System.Windows.Forms.TabPage
    Friend WithEvents CBX_CURRENCY As System.Windows.Forms.ComboBox
    Friend WithEvents CBX_RELIABILITY As System.Windows.Forms.ComboBox
    Friend WithEvents CBX_VAT As System.Windows.Forms.ComboBox
    Friend WithEvents CBX_MAIN_ADDRESS_COUNTRY As System.Windows.Forms.ComboBox
    Friend WithEvents LBL_MAIN_WEBSITE As System.Windows.Forms.Label
    Friend WithEvents TBX_MAIN_WEBSITE As System.Windows.Forms.TextBox
    Friend WithEvents TAB_SITE_ADDRESS As System.Windows.Forms.TabPage
    Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents CTXMNU_SITE As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_SITE_VIEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_SITE_NEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_SITE_DEL As System.Windows.Forms.MenuItem
    Friend WithEvents MenuExtender1 As VelveVik.MenuExtender
    Friend WithEvents LBL_PERCENT As System.Windows.Forms.Label
    Friend WithEvents FPS_SITE_ADDRESS As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_SITE_ADDRESS_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
