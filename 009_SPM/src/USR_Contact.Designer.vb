<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class USR_Contact
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Grid_Contact = New System.Windows.Forms.DataGridView
        Me.CTX_Contact = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctxmnu_View = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxmnu_ViewReqContact = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxmnu_ViewContact = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxmnu_Add = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxmnu_Remove = New System.Windows.Forms.ToolStripMenuItem
        Me.Bind_Contact = New System.Windows.Forms.BindingSource(Me.components)
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.DataGridViewTextBoxColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.IDDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.IDCONTACTORIGINEDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.IDPAYSDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.IDTIERSDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.IDSITEDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.IDDEPARTEMENTDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.IDDOCPARENTDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NOMDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PRENOMDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MOBILEDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TELDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DOMICILEDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FAXDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MAILDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ADRESSE1DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ADRESSE2DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ADRESSE3DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ZCDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.VILLEDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ETATDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FONCTIONDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SITADataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NOTEDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DEFAUTDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.DATEDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DEPARTEMENTDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.Grid_Contact, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CTX_Contact.SuspendLayout()
        CType(Me.Bind_Contact, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Grid_Contact
        '
        Me.Grid_Contact.AllowUserToAddRows = False
        Me.Grid_Contact.AllowUserToDeleteRows = False
        Me.Grid_Contact.AllowUserToOrderColumns = True
        Me.Grid_Contact.AutoGenerateColumns = False
        Me.Grid_Contact.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid_Contact.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IDDataGridViewTextBoxColumn, Me.IDCONTACTORIGINEDataGridViewTextBoxColumn, Me.IDPAYSDataGridViewTextBoxColumn, Me.IDTIERSDataGridViewTextBoxColumn, Me.IDSITEDataGridViewTextBoxColumn, Me.IDDEPARTEMENTDataGridViewTextBoxColumn, Me.IDDOCPARENTDataGridViewTextBoxColumn, Me.NOMDataGridViewTextBoxColumn, Me.PRENOMDataGridViewTextBoxColumn, Me.MOBILEDataGridViewTextBoxColumn, Me.TELDataGridViewTextBoxColumn, Me.DOMICILEDataGridViewTextBoxColumn, Me.FAXDataGridViewTextBoxColumn, Me.MAILDataGridViewTextBoxColumn, Me.ADRESSE1DataGridViewTextBoxColumn, Me.ADRESSE2DataGridViewTextBoxColumn, Me.ADRESSE3DataGridViewTextBoxColumn, Me.ZCDataGridViewTextBoxColumn, Me.VILLEDataGridViewTextBoxColumn, Me.ETATDataGridViewTextBoxColumn, Me.FONCTIONDataGridViewTextBoxColumn, Me.SITADataGridViewTextBoxColumn, Me.NOTEDataGridViewTextBoxColumn, Me.DEFAUTDataGridViewCheckBoxColumn, Me.DATEDataGridViewTextBoxColumn, Me.DEPARTEMENTDataGridViewTextBoxColumn})
        Me.Grid_Contact.ContextMenuStrip = Me.CTX_Contact
        Me.Grid_Contact.DataSource = Me.Bind_Contact
        Me.Grid_Contact.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grid_Contact.Location = New System.Drawing.Point(0, 0)
        Me.Grid_Contact.Name = "Grid_Contact"
        Me.Grid_Contact.Size = New System.Drawing.Size(772, 154)
        Me.Grid_Contact.TabIndex = 0
        '
        'CTX_Contact
        '
        Me.CTX_Contact.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxmnu_View, Me.ctxmnu_Add, Me.ctxmnu_Remove})
        Me.CTX_Contact.Name = "CTX_Contact"
        Me.CTX_Contact.Size = New System.Drawing.Size(118, 70)
        '
        'ctxmnu_View
        '
        Me.ctxmnu_View.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxmnu_ViewReqContact, Me.ctxmnu_ViewContact})
        Me.ctxmnu_View.Name = "ctxmnu_View"
        Me.ctxmnu_View.Size = New System.Drawing.Size(117, 22)
        Me.ctxmnu_View.Text = "View"
        '
        'ctxmnu_ViewReqContact
        '
        Me.ctxmnu_ViewReqContact.Enabled = False
        Me.ctxmnu_ViewReqContact.Name = "ctxmnu_ViewReqContact"
        Me.ctxmnu_ViewReqContact.Size = New System.Drawing.Size(183, 22)
        Me.ctxmnu_ViewReqContact.Text = "Document's Contact"
        '
        'ctxmnu_ViewContact
        '
        Me.ctxmnu_ViewContact.Name = "ctxmnu_ViewContact"
        Me.ctxmnu_ViewContact.Size = New System.Drawing.Size(183, 22)
        Me.ctxmnu_ViewContact.Text = "Contact"
        '
        'ctxmnu_Add
        '
        Me.ctxmnu_Add.Name = "ctxmnu_Add"
        Me.ctxmnu_Add.Size = New System.Drawing.Size(117, 22)
        Me.ctxmnu_Add.Text = "Add"
        '
        'ctxmnu_Remove
        '
        Me.ctxmnu_Remove.Name = "ctxmnu_Remove"
        Me.ctxmnu_Remove.Size = New System.Drawing.Size(117, 22)
        Me.ctxmnu_Remove.Text = "Remove"
        '
        'Bind_Contact
        '
        Me.Bind_Contact.DataMember = "TBL_CONTACT"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "IDCONTACT"
        Me.DataGridViewTextBoxColumn1.HeaderText = "IDCONTACT"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Visible = False
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "NOM"
        Me.DataGridViewTextBoxColumn2.HeaderText = "NOM"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "PRENOM"
        Me.DataGridViewTextBoxColumn3.HeaderText = "PRENOM"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "TEL"
        Me.DataGridViewTextBoxColumn4.HeaderText = "TEL"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "MOBILE"
        Me.DataGridViewTextBoxColumn5.HeaderText = "MOBILE"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "FAX"
        Me.DataGridViewTextBoxColumn6.HeaderText = "FAX"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "MAIL"
        Me.DataGridViewTextBoxColumn7.HeaderText = "MAIL"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "SITA"
        Me.DataGridViewTextBoxColumn8.HeaderText = "SITA"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "FONCTION"
        Me.DataGridViewTextBoxColumn9.HeaderText = "FONCTION"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "IDCONTACTORIGINE"
        Me.DataGridViewTextBoxColumn10.HeaderText = "IDCONTACTORIGINE"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "DEPARTEMENT"
        Me.DataGridViewTextBoxColumn11.HeaderText = "DEPARTEMENT"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "DOMICILE"
        Me.DataGridViewTextBoxColumn12.HeaderText = "DOMICILE"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.DataPropertyName = "FAX"
        Me.DataGridViewTextBoxColumn13.HeaderText = "FAX"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.DataPropertyName = "MAIL"
        Me.DataGridViewTextBoxColumn14.HeaderText = "MAIL"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.DataPropertyName = "ADRESSE1"
        Me.DataGridViewTextBoxColumn15.HeaderText = "ADRESSE1"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.DataPropertyName = "ADRESSE2"
        Me.DataGridViewTextBoxColumn16.HeaderText = "ADRESSE2"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.DataPropertyName = "ADRESSE3"
        Me.DataGridViewTextBoxColumn17.HeaderText = "ADRESSE3"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.DataPropertyName = "ZC"
        Me.DataGridViewTextBoxColumn18.HeaderText = "ZC"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.DataPropertyName = "VILLE"
        Me.DataGridViewTextBoxColumn19.HeaderText = "VILLE"
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.DataPropertyName = "ETAT"
        Me.DataGridViewTextBoxColumn20.HeaderText = "ETAT"
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        '
        'DataGridViewTextBoxColumn21
        '
        Me.DataGridViewTextBoxColumn21.DataPropertyName = "FONCTION"
        Me.DataGridViewTextBoxColumn21.HeaderText = "FONCTION"
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.DataPropertyName = "SITA"
        Me.DataGridViewTextBoxColumn22.HeaderText = "SITA"
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        '
        'DataGridViewTextBoxColumn23
        '
        Me.DataGridViewTextBoxColumn23.DataPropertyName = "NOTE"
        Me.DataGridViewTextBoxColumn23.HeaderText = "NOTE"
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        '
        'DataGridViewCheckBoxColumn1
        '
        Me.DataGridViewCheckBoxColumn1.DataPropertyName = "DEFAUT"
        Me.DataGridViewCheckBoxColumn1.HeaderText = "DEFAUT"
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn24
        '
        Me.DataGridViewTextBoxColumn24.DataPropertyName = "Column1"
        Me.DataGridViewTextBoxColumn24.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        '
        'DataGridViewTextBoxColumn25
        '
        Me.DataGridViewTextBoxColumn25.DataPropertyName = "DATE"
        Me.DataGridViewTextBoxColumn25.HeaderText = "DATE"
        Me.DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        '
        'IDDataGridViewTextBoxColumn
        '
        Me.IDDataGridViewTextBoxColumn.DataPropertyName = "ID"
        Me.IDDataGridViewTextBoxColumn.HeaderText = "ID"
        Me.IDDataGridViewTextBoxColumn.Name = "IDDataGridViewTextBoxColumn"
        Me.IDDataGridViewTextBoxColumn.Visible = False
        '
        'IDCONTACTORIGINEDataGridViewTextBoxColumn
        '
        Me.IDCONTACTORIGINEDataGridViewTextBoxColumn.DataPropertyName = "IDCONTACTORIGINE"
        Me.IDCONTACTORIGINEDataGridViewTextBoxColumn.HeaderText = "IDCONTACTORIGINE"
        Me.IDCONTACTORIGINEDataGridViewTextBoxColumn.Name = "IDCONTACTORIGINEDataGridViewTextBoxColumn"
        '
        'IDPAYSDataGridViewTextBoxColumn
        '
        Me.IDPAYSDataGridViewTextBoxColumn.DataPropertyName = "IDPAYS"
        Me.IDPAYSDataGridViewTextBoxColumn.HeaderText = "IDPAYS"
        Me.IDPAYSDataGridViewTextBoxColumn.Name = "IDPAYSDataGridViewTextBoxColumn"
        '
        'IDTIERSDataGridViewTextBoxColumn
        '
        Me.IDTIERSDataGridViewTextBoxColumn.DataPropertyName = "IDTIERS"
        Me.IDTIERSDataGridViewTextBoxColumn.HeaderText = "IDTIERS"
        Me.IDTIERSDataGridViewTextBoxColumn.Name = "IDTIERSDataGridViewTextBoxColumn"
        '
        'IDSITEDataGridViewTextBoxColumn
        '
        Me.IDSITEDataGridViewTextBoxColumn.DataPropertyName = "IDSITE"
        Me.IDSITEDataGridViewTextBoxColumn.HeaderText = "IDSITE"
        Me.IDSITEDataGridViewTextBoxColumn.Name = "IDSITEDataGridViewTextBoxColumn"
        '
        'IDDEPARTEMENTDataGridViewTextBoxColumn
        '
        Me.IDDEPARTEMENTDataGridViewTextBoxColumn.DataPropertyName = "IDDEPARTEMENT"
        Me.IDDEPARTEMENTDataGridViewTextBoxColumn.HeaderText = "IDDEPARTEMENT"
        Me.IDDEPARTEMENTDataGridViewTextBoxColumn.Name = "IDDEPARTEMENTDataGridViewTextBoxColumn"
        '
        'IDDOCPARENTDataGridViewTextBoxColumn
        '
        Me.IDDOCPARENTDataGridViewTextBoxColumn.DataPropertyName = "IDDOCPARENT"
        Me.IDDOCPARENTDataGridViewTextBoxColumn.HeaderText = "IDDOCPARENT"
        Me.IDDOCPARENTDataGridViewTextBoxColumn.Name = "IDDOCPARENTDataGridViewTextBoxColumn"
        '
        'NOMDataGridViewTextBoxColumn
        '
        Me.NOMDataGridViewTextBoxColumn.DataPropertyName = "NOM"
        Me.NOMDataGridViewTextBoxColumn.HeaderText = "NOM"
        Me.NOMDataGridViewTextBoxColumn.Name = "NOMDataGridViewTextBoxColumn"
        '
        'PRENOMDataGridViewTextBoxColumn
        '
        Me.PRENOMDataGridViewTextBoxColumn.DataPropertyName = "PRENOM"
        Me.PRENOMDataGridViewTextBoxColumn.HeaderText = "PRENOM"
        Me.PRENOMDataGridViewTextBoxColumn.Name = "PRENOMDataGridViewTextBoxColumn"
        '
        'MOBILEDataGridViewTextBoxColumn
        '
        Me.MOBILEDataGridViewTextBoxColumn.DataPropertyName = "MOBILE"
        Me.MOBILEDataGridViewTextBoxColumn.HeaderText = "MOBILE"
        Me.MOBILEDataGridViewTextBoxColumn.Name = "MOBILEDataGridViewTextBoxColumn"
        '
        'TELDataGridViewTextBoxColumn
        '
        Me.TELDataGridViewTextBoxColumn.DataPropertyName = "TEL"
        Me.TELDataGridViewTextBoxColumn.HeaderText = "TEL"
        Me.TELDataGridViewTextBoxColumn.Name = "TELDataGridViewTextBoxColumn"
        '
        'DOMICILEDataGridViewTextBoxColumn
        '
        Me.DOMICILEDataGridViewTextBoxColumn.DataPropertyName = "DOMICILE"
        Me.DOMICILEDataGridViewTextBoxColumn.HeaderText = "DOMICILE"
        Me.DOMICILEDataGridViewTextBoxColumn.Name = "DOMICILEDataGridViewTextBoxColumn"
        '
        'FAXDataGridViewTextBoxColumn
        '
        Me.FAXDataGridViewTextBoxColumn.DataPropertyName = "FAX"
        Me.FAXDataGridViewTextBoxColumn.HeaderText = "FAX"
        Me.FAXDataGridViewTextBoxColumn.Name = "FAXDataGridViewTextBoxColumn"
        '
        'MAILDataGridViewTextBoxColumn
        '
        Me.MAILDataGridViewTextBoxColumn.DataPropertyName = "MAIL"
        Me.MAILDataGridViewTextBoxColumn.HeaderText = "MAIL"
        Me.MAILDataGridViewTextBoxColumn.Name = "MAILDataGridViewTextBoxColumn"
        '
        'ADRESSE1DataGridViewTextBoxColumn
        '
        Me.ADRESSE1DataGridViewTextBoxColumn.DataPropertyName = "ADRESSE1"
        Me.ADRESSE1DataGridViewTextBoxColumn.HeaderText = "ADRESSE1"
        Me.ADRESSE1DataGridViewTextBoxColumn.Name = "ADRESSE1DataGridViewTextBoxColumn"
        '
        'ADRESSE2DataGridViewTextBoxColumn
        '
        Me.ADRESSE2DataGridViewTextBoxColumn.DataPropertyName = "ADRESSE2"
        Me.ADRESSE2DataGridViewTextBoxColumn.HeaderText = "ADRESSE2"
        Me.ADRESSE2DataGridViewTextBoxColumn.Name = "ADRESSE2DataGridViewTextBoxColumn"
        '
        'ADRESSE3DataGridViewTextBoxColumn
        '
        Me.ADRESSE3DataGridViewTextBoxColumn.DataPropertyName = "ADRESSE3"
        Me.ADRESSE3DataGridViewTextBoxColumn.HeaderText = "ADRESSE3"
        Me.ADRESSE3DataGridViewTextBoxColumn.Name = "ADRESSE3DataGridViewTextBoxColumn"
        '
        'ZCDataGridViewTextBoxColumn
        '
        Me.ZCDataGridViewTextBoxColumn.DataPropertyName = "ZC"
        Me.ZCDataGridViewTextBoxColumn.HeaderText = "ZC"
        Me.ZCDataGridViewTextBoxColumn.Name = "ZCDataGridViewTextBoxColumn"
        '
        'VILLEDataGridViewTextBoxColumn
        '
        Me.VILLEDataGridViewTextBoxColumn.DataPropertyName = "VILLE"
        Me.VILLEDataGridViewTextBoxColumn.HeaderText = "VILLE"
        Me.VILLEDataGridViewTextBoxColumn.Name = "VILLEDataGridViewTextBoxColumn"
        '
        'ETATDataGridViewTextBoxColumn
        '
        Me.ETATDataGridViewTextBoxColumn.DataPropertyName = "ETAT"
        Me.ETATDataGridViewTextBoxColumn.HeaderText = "ETAT"
        Me.ETATDataGridViewTextBoxColumn.Name = "ETATDataGridViewTextBoxColumn"
        '
        'FONCTIONDataGridViewTextBoxColumn
        '
        Me.FONCTIONDataGridViewTextBoxColumn.DataPropertyName = "FONCTION"
        Me.FONCTIONDataGridViewTextBoxColumn.HeaderText = "FONCTION"
        Me.FONCTIONDataGridViewTextBoxColumn.Name = "FONCTIONDataGridViewTextBoxColumn"
        '
        'SITADataGridViewTextBoxColumn
        '
        Me.SITADataGridViewTextBoxColumn.DataPropertyName = "SITA"
        Me.SITADataGridViewTextBoxColumn.HeaderText = "SITA"
        Me.SITADataGridViewTextBoxColumn.Name = "SITADataGridViewTextBoxColumn"
        '
        'NOTEDataGridViewTextBoxColumn
        '
        Me.NOTEDataGridViewTextBoxColumn.DataPropertyName = "NOTE"
        Me.NOTEDataGridViewTextBoxColumn.HeaderText = "NOTE"
        Me.NOTEDataGridViewTextBoxColumn.Name = "NOTEDataGridViewTextBoxColumn"
        '
        'DEFAUTDataGridViewCheckBoxColumn
        '
        Me.DEFAUTDataGridViewCheckBoxColumn.DataPropertyName = "DEFAUT"
        Me.DEFAUTDataGridViewCheckBoxColumn.HeaderText = "DEFAUT"
        Me.DEFAUTDataGridViewCheckBoxColumn.Name = "DEFAUTDataGridViewCheckBoxColumn"
        '
        'DATEDataGridViewTextBoxColumn
        '
        Me.DATEDataGridViewTextBoxColumn.DataPropertyName = "DATE"
        Me.DATEDataGridViewTextBoxColumn.HeaderText = "DATE"
        Me.DATEDataGridViewTextBoxColumn.Name = "DATEDataGridViewTextBoxColumn"
        '
        'DEPARTEMENTDataGridViewTextBoxColumn
        '
        Me.DEPARTEMENTDataGridViewTextBoxColumn.DataPropertyName = "DEPARTEMENT"
        Me.DEPARTEMENTDataGridViewTextBoxColumn.HeaderText = "DEPARTEMENT"
        Me.DEPARTEMENTDataGridViewTextBoxColumn.Name = "DEPARTEMENTDataGridViewTextBoxColumn"
        '
        'DataGridViewTextBoxColumn26
        '
        Me.DataGridViewTextBoxColumn26.DataPropertyName = "DEPARTEMENT"
        Me.DataGridViewTextBoxColumn26.HeaderText = "DEPARTEMENT"
        Me.DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        '
        'USR_Contact
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Grid_Contact)
        Me.Name = "USR_Contact"
        Me.Size = New System.Drawing.Size(772, 154)
        CType(Me.Grid_Contact, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CTX_Contact.ResumeLayout(False)
        CType(Me.Bind_Contact, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Grid_Contact As System.Windows.Forms.DataGridView
    Friend WithEvents CTX_Contact As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctxmnu_View As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxmnu_Add As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxmnu_Remove As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Bind_Contact As System.Windows.Forms.BindingSource
    Friend WithEvents ctxmnu_ViewReqContact As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxmnu_ViewContact As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1DataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn26 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDCONTACTORIGINEDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDPAYSDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDTIERSDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDSITEDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDDEPARTEMENTDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDDOCPARENTDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NOMDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PRENOMDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MOBILEDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TELDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DOMICILEDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FAXDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MAILDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ADRESSE1DataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ADRESSE2DataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ADRESSE3DataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ZCDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VILLEDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ETATDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FONCTIONDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SITADataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NOTEDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DEFAUTDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DATEDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DEPARTEMENTDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
