Partial Class FRM_CUSTOMER
    Inherits System.Windows.Forms.Form

    Friend WithEvents FPS_QUOTATION_FILTRE As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_QUOTATION_FILTRE_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Timer_Invoicing As System.Windows.Forms.Timer
    Friend WithEvents Timer_Delivery As System.Windows.Forms.Timer
    Friend WithEvents Timer_Contact As System.Windows.Forms.Timer
    Friend WithEvents Timer_Quotation As System.Windows.Forms.Timer

#Region "Contact"

    Friend WithEvents CTXMNU_INVOICING_DISPLAYALL As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_DELIVERY_DISPLAYALL As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_CONTACT_DISPLAYALL As System.Windows.Forms.MenuItem
    Friend WithEvents TAB_CATEGORY As System.Windows.Forms.TabPage
#End Region


#Region "Forward Agent"

    Friend WithEvents TAB_FORWARDAGENT As System.Windows.Forms.TabPage
    Friend WithEvents FPS_FORWARDAGENT As FarPoint.Win.Spread.FpSpread
    Friend WithEvents CTXMNU_FORWARDAGENT As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_FORWARDAGENT_VIEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_FORWARDAGENT_ADD As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_FORWARDAGENT_NEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_FORWARDAGENT_REMOVE As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_FORWARDAGENT_DISPLAYALL As System.Windows.Forms.MenuItem
    Friend WithEvents FPS_FORWARDAGENT_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FPS_FORWARDAGENT_FILTRE As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_FORWARDAGENT_FILTRE_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Timer_ForwardAgent As System.Windows.Forms.Timer
#End Region


#Region "Category"

    Friend WithEvents FPS_CATEGORY As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_CATEGORY_Sheet1 As FarPoint.Win.Spread.SheetView
#End Region

    Friend WithEvents CTXMNU_INVOICING_CREATEFROM As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_DELIVERY_CREATEFROM As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_QUOTATION As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_QUOTATION_VIEWQUOT As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_QUOTATION_MODIFYQUOT As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_QUOTATION_DISPLAYALL As System.Windows.Forms.MenuItem
    Friend WithEvents LBL_MODEPAYMENT As System.Windows.Forms.Label
    Friend WithEvents LBL_DELAYPAYMENT As System.Windows.Forms.Label
    Friend WithEvents CBX_MODE_PAYMENT As System.Windows.Forms.ComboBox
    Friend WithEvents CBX_DELAY_PAYMENT As System.Windows.Forms.ComboBox
End Class
