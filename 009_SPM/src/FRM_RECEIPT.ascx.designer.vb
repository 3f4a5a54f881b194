Imports FarPoint.Win
Partial Public Class FRM_RECEIPT
    Inherits System.Windows.Forms.Form
    Implements SPM.I_MdiDocument, SPM.IDoc
#Region " Windows Form Designer generated variables "

    Friend WithEvents FPS_RECEIPT As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_RECEIPT_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents LBL_FORWARDAGENT As System.Windows.Forms.Label
    Friend WithEvents CBX_FORWARDAGENT As System.Windows.Forms.ComboBox
    Friend WithEvents DTP_DATE As System.Windows.Forms.DateTimePicker
    Friend WithEvents MenuExtender1 As VelveVik.MenuExtender
    Friend WithEvents BTN_ORDER As System.Windows.Forms.Button
    Friend WithEvents CTXMNU_RECEIPT As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_RECEIPT_VIEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_RECEIPT_VIEW_PN As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_RECEIPT_ADD As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_RECEIPT_ALTERNATE As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_RECEIPT_DUPLICATE As System.Windows.Forms.MenuItem
    Friend WithEvents TAB_RECEIPT_NOTE As System.Windows.Forms.TabPage
    Friend WithEvents FPS_PACKAGES As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_PACKAGES_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents CTXMNU_PACKAGE As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_PACKAGE_NEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_PACKAGE_DELETE As System.Windows.Forms.MenuItem
    Friend WithEvents TBX_VENDOR As System.Windows.Forms.TextBox
    Friend WithEvents LBL_VENDOR As System.Windows.Forms.Label
    Friend WithEvents TBX_IMPORTDOC As System.Windows.Forms.TextBox
    Friend WithEvents LBL_IMPORTDOC As System.Windows.Forms.Label
    Friend WithEvents LBL_BOE As System.Windows.Forms.Label
    Friend WithEvents TBX_BOE As System.Windows.Forms.TextBox
    Friend WithEvents LBL_NUMBER As System.Windows.Forms.Label
    Friend WithEvents TBX_NUMBER As System.Windows.Forms.TextBox
    Friend WithEvents BTN_NUMBER As System.Windows.Forms.Button
    Friend WithEvents LBL_ITEM As System.Windows.Forms.Label
    Friend WithEvents LBL_CUSTOMSDATE As System.Windows.Forms.Label
    Friend WithEvents DTP_CUSTOMSDATE As System.Windows.Forms.DateTimePicker
    Friend WithEvents TBX_ITEM As System.Windows.Forms.TextBox
    Friend WithEvents CBX_PRIORITYLEVEL As System.Windows.Forms.ComboBox
    Friend WithEvents LBL_PRIORITYLEVEL As System.Windows.Forms.Label
    Friend WithEvents CBX_SITE As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CBX_RECEIPTTYPE As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ShowToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TAB_GENERAL As System.Windows.Forms.TabPage
    Friend WithEvents TAB_PO As System.Windows.Forms.TabPage
    Friend WithEvents TAB_CUSTOMS As System.Windows.Forms.TabPage
    Friend WithEvents RTB_COMMENT As System.Windows.Forms.RichTextBox
    Friend WithEvents CTXMNU_RECEIPT_PNCOPY As System.Windows.Forms.MenuItem
    Friend WithEvents LBL_SUPPCOC As System.Windows.Forms.Label
    Friend WithEvents TBX_SUPPCOC As System.Windows.Forms.TextBox
#End Region

End Class
