Partial Public Class FRM_REQUISITION
    Inherits System.Windows.Forms.Form


    Friend WithEvents RTB_COMMENT As System.Windows.Forms.RichTextBox
    Friend WithEvents LBL_TOTAL_WT As System.Windows.Forms.Label
    Friend WithEvents TBX_TOTAL_WT As System.Windows.Forms.TextBox

    Friend WithEvents TBX_TOTAL_IAT As System.Windows.Forms.TextBox
    Friend WithEvents LBL_TOTAL_IAT As System.Windows.Forms.Label
    Friend WithEvents LBL_VAT As System.Windows.Forms.Label

    Friend WithEvents TAB_DELIVERY_ADDRESS As System.Windows.Forms.TabPage
    Friend WithEvents TAB_INVOICING_ADDRESS As System.Windows.Forms.TabPage
    Friend WithEvents TBX_CUSTOMER_REF As System.Windows.Forms.TextBox
    Friend WithEvents LBL_CUSTOMER_REF As System.Windows.Forms.Label
    Friend WithEvents LBL_CUSTOMER As System.Windows.Forms.Label
    Friend WithEvents BTN_DELIVERY_SITE As System.Windows.Forms.Button

    Friend WithEvents BTN_INVOICING_SITE As System.Windows.Forms.Button
    Friend WithEvents LBL_DELIVERY_ADDRESS_ADDRESS As System.Windows.Forms.Label
    Friend WithEvents LBL_DELIVERY_ADDRESS_ZC As System.Windows.Forms.Label
    Friend WithEvents LBL_DELIVERY_ADDRESS_CITY As System.Windows.Forms.Label
    Friend WithEvents LBL_DELIVERY_ADDRESS_COUNTRY As System.Windows.Forms.Label
    Friend WithEvents LBL_DELIVERY_ADDRESS_PHONE As System.Windows.Forms.Label
    Friend WithEvents LBL_DELIVERY_ADDRESS_FAX As System.Windows.Forms.Label
    Friend WithEvents LBL_DELIVERY_ADDRESS_MAIL As System.Windows.Forms.Label
    Friend WithEvents LBL_DELIVERY_ADDRESS_SITE As System.Windows.Forms.Label
    Friend WithEvents LBL_INVOICING_ADDRESS_ADDRESS As System.Windows.Forms.Label
    Friend WithEvents LBL_INVOICING_ADDRESS_ZC As System.Windows.Forms.Label
    Friend WithEvents LBL_INVOICING_ADDRESS_CITY As System.Windows.Forms.Label
    Friend WithEvents LBL_INVOICING_ADDRESS_COUNTRY As System.Windows.Forms.Label
    Friend WithEvents LBL_INVOICING_ADDRESS_PHONE As System.Windows.Forms.Label
    Friend WithEvents LBL_INVOICING_ADDRESS_FAX As System.Windows.Forms.Label
    Friend WithEvents LBL_INVOICING_ADDRESS_MAIL As System.Windows.Forms.Label
    Friend WithEvents LBL_INVOICING_ADDRESS_SITE As System.Windows.Forms.Label
    Friend WithEvents CBX_SITE As System.Windows.Forms.ComboBox
    Friend WithEvents CBX_VAT As System.Windows.Forms.ComboBox
    Friend WithEvents TAB_DELIVERY As System.Windows.Forms.TabPage
    Friend WithEvents FPS_DELIVERY As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_DELIVERY_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents MenuExtender1 As VelveVik.MenuExtender
    Friend WithEvents TAB_REQUISITION_FOLLOWUP As System.Windows.Forms.TabControl
    Friend WithEvents TAB_PO_GEN As System.Windows.Forms.TabPage
    Friend WithEvents FPS_REQUISITION As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_REQUISITION_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FPS_PO_GEN As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_PO_GEN_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents LBL_PAYMENT_MODE As System.Windows.Forms.Label
    Friend WithEvents CBX_PAYMENT_MODE As System.Windows.Forms.ComboBox
    Friend WithEvents CBX_CURRENCY As System.Windows.Forms.ComboBox
    Friend WithEvents LBL_CURRENCY As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents TAB_GENERALINFOS As System.Windows.Forms.TabControl
    Friend WithEvents DTP_DATE As System.Windows.Forms.DateTimePicker
End Class
