Partial Class FRM_CUSTOMER
    Inherits System.Windows.Forms.Form

    Friend WithEvents FPS_REQUISITION As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_REQUISITION_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FPS_REQUISITION_FILTRE As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_REQUISITION_FILTRE_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents TAB_REPAIRREQ As System.Windows.Forms.TabPage
    Friend WithEvents CTXMNU_REQUISITION As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_REQUISITION_VIEWREQ As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_REQUISITION_DISPLAYALL As System.Windows.Forms.MenuItem
    Friend WithEvents Timer_Requisition As System.Windows.Forms.Timer
    Friend WithEvents Timer_RepairQuot As System.Windows.Forms.Timer
    Friend WithEvents Timer_RepairReq As System.Windows.Forms.Timer
    Friend WithEvents TAB_REQUISITIONS As System.Windows.Forms.TabPage
    Friend WithEvents CHB_FREIGHTINCLUDED As System.Windows.Forms.CheckBox
    Friend WithEvents LBL_MAIN_STATE As System.Windows.Forms.Label
    Friend WithEvents TBX_MAIN_STATE As System.Windows.Forms.TextBox
    Friend WithEvents CHB_INSURANCE As System.Windows.Forms.CheckBox
    Friend WithEvents CHB_TERMS As System.Windows.Forms.CheckBox
    Friend WithEvents TBX_SALESPERSON As System.Windows.Forms.TextBox
    Friend WithEvents LBL_SALESPERSON As System.Windows.Forms.Label
    Friend WithEvents BTN_SALESPERSON As System.Windows.Forms.Button
    Friend WithEvents TAB_NOTE As System.Windows.Forms.TabPage
    Friend WithEvents TBX_NOTE As System.Windows.Forms.TextBox
    Friend WithEvents TAB_INVOICE As System.Windows.Forms.TabPage
    Friend WithEvents FPS_INVOICE As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_INVOICE_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FPS_INVOICE_FILTRE As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_INVOICE_FILTRE_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Timer_Invoice As System.Windows.Forms.Timer
    Friend WithEvents CTXMNU_INVOICE As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_INVOICE_DISPLAYALL As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_INVOICE_VIEW As System.Windows.Forms.MenuItem
    Friend WithEvents TBX_VATNB As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CBX_OPTIONEXCHANGERATEDATE As System.Windows.Forms.ComboBox
    Friend WithEvents LBL_EXCHANGERATEDATEOPTION As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TBX_SafetyCaf As System.Windows.Forms.TextBox
    Friend WithEvents CHB_SafetyCaf As System.Windows.Forms.CheckBox
    Friend WithEvents btn_POStatus As System.Windows.Forms.Button

End Class
