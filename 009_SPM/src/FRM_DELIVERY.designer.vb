Partial Class FRM_DELIVERY
    Inherits System.Windows.Forms.Form

    Friend WithEvents CBX_DELIVERYTYPE As System.Windows.Forms.ComboBox
    Friend WithEvents TAB_GENERAL As System.Windows.Forms.TabPage
    Friend WithEvents TAB_REQUISITION As System.Windows.Forms.TabPage
    Friend WithEvents TAB_CUSTOMS As System.Windows.Forms.TabPage
    Friend WithEvents RTB_PARTIAL As System.Windows.Forms.RichTextBox
    Friend WithEvents CHB_PARTIAL As System.Windows.Forms.CheckBox
    Friend WithEvents LBL_DELIVERYTYPE As System.Windows.Forms.Label
    Friend WithEvents LBL_CUSTOMERREF As System.Windows.Forms.Label
    Friend WithEvents CBX_SITE As System.Windows.Forms.ComboBox
    Friend WithEvents LBL_OUTLET As System.Windows.Forms.Label
    Friend WithEvents TBX_CUSTOMERREF As System.Windows.Forms.TextBox
    Friend WithEvents CTXMNU_DELIVERY_ADD As System.Windows.Forms.MenuItem
    Friend WithEvents TAB_DELIVERY As System.Windows.Forms.TabControl
    Friend WithEvents TAB_MAIN As System.Windows.Forms.TabControl
    Friend WithEvents RTB_COMMENT As System.Windows.Forms.RichTextBox
    Friend WithEvents CTXMNU_DELIVERY_PNINFOS As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_DELIVERY_PNCOPY As System.Windows.Forms.MenuItem
    Friend WithEvents CHB_COLLECTEDBYFA As System.Windows.Forms.CheckBox
    Friend WithEvents CHB_SHIPPED As System.Windows.Forms.CheckBox
    Friend WithEvents DTP_COLLECTEDBYFA As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTP_SHIPPED As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTP_HANDDELIVERED As System.Windows.Forms.DateTimePicker
    Friend WithEvents BTN_CREATERF As System.Windows.Forms.Button
    Friend WithEvents PCB_AUTO As System.Windows.Forms.PictureBox
    Friend WithEvents PCB_AUTOGENERATE As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TBX_COCENCLOSED As System.Windows.Forms.TextBox
    Friend WithEvents CTXMNU_DELIVERY_VIEW_RF As System.Windows.Forms.MenuItem

End Class
