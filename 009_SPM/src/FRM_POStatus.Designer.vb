<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_POStatus
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents PNL_Cartouche As System.Windows.Forms.Panel
    Friend WithEvents BTN_EXECUTEREQUEST As System.Windows.Forms.Button
    Friend WithEvents BTN_EXPORTEXCEL As System.Windows.Forms.Button
    Friend WithEvents grp_Customer As System.Windows.Forms.GroupBox
    Friend WithEvents tbx_CustomerName As System.Windows.Forms.TextBox
    Friend WithEvents tbx_CustomerCode As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents grp_other As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CLB_Colonnes As System.Windows.Forms.CheckedListBox
    Friend WithEvents FPS_RESULT As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_RESULT_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents tbx_PartNumber As System.Windows.Forms.TextBox
    Friend WithEvents btn_obso As System.Windows.Forms.Button
    Friend WithEvents chb_status As System.Windows.Forms.CheckBox
    Friend WithEvents MenuExtender1 As VelveVik.MenuExtender
    Friend WithEvents CTXMNU As System.Windows.Forms.ContextMenu
    Friend WithEvents ctx_Add As System.Windows.Forms.MenuItem
    Friend WithEvents ctx_Remove As System.Windows.Forms.MenuItem
    Friend WithEvents tbx_SN As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tbx_Requisition As System.Windows.Forms.TextBox
    Friend WithEvents tbx_PO As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents dtp_Fin As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtp_debut As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents chb_invoced As System.Windows.Forms.CheckBox
    Friend WithEvents chb_payed As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents CTXMNU_OPEN As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents ctxmnu_open_req As System.Windows.Forms.MenuItem
    Friend WithEvents ctxmnu_open_PO As System.Windows.Forms.MenuItem
    Friend WithEvents ctxmnu_open_PN As System.Windows.Forms.MenuItem
    Friend WithEvents ctxmnu_open_Invoice As System.Windows.Forms.MenuItem
    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_POStatus))
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Me.PNL_Cartouche = New System.Windows.Forms.Panel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.CLB_Colonnes = New System.Windows.Forms.CheckedListBox
        Me.grp_other = New System.Windows.Forms.GroupBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.chb_payed = New System.Windows.Forms.CheckBox
        Me.chb_invoced = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.dtp_Fin = New System.Windows.Forms.DateTimePicker
        Me.dtp_debut = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.tbx_SN = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.tbx_PartNumber = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.chb_status = New System.Windows.Forms.CheckBox
        Me.grp_Customer = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.tbx_CustomerCode = New System.Windows.Forms.TextBox
        Me.tbx_CustomerName = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.BTN_EXECUTEREQUEST = New System.Windows.Forms.Button
        Me.BTN_EXPORTEXCEL = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.tbx_Requisition = New System.Windows.Forms.TextBox
        Me.tbx_PO = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.CTXMNU = New System.Windows.Forms.ContextMenu
        Me.ctx_Add = New System.Windows.Forms.MenuItem
        Me.ctx_Remove = New System.Windows.Forms.MenuItem
        Me.FPS_RESULT = New FarPoint.Win.Spread.FpSpread
        Me.CTXMNU_OPEN = New System.Windows.Forms.ContextMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.ctxmnu_open_req = New System.Windows.Forms.MenuItem
        Me.ctxmnu_open_PO = New System.Windows.Forms.MenuItem
        Me.ctxmnu_open_PN = New System.Windows.Forms.MenuItem
        Me.ctxmnu_open_Invoice = New System.Windows.Forms.MenuItem
        Me.FPS_RESULT_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.btn_obso = New System.Windows.Forms.Button
        Me.MenuExtender1 = New VelveVik.MenuExtender
        Me.PNL_Cartouche.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_other.SuspendLayout()
        Me.grp_Customer.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.FPS_RESULT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_RESULT_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PNL_Cartouche
        '
        Me.PNL_Cartouche.AccessibleDescription = Nothing
        Me.PNL_Cartouche.AccessibleName = Nothing
        resources.ApplyResources(Me.PNL_Cartouche, "PNL_Cartouche")
        Me.PNL_Cartouche.BackColor = System.Drawing.SystemColors.Control
        Me.PNL_Cartouche.BackgroundImage = Nothing
        Me.PNL_Cartouche.Controls.Add(Me.PictureBox1)
        Me.PNL_Cartouche.Controls.Add(Me.CLB_Colonnes)
        Me.PNL_Cartouche.Controls.Add(Me.grp_other)
        Me.PNL_Cartouche.Controls.Add(Me.grp_Customer)
        Me.PNL_Cartouche.Controls.Add(Me.BTN_EXECUTEREQUEST)
        Me.PNL_Cartouche.Controls.Add(Me.BTN_EXPORTEXCEL)
        Me.PNL_Cartouche.Controls.Add(Me.GroupBox1)
        Me.ErrorProvider1.SetError(Me.PNL_Cartouche, resources.GetString("PNL_Cartouche.Error"))
        Me.PNL_Cartouche.Font = Nothing
        Me.ErrorProvider1.SetIconAlignment(Me.PNL_Cartouche, CType(resources.GetObject("PNL_Cartouche.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.PNL_Cartouche, CType(resources.GetObject("PNL_Cartouche.IconPadding"), Integer))
        Me.PNL_Cartouche.Name = "PNL_Cartouche"
        '
        'PictureBox1
        '
        Me.PictureBox1.AccessibleDescription = Nothing
        Me.PictureBox1.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.BackgroundImage = Nothing
        Me.ErrorProvider1.SetError(Me.PictureBox1, resources.GetString("PictureBox1.Error"))
        Me.PictureBox1.Font = Nothing
        Me.ErrorProvider1.SetIconAlignment(Me.PictureBox1, CType(resources.GetObject("PictureBox1.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.PictureBox1, CType(resources.GetObject("PictureBox1.IconPadding"), Integer))
        Me.PictureBox1.ImageLocation = Nothing
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'CLB_Colonnes
        '
        Me.CLB_Colonnes.AccessibleDescription = Nothing
        Me.CLB_Colonnes.AccessibleName = Nothing
        resources.ApplyResources(Me.CLB_Colonnes, "CLB_Colonnes")
        Me.CLB_Colonnes.BackgroundImage = Nothing
        Me.CLB_Colonnes.CheckOnClick = True
        Me.ErrorProvider1.SetError(Me.CLB_Colonnes, resources.GetString("CLB_Colonnes.Error"))
        Me.CLB_Colonnes.Font = Nothing
        Me.ErrorProvider1.SetIconAlignment(Me.CLB_Colonnes, CType(resources.GetObject("CLB_Colonnes.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.CLB_Colonnes, CType(resources.GetObject("CLB_Colonnes.IconPadding"), Integer))
        Me.CLB_Colonnes.Items.AddRange(New Object() {resources.GetString("CLB_Colonnes.Items"), resources.GetString("CLB_Colonnes.Items1"), resources.GetString("CLB_Colonnes.Items2"), resources.GetString("CLB_Colonnes.Items3"), resources.GetString("CLB_Colonnes.Items4"), resources.GetString("CLB_Colonnes.Items5"), resources.GetString("CLB_Colonnes.Items6"), resources.GetString("CLB_Colonnes.Items7"), resources.GetString("CLB_Colonnes.Items8"), resources.GetString("CLB_Colonnes.Items9"), resources.GetString("CLB_Colonnes.Items10"), resources.GetString("CLB_Colonnes.Items11"), resources.GetString("CLB_Colonnes.Items12"), resources.GetString("CLB_Colonnes.Items13"), resources.GetString("CLB_Colonnes.Items14"), resources.GetString("CLB_Colonnes.Items15")})
        Me.CLB_Colonnes.Name = "CLB_Colonnes"
        '
        'grp_other
        '
        Me.grp_other.AccessibleDescription = Nothing
        Me.grp_other.AccessibleName = Nothing
        resources.ApplyResources(Me.grp_other, "grp_other")
        Me.grp_other.BackgroundImage = Nothing
        Me.grp_other.Controls.Add(Me.Label10)
        Me.grp_other.Controls.Add(Me.chb_payed)
        Me.grp_other.Controls.Add(Me.chb_invoced)
        Me.grp_other.Controls.Add(Me.Label6)
        Me.grp_other.Controls.Add(Me.dtp_Fin)
        Me.grp_other.Controls.Add(Me.dtp_debut)
        Me.grp_other.Controls.Add(Me.Label4)
        Me.grp_other.Controls.Add(Me.Label3)
        Me.grp_other.Controls.Add(Me.tbx_SN)
        Me.grp_other.Controls.Add(Me.Label7)
        Me.grp_other.Controls.Add(Me.tbx_PartNumber)
        Me.grp_other.Controls.Add(Me.Label5)
        Me.grp_other.Controls.Add(Me.chb_status)
        Me.ErrorProvider1.SetError(Me.grp_other, resources.GetString("grp_other.Error"))
        Me.grp_other.Font = Nothing
        Me.ErrorProvider1.SetIconAlignment(Me.grp_other, CType(resources.GetObject("grp_other.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.grp_other, CType(resources.GetObject("grp_other.IconPadding"), Integer))
        Me.grp_other.Name = "grp_other"
        Me.grp_other.TabStop = False
        '
        'Label10
        '
        Me.Label10.AccessibleDescription = Nothing
        Me.Label10.AccessibleName = Nothing
        resources.ApplyResources(Me.Label10, "Label10")
        Me.ErrorProvider1.SetError(Me.Label10, resources.GetString("Label10.Error"))
        Me.Label10.Font = Nothing
        Me.ErrorProvider1.SetIconAlignment(Me.Label10, CType(resources.GetObject("Label10.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label10, CType(resources.GetObject("Label10.IconPadding"), Integer))
        Me.Label10.Name = "Label10"
        '
        'chb_payed
        '
        Me.chb_payed.AccessibleDescription = Nothing
        Me.chb_payed.AccessibleName = Nothing
        resources.ApplyResources(Me.chb_payed, "chb_payed")
        Me.chb_payed.BackgroundImage = Nothing
        Me.ErrorProvider1.SetError(Me.chb_payed, resources.GetString("chb_payed.Error"))
        Me.chb_payed.Font = Nothing
        Me.ErrorProvider1.SetIconAlignment(Me.chb_payed, CType(resources.GetObject("chb_payed.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.chb_payed, CType(resources.GetObject("chb_payed.IconPadding"), Integer))
        Me.chb_payed.Name = "chb_payed"
        '
        'chb_invoced
        '
        Me.chb_invoced.AccessibleDescription = Nothing
        Me.chb_invoced.AccessibleName = Nothing
        resources.ApplyResources(Me.chb_invoced, "chb_invoced")
        Me.chb_invoced.BackgroundImage = Nothing
        Me.ErrorProvider1.SetError(Me.chb_invoced, resources.GetString("chb_invoced.Error"))
        Me.chb_invoced.Font = Nothing
        Me.ErrorProvider1.SetIconAlignment(Me.chb_invoced, CType(resources.GetObject("chb_invoced.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.chb_invoced, CType(resources.GetObject("chb_invoced.IconPadding"), Integer))
        Me.chb_invoced.Name = "chb_invoced"
        '
        'Label6
        '
        Me.Label6.AccessibleDescription = Nothing
        Me.Label6.AccessibleName = Nothing
        resources.ApplyResources(Me.Label6, "Label6")
        Me.ErrorProvider1.SetError(Me.Label6, resources.GetString("Label6.Error"))
        Me.Label6.Font = Nothing
        Me.ErrorProvider1.SetIconAlignment(Me.Label6, CType(resources.GetObject("Label6.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label6, CType(resources.GetObject("Label6.IconPadding"), Integer))
        Me.Label6.Name = "Label6"
        '
        'dtp_Fin
        '
        Me.dtp_Fin.AccessibleDescription = Nothing
        Me.dtp_Fin.AccessibleName = Nothing
        resources.ApplyResources(Me.dtp_Fin, "dtp_Fin")
        Me.dtp_Fin.BackgroundImage = Nothing
        Me.dtp_Fin.CalendarFont = Nothing
        Me.dtp_Fin.Checked = False
        Me.dtp_Fin.CustomFormat = Nothing
        Me.ErrorProvider1.SetError(Me.dtp_Fin, resources.GetString("dtp_Fin.Error"))
        Me.dtp_Fin.Font = Nothing
        Me.dtp_Fin.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.ErrorProvider1.SetIconAlignment(Me.dtp_Fin, CType(resources.GetObject("dtp_Fin.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.dtp_Fin, CType(resources.GetObject("dtp_Fin.IconPadding"), Integer))
        Me.dtp_Fin.Name = "dtp_Fin"
        Me.dtp_Fin.ShowCheckBox = True
        '
        'dtp_debut
        '
        Me.dtp_debut.AccessibleDescription = Nothing
        Me.dtp_debut.AccessibleName = Nothing
        resources.ApplyResources(Me.dtp_debut, "dtp_debut")
        Me.dtp_debut.BackgroundImage = Nothing
        Me.dtp_debut.CalendarFont = Nothing
        Me.dtp_debut.Checked = False
        Me.dtp_debut.CustomFormat = Nothing
        Me.ErrorProvider1.SetError(Me.dtp_debut, resources.GetString("dtp_debut.Error"))
        Me.dtp_debut.Font = Nothing
        Me.dtp_debut.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.ErrorProvider1.SetIconAlignment(Me.dtp_debut, CType(resources.GetObject("dtp_debut.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.dtp_debut, CType(resources.GetObject("dtp_debut.IconPadding"), Integer))
        Me.dtp_debut.Name = "dtp_debut"
        Me.dtp_debut.ShowCheckBox = True
        '
        'Label4
        '
        Me.Label4.AccessibleDescription = Nothing
        Me.Label4.AccessibleName = Nothing
        resources.ApplyResources(Me.Label4, "Label4")
        Me.ErrorProvider1.SetError(Me.Label4, resources.GetString("Label4.Error"))
        Me.Label4.Font = Nothing
        Me.ErrorProvider1.SetIconAlignment(Me.Label4, CType(resources.GetObject("Label4.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label4, CType(resources.GetObject("Label4.IconPadding"), Integer))
        Me.Label4.Name = "Label4"
        '
        'Label3
        '
        Me.Label3.AccessibleDescription = Nothing
        Me.Label3.AccessibleName = Nothing
        resources.ApplyResources(Me.Label3, "Label3")
        Me.ErrorProvider1.SetError(Me.Label3, resources.GetString("Label3.Error"))
        Me.Label3.Font = Nothing
        Me.ErrorProvider1.SetIconAlignment(Me.Label3, CType(resources.GetObject("Label3.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label3, CType(resources.GetObject("Label3.IconPadding"), Integer))
        Me.Label3.Name = "Label3"
        '
        'tbx_SN
        '
        Me.tbx_SN.AccessibleDescription = Nothing
        Me.tbx_SN.AccessibleName = Nothing
        resources.ApplyResources(Me.tbx_SN, "tbx_SN")
        Me.tbx_SN.BackgroundImage = Nothing
        Me.tbx_SN.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ErrorProvider1.SetError(Me.tbx_SN, resources.GetString("tbx_SN.Error"))
        Me.tbx_SN.Font = Nothing
        Me.ErrorProvider1.SetIconAlignment(Me.tbx_SN, CType(resources.GetObject("tbx_SN.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.tbx_SN, CType(resources.GetObject("tbx_SN.IconPadding"), Integer))
        Me.tbx_SN.Name = "tbx_SN"
        '
        'Label7
        '
        Me.Label7.AccessibleDescription = Nothing
        Me.Label7.AccessibleName = Nothing
        resources.ApplyResources(Me.Label7, "Label7")
        Me.ErrorProvider1.SetError(Me.Label7, resources.GetString("Label7.Error"))
        Me.Label7.Font = Nothing
        Me.ErrorProvider1.SetIconAlignment(Me.Label7, CType(resources.GetObject("Label7.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label7, CType(resources.GetObject("Label7.IconPadding"), Integer))
        Me.Label7.Name = "Label7"
        '
        'tbx_PartNumber
        '
        Me.tbx_PartNumber.AccessibleDescription = Nothing
        Me.tbx_PartNumber.AccessibleName = Nothing
        resources.ApplyResources(Me.tbx_PartNumber, "tbx_PartNumber")
        Me.tbx_PartNumber.BackgroundImage = Nothing
        Me.tbx_PartNumber.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ErrorProvider1.SetError(Me.tbx_PartNumber, resources.GetString("tbx_PartNumber.Error"))
        Me.tbx_PartNumber.Font = Nothing
        Me.ErrorProvider1.SetIconAlignment(Me.tbx_PartNumber, CType(resources.GetObject("tbx_PartNumber.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.tbx_PartNumber, CType(resources.GetObject("tbx_PartNumber.IconPadding"), Integer))
        Me.tbx_PartNumber.Name = "tbx_PartNumber"
        '
        'Label5
        '
        Me.Label5.AccessibleDescription = Nothing
        Me.Label5.AccessibleName = Nothing
        resources.ApplyResources(Me.Label5, "Label5")
        Me.ErrorProvider1.SetError(Me.Label5, resources.GetString("Label5.Error"))
        Me.Label5.Font = Nothing
        Me.ErrorProvider1.SetIconAlignment(Me.Label5, CType(resources.GetObject("Label5.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label5, CType(resources.GetObject("Label5.IconPadding"), Integer))
        Me.Label5.Name = "Label5"
        '
        'chb_status
        '
        Me.chb_status.AccessibleDescription = Nothing
        Me.chb_status.AccessibleName = Nothing
        resources.ApplyResources(Me.chb_status, "chb_status")
        Me.chb_status.BackgroundImage = Nothing
        Me.ErrorProvider1.SetError(Me.chb_status, resources.GetString("chb_status.Error"))
        Me.chb_status.Font = Nothing
        Me.ErrorProvider1.SetIconAlignment(Me.chb_status, CType(resources.GetObject("chb_status.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.chb_status, CType(resources.GetObject("chb_status.IconPadding"), Integer))
        Me.chb_status.Name = "chb_status"
        '
        'grp_Customer
        '
        Me.grp_Customer.AccessibleDescription = Nothing
        Me.grp_Customer.AccessibleName = Nothing
        resources.ApplyResources(Me.grp_Customer, "grp_Customer")
        Me.grp_Customer.BackgroundImage = Nothing
        Me.grp_Customer.Controls.Add(Me.Label2)
        Me.grp_Customer.Controls.Add(Me.tbx_CustomerCode)
        Me.grp_Customer.Controls.Add(Me.tbx_CustomerName)
        Me.grp_Customer.Controls.Add(Me.Label1)
        Me.ErrorProvider1.SetError(Me.grp_Customer, resources.GetString("grp_Customer.Error"))
        Me.grp_Customer.Font = Nothing
        Me.ErrorProvider1.SetIconAlignment(Me.grp_Customer, CType(resources.GetObject("grp_Customer.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.grp_Customer, CType(resources.GetObject("grp_Customer.IconPadding"), Integer))
        Me.grp_Customer.Name = "grp_Customer"
        Me.grp_Customer.TabStop = False
        '
        'Label2
        '
        Me.Label2.AccessibleDescription = Nothing
        Me.Label2.AccessibleName = Nothing
        resources.ApplyResources(Me.Label2, "Label2")
        Me.ErrorProvider1.SetError(Me.Label2, resources.GetString("Label2.Error"))
        Me.Label2.Font = Nothing
        Me.ErrorProvider1.SetIconAlignment(Me.Label2, CType(resources.GetObject("Label2.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label2, CType(resources.GetObject("Label2.IconPadding"), Integer))
        Me.Label2.Name = "Label2"
        '
        'tbx_CustomerCode
        '
        Me.tbx_CustomerCode.AcceptsReturn = True
        Me.tbx_CustomerCode.AccessibleDescription = Nothing
        Me.tbx_CustomerCode.AccessibleName = Nothing
        resources.ApplyResources(Me.tbx_CustomerCode, "tbx_CustomerCode")
        Me.tbx_CustomerCode.BackgroundImage = Nothing
        Me.ErrorProvider1.SetError(Me.tbx_CustomerCode, resources.GetString("tbx_CustomerCode.Error"))
        Me.tbx_CustomerCode.Font = Nothing
        Me.ErrorProvider1.SetIconAlignment(Me.tbx_CustomerCode, CType(resources.GetObject("tbx_CustomerCode.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.tbx_CustomerCode, CType(resources.GetObject("tbx_CustomerCode.IconPadding"), Integer))
        Me.tbx_CustomerCode.Name = "tbx_CustomerCode"
        '
        'tbx_CustomerName
        '
        Me.tbx_CustomerName.AcceptsReturn = True
        Me.tbx_CustomerName.AccessibleDescription = Nothing
        Me.tbx_CustomerName.AccessibleName = Nothing
        resources.ApplyResources(Me.tbx_CustomerName, "tbx_CustomerName")
        Me.tbx_CustomerName.BackgroundImage = Nothing
        Me.ErrorProvider1.SetError(Me.tbx_CustomerName, resources.GetString("tbx_CustomerName.Error"))
        Me.tbx_CustomerName.Font = Nothing
        Me.ErrorProvider1.SetIconAlignment(Me.tbx_CustomerName, CType(resources.GetObject("tbx_CustomerName.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.tbx_CustomerName, CType(resources.GetObject("tbx_CustomerName.IconPadding"), Integer))
        Me.tbx_CustomerName.Name = "tbx_CustomerName"
        '
        'Label1
        '
        Me.Label1.AccessibleDescription = Nothing
        Me.Label1.AccessibleName = Nothing
        resources.ApplyResources(Me.Label1, "Label1")
        Me.ErrorProvider1.SetError(Me.Label1, resources.GetString("Label1.Error"))
        Me.Label1.Font = Nothing
        Me.ErrorProvider1.SetIconAlignment(Me.Label1, CType(resources.GetObject("Label1.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label1, CType(resources.GetObject("Label1.IconPadding"), Integer))
        Me.Label1.Name = "Label1"
        '
        'BTN_EXECUTEREQUEST
        '
        Me.BTN_EXECUTEREQUEST.AccessibleDescription = Nothing
        Me.BTN_EXECUTEREQUEST.AccessibleName = Nothing
        resources.ApplyResources(Me.BTN_EXECUTEREQUEST, "BTN_EXECUTEREQUEST")
        Me.BTN_EXECUTEREQUEST.BackgroundImage = Nothing
        Me.ErrorProvider1.SetError(Me.BTN_EXECUTEREQUEST, resources.GetString("BTN_EXECUTEREQUEST.Error"))
        Me.BTN_EXECUTEREQUEST.Font = Nothing
        Me.ErrorProvider1.SetIconAlignment(Me.BTN_EXECUTEREQUEST, CType(resources.GetObject("BTN_EXECUTEREQUEST.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.BTN_EXECUTEREQUEST, CType(resources.GetObject("BTN_EXECUTEREQUEST.IconPadding"), Integer))
        Me.BTN_EXECUTEREQUEST.Name = "BTN_EXECUTEREQUEST"
        '
        'BTN_EXPORTEXCEL
        '
        Me.BTN_EXPORTEXCEL.AccessibleDescription = Nothing
        Me.BTN_EXPORTEXCEL.AccessibleName = Nothing
        resources.ApplyResources(Me.BTN_EXPORTEXCEL, "BTN_EXPORTEXCEL")
        Me.BTN_EXPORTEXCEL.BackgroundImage = Nothing
        Me.ErrorProvider1.SetError(Me.BTN_EXPORTEXCEL, resources.GetString("BTN_EXPORTEXCEL.Error"))
        Me.BTN_EXPORTEXCEL.Font = Nothing
        Me.ErrorProvider1.SetIconAlignment(Me.BTN_EXPORTEXCEL, CType(resources.GetObject("BTN_EXPORTEXCEL.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.BTN_EXPORTEXCEL, CType(resources.GetObject("BTN_EXPORTEXCEL.IconPadding"), Integer))
        Me.BTN_EXPORTEXCEL.Name = "BTN_EXPORTEXCEL"
        '
        'GroupBox1
        '
        Me.GroupBox1.AccessibleDescription = Nothing
        Me.GroupBox1.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.BackgroundImage = Nothing
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.tbx_Requisition)
        Me.GroupBox1.Controls.Add(Me.tbx_PO)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.ErrorProvider1.SetError(Me.GroupBox1, resources.GetString("GroupBox1.Error"))
        Me.GroupBox1.Font = Nothing
        Me.ErrorProvider1.SetIconAlignment(Me.GroupBox1, CType(resources.GetObject("GroupBox1.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.GroupBox1, CType(resources.GetObject("GroupBox1.IconPadding"), Integer))
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Label8
        '
        Me.Label8.AccessibleDescription = Nothing
        Me.Label8.AccessibleName = Nothing
        resources.ApplyResources(Me.Label8, "Label8")
        Me.ErrorProvider1.SetError(Me.Label8, resources.GetString("Label8.Error"))
        Me.Label8.Font = Nothing
        Me.ErrorProvider1.SetIconAlignment(Me.Label8, CType(resources.GetObject("Label8.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label8, CType(resources.GetObject("Label8.IconPadding"), Integer))
        Me.Label8.Name = "Label8"
        '
        'tbx_Requisition
        '
        Me.tbx_Requisition.AcceptsReturn = True
        Me.tbx_Requisition.AccessibleDescription = Nothing
        Me.tbx_Requisition.AccessibleName = Nothing
        resources.ApplyResources(Me.tbx_Requisition, "tbx_Requisition")
        Me.tbx_Requisition.BackgroundImage = Nothing
        Me.tbx_Requisition.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ErrorProvider1.SetError(Me.tbx_Requisition, resources.GetString("tbx_Requisition.Error"))
        Me.tbx_Requisition.Font = Nothing
        Me.ErrorProvider1.SetIconAlignment(Me.tbx_Requisition, CType(resources.GetObject("tbx_Requisition.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.tbx_Requisition, CType(resources.GetObject("tbx_Requisition.IconPadding"), Integer))
        Me.tbx_Requisition.Name = "tbx_Requisition"
        '
        'tbx_PO
        '
        Me.tbx_PO.AcceptsReturn = True
        Me.tbx_PO.AccessibleDescription = Nothing
        Me.tbx_PO.AccessibleName = Nothing
        resources.ApplyResources(Me.tbx_PO, "tbx_PO")
        Me.tbx_PO.BackgroundImage = Nothing
        Me.tbx_PO.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ErrorProvider1.SetError(Me.tbx_PO, resources.GetString("tbx_PO.Error"))
        Me.tbx_PO.Font = Nothing
        Me.ErrorProvider1.SetIconAlignment(Me.tbx_PO, CType(resources.GetObject("tbx_PO.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.tbx_PO, CType(resources.GetObject("tbx_PO.IconPadding"), Integer))
        Me.tbx_PO.Name = "tbx_PO"
        '
        'Label9
        '
        Me.Label9.AccessibleDescription = Nothing
        Me.Label9.AccessibleName = Nothing
        resources.ApplyResources(Me.Label9, "Label9")
        Me.ErrorProvider1.SetError(Me.Label9, resources.GetString("Label9.Error"))
        Me.Label9.Font = Nothing
        Me.ErrorProvider1.SetIconAlignment(Me.Label9, CType(resources.GetObject("Label9.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label9, CType(resources.GetObject("Label9.IconPadding"), Integer))
        Me.Label9.Name = "Label9"
        '
        'CTXMNU
        '
        Me.CTXMNU.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ctx_Add, Me.ctx_Remove})
        resources.ApplyResources(Me.CTXMNU, "CTXMNU")
        '
        'ctx_Add
        '
        Me.MenuExtender1.SetDrawMenu(Me.ctx_Add, True)
        resources.ApplyResources(Me.ctx_Add, "ctx_Add")
        Me.ctx_Add.Index = 0
        Me.ctx_Add.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.ctx_Add, "Add")
        '
        'ctx_Remove
        '
        Me.MenuExtender1.SetDrawMenu(Me.ctx_Remove, True)
        resources.ApplyResources(Me.ctx_Remove, "ctx_Remove")
        Me.ctx_Remove.Index = 1
        Me.ctx_Remove.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.ctx_Remove, "Delete")
        '
        'FPS_RESULT
        '
        Me.FPS_RESULT.AccessibleDescription = Nothing
        Me.FPS_RESULT.AccessibleName = Nothing
        resources.ApplyResources(Me.FPS_RESULT, "FPS_RESULT")
        Me.FPS_RESULT.BackgroundImage = Nothing
        Me.FPS_RESULT.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.FPS_RESULT.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_RESULT.ContextMenu = Me.CTXMNU_OPEN
        Me.ErrorProvider1.SetError(Me.FPS_RESULT, resources.GetString("FPS_RESULT.Error"))
        Me.FPS_RESULT.Font = Nothing
        Me.ErrorProvider1.SetIconAlignment(Me.FPS_RESULT, CType(resources.GetObject("FPS_RESULT.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.FPS_RESULT, CType(resources.GetObject("FPS_RESULT.IconPadding"), Integer))
        Me.FPS_RESULT.Name = "FPS_RESULT"
        Me.FPS_RESULT.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_RESULT.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_RESULT_Sheet1})
        Me.FPS_RESULT.TabStop = False
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_RESULT.TextTipAppearance = TipAppearance2
        '
        'CTXMNU_OPEN
        '
        Me.CTXMNU_OPEN.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1})
        resources.ApplyResources(Me.CTXMNU_OPEN, "CTXMNU_OPEN")
        '
        'MenuItem1
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem1, True)
        resources.ApplyResources(Me.MenuItem1, "MenuItem1")
        Me.MenuItem1.Index = 0
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ctxmnu_open_req, Me.ctxmnu_open_PO, Me.ctxmnu_open_PN, Me.ctxmnu_open_Invoice})
        Me.MenuItem1.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.MenuItem1, "View")
        '
        'ctxmnu_open_req
        '
        Me.MenuExtender1.SetDrawMenu(Me.ctxmnu_open_req, True)
        resources.ApplyResources(Me.ctxmnu_open_req, "ctxmnu_open_req")
        Me.ctxmnu_open_req.Index = 0
        Me.ctxmnu_open_req.OwnerDraw = True
        '
        'ctxmnu_open_PO
        '
        Me.MenuExtender1.SetDrawMenu(Me.ctxmnu_open_PO, True)
        resources.ApplyResources(Me.ctxmnu_open_PO, "ctxmnu_open_PO")
        Me.ctxmnu_open_PO.Index = 1
        Me.ctxmnu_open_PO.OwnerDraw = True
        '
        'ctxmnu_open_PN
        '
        Me.MenuExtender1.SetDrawMenu(Me.ctxmnu_open_PN, True)
        resources.ApplyResources(Me.ctxmnu_open_PN, "ctxmnu_open_PN")
        Me.ctxmnu_open_PN.Index = 2
        Me.ctxmnu_open_PN.OwnerDraw = True
        '
        'ctxmnu_open_Invoice
        '
        Me.MenuExtender1.SetDrawMenu(Me.ctxmnu_open_Invoice, True)
        resources.ApplyResources(Me.ctxmnu_open_Invoice, "ctxmnu_open_Invoice")
        Me.ctxmnu_open_Invoice.Index = 3
        Me.ctxmnu_open_Invoice.OwnerDraw = True
        '
        'FPS_RESULT_Sheet1
        '
        Me.FPS_RESULT_Sheet1.Reset()
        'Formulas and custom names must be loaded with R1C1 reference style
        Me.FPS_RESULT_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_RESULT_Sheet1.SheetName = "Sheet1"
        Me.FPS_RESULT_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        resources.ApplyResources(Me.ErrorProvider1, "ErrorProvider1")
        '
        'btn_obso
        '
        Me.btn_obso.AccessibleDescription = Nothing
        Me.btn_obso.AccessibleName = Nothing
        resources.ApplyResources(Me.btn_obso, "btn_obso")
        Me.btn_obso.BackColor = System.Drawing.SystemColors.Control
        Me.btn_obso.BackgroundImage = Nothing
        Me.ErrorProvider1.SetError(Me.btn_obso, resources.GetString("btn_obso.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.btn_obso, CType(resources.GetObject("btn_obso.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.btn_obso, CType(resources.GetObject("btn_obso.IconPadding"), Integer))
        Me.btn_obso.Name = "btn_obso"
        Me.btn_obso.TabStop = False
        Me.btn_obso.UseVisualStyleBackColor = False
        '
        'MenuExtender1
        '
        Me.MenuExtender1.FocusColor2 = System.Drawing.Color.LightSteelBlue
        Me.MenuExtender1.FocusType = CType(1, VelveVik.MenuExtender.MenuDrawStyle)
        Me.MenuExtender1.MenuBarTextColor = System.Drawing.Color.Black
        Me.MenuExtender1.SideBarColor2 = System.Drawing.Color.Gainsboro
        '
        'FRM_POStatus
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.Color.Gray
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.btn_obso)
        Me.Controls.Add(Me.PNL_Cartouche)
        Me.Controls.Add(Me.FPS_RESULT)
        Me.Font = Nothing
        Me.Name = "FRM_POStatus"
        Me.TransparencyKey = System.Drawing.Color.Indigo
        Me.PNL_Cartouche.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_other.ResumeLayout(False)
        Me.grp_other.PerformLayout()
        Me.grp_Customer.ResumeLayout(False)
        Me.grp_Customer.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.FPS_RESULT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_RESULT_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
