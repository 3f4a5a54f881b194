Partial Class CTabRFQ
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents LBL_PRIORITYLEVEL As System.Windows.Forms.Label
    Friend WithEvents CBX_PRIORITYLEVEL As System.Windows.Forms.ComboBox
    Public WithEvents FPS_CONTACT_Sheet1 As FarPoint.Win.Spread.SheetView
    Public WithEvents FPS_CONTACT As FarPoint.Win.Spread.FpSpread
    Friend WithEvents TBX_TRAY As System.Windows.Forms.TextBox
    Friend WithEvents BTN_TRAY As System.Windows.Forms.Button
    Friend WithEvents LBL_TRAY As System.Windows.Forms.Label
    Friend WithEvents ShowToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents CTXMNU_RFQ_PNCOPY As System.Windows.Forms.MenuItem
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
End Class
