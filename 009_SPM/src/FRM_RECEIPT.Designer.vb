Partial Class FRM_RECEIPT
    Inherits System.Windows.Forms.Form

#Region "variables"


    Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents PCT_DROPSHIPMENT As System.Windows.Forms.PictureBox
    Friend WithEvents ErrorProviderWarning As System.Windows.Forms.ErrorProvider
    Friend WithEvents PCT_AUTOGENERATE As System.Windows.Forms.PictureBox
    Friend WithEvents CTXMNU_RECEIPT_SetManufacturer As System.Windows.Forms.MenuItem
    Friend WithEvents TAB_RRQ As System.Windows.Forms.TabPage
    Friend WithEvents btn_rrq As System.Windows.Forms.Button
    Friend WithEvents TBX_RRQ As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TAB_RO As System.Windows.Forms.TabPage
    Friend WithEvents btn_Ro As System.Windows.Forms.Button
    Friend WithEvents tbx_ro As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btn_custSuppliedMaterial As System.Windows.Forms.Button
    Friend WithEvents TAB_EXCCLIENT As System.Windows.Forms.TabPage
    Friend WithEvents btn_excClient As System.Windows.Forms.Button
    Friend WithEvents tbx_excClient As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TAB_EXCORDER As System.Windows.Forms.TabPage
    Friend WithEvents btn_EO As System.Windows.Forms.Button
    Friend WithEvents tbx_eo As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TAB_WORKORDER As System.Windows.Forms.TabPage
    Friend WithEvents btn_WorkOrder As System.Windows.Forms.Button
    Friend WithEvents tbx_WorkOrder As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ctx_pictures As System.Windows.Forms.MenuItem
    Friend WithEvents dtp_physically As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ctx_item As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem


#End Region


End Class
