<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_Tranformation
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

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_Tranformation))
        Me.PNL_QUOT2REQ = New System.Windows.Forms.Panel
        Me.CHB_QUOT2REQ_LINESCOMMENTS = New System.Windows.Forms.CheckBox
        Me.CHB_QUOT2REQ_COMMENT = New System.Windows.Forms.CheckBox
        Me.CHB_QUOT2REQ_INVOICING = New System.Windows.Forms.CheckBox
        Me.CHB_QUOT2REQ_DELIVERY = New System.Windows.Forms.CheckBox
        Me.CHB_QUOT2REQ_CONTACTS = New System.Windows.Forms.CheckBox
        Me.PNL_RFQ2PO = New System.Windows.Forms.Panel
        Me.CHB_RFQ2PO_LINESCOMMENTS = New System.Windows.Forms.CheckBox
        Me.CHB_RFQ2PO_COMMENT = New System.Windows.Forms.CheckBox
        Me.CHB_RFQ2PO_CONTACTS = New System.Windows.Forms.CheckBox
        Me.LBL_SELECT = New System.Windows.Forms.Label
        Me.BTN_OK = New System.Windows.Forms.Button
        Me.BTN_CANCEL = New System.Windows.Forms.Button
        Me.PNL_REQ2PO = New System.Windows.Forms.Panel
        Me.CHB_REQ2PO_COMMENT = New System.Windows.Forms.CheckBox
        Me.PNL_REPAIRQUOT2REPAIRREQUISITION = New System.Windows.Forms.Panel
        Me.CHB_REPAIRQUOT2REPAIRREQUISITION_LINESCOMMENTS = New System.Windows.Forms.CheckBox
        Me.CHB_REPAIRQUOT2REPAIRREQUISITION_COMMENT = New System.Windows.Forms.CheckBox
        Me.CHB_REPAIRQUOT2REPAIRREQUISITION_INVOICING = New System.Windows.Forms.CheckBox
        Me.CHB_REPAIRQUOT2REPAIRREQUISITION_DELIVERY = New System.Windows.Forms.CheckBox
        Me.CHB_REPAIRQUOT2REPAIRREQUISITION_CONTACTS = New System.Windows.Forms.CheckBox
        Me.PNL_QUOT2REQ.SuspendLayout()
        Me.PNL_RFQ2PO.SuspendLayout()
        Me.PNL_REQ2PO.SuspendLayout()
        Me.PNL_REPAIRQUOT2REPAIRREQUISITION.SuspendLayout()
        Me.SuspendLayout()
        '
        'PNL_QUOT2REQ
        '
        Me.PNL_QUOT2REQ.Controls.Add(Me.CHB_QUOT2REQ_LINESCOMMENTS)
        Me.PNL_QUOT2REQ.Controls.Add(Me.CHB_QUOT2REQ_COMMENT)
        Me.PNL_QUOT2REQ.Controls.Add(Me.CHB_QUOT2REQ_INVOICING)
        Me.PNL_QUOT2REQ.Controls.Add(Me.CHB_QUOT2REQ_DELIVERY)
        Me.PNL_QUOT2REQ.Controls.Add(Me.CHB_QUOT2REQ_CONTACTS)
        resources.ApplyResources(Me.PNL_QUOT2REQ, "PNL_QUOT2REQ")
        Me.PNL_QUOT2REQ.Name = "PNL_QUOT2REQ"
        '
        'CHB_QUOT2REQ_LINESCOMMENTS
        '
        Me.CHB_QUOT2REQ_LINESCOMMENTS.Checked = True
        Me.CHB_QUOT2REQ_LINESCOMMENTS.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.CHB_QUOT2REQ_LINESCOMMENTS, "CHB_QUOT2REQ_LINESCOMMENTS")
        Me.CHB_QUOT2REQ_LINESCOMMENTS.Name = "CHB_QUOT2REQ_LINESCOMMENTS"
        '
        'CHB_QUOT2REQ_COMMENT
        '
        Me.CHB_QUOT2REQ_COMMENT.Checked = True
        Me.CHB_QUOT2REQ_COMMENT.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.CHB_QUOT2REQ_COMMENT, "CHB_QUOT2REQ_COMMENT")
        Me.CHB_QUOT2REQ_COMMENT.Name = "CHB_QUOT2REQ_COMMENT"
        '
        'CHB_QUOT2REQ_INVOICING
        '
        Me.CHB_QUOT2REQ_INVOICING.Checked = True
        Me.CHB_QUOT2REQ_INVOICING.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.CHB_QUOT2REQ_INVOICING, "CHB_QUOT2REQ_INVOICING")
        Me.CHB_QUOT2REQ_INVOICING.Name = "CHB_QUOT2REQ_INVOICING"
        '
        'CHB_QUOT2REQ_DELIVERY
        '
        Me.CHB_QUOT2REQ_DELIVERY.Checked = True
        Me.CHB_QUOT2REQ_DELIVERY.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.CHB_QUOT2REQ_DELIVERY, "CHB_QUOT2REQ_DELIVERY")
        Me.CHB_QUOT2REQ_DELIVERY.Name = "CHB_QUOT2REQ_DELIVERY"
        '
        'CHB_QUOT2REQ_CONTACTS
        '
        Me.CHB_QUOT2REQ_CONTACTS.Checked = True
        Me.CHB_QUOT2REQ_CONTACTS.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.CHB_QUOT2REQ_CONTACTS, "CHB_QUOT2REQ_CONTACTS")
        Me.CHB_QUOT2REQ_CONTACTS.Name = "CHB_QUOT2REQ_CONTACTS"
        '
        'PNL_RFQ2PO
        '
        Me.PNL_RFQ2PO.Controls.Add(Me.CHB_RFQ2PO_LINESCOMMENTS)
        Me.PNL_RFQ2PO.Controls.Add(Me.CHB_RFQ2PO_COMMENT)
        Me.PNL_RFQ2PO.Controls.Add(Me.CHB_RFQ2PO_CONTACTS)
        resources.ApplyResources(Me.PNL_RFQ2PO, "PNL_RFQ2PO")
        Me.PNL_RFQ2PO.Name = "PNL_RFQ2PO"
        '
        'CHB_RFQ2PO_LINESCOMMENTS
        '
        Me.CHB_RFQ2PO_LINESCOMMENTS.Checked = True
        Me.CHB_RFQ2PO_LINESCOMMENTS.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.CHB_RFQ2PO_LINESCOMMENTS, "CHB_RFQ2PO_LINESCOMMENTS")
        Me.CHB_RFQ2PO_LINESCOMMENTS.Name = "CHB_RFQ2PO_LINESCOMMENTS"
        '
        'CHB_RFQ2PO_COMMENT
        '
        Me.CHB_RFQ2PO_COMMENT.Checked = True
        Me.CHB_RFQ2PO_COMMENT.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.CHB_RFQ2PO_COMMENT, "CHB_RFQ2PO_COMMENT")
        Me.CHB_RFQ2PO_COMMENT.Name = "CHB_RFQ2PO_COMMENT"
        '
        'CHB_RFQ2PO_CONTACTS
        '
        Me.CHB_RFQ2PO_CONTACTS.Checked = True
        Me.CHB_RFQ2PO_CONTACTS.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.CHB_RFQ2PO_CONTACTS, "CHB_RFQ2PO_CONTACTS")
        Me.CHB_RFQ2PO_CONTACTS.Name = "CHB_RFQ2PO_CONTACTS"
        '
        'LBL_SELECT
        '
        resources.ApplyResources(Me.LBL_SELECT, "LBL_SELECT")
        Me.LBL_SELECT.Name = "LBL_SELECT"
        '
        'BTN_OK
        '
        resources.ApplyResources(Me.BTN_OK, "BTN_OK")
        Me.BTN_OK.Name = "BTN_OK"
        '
        'BTN_CANCEL
        '
        Me.BTN_CANCEL.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.BTN_CANCEL, "BTN_CANCEL")
        Me.BTN_CANCEL.Name = "BTN_CANCEL"
        '
        'PNL_REQ2PO
        '
        Me.PNL_REQ2PO.Controls.Add(Me.CHB_REQ2PO_COMMENT)
        resources.ApplyResources(Me.PNL_REQ2PO, "PNL_REQ2PO")
        Me.PNL_REQ2PO.Name = "PNL_REQ2PO"
        '
        'CHB_REQ2PO_COMMENT
        '
        Me.CHB_REQ2PO_COMMENT.Checked = True
        Me.CHB_REQ2PO_COMMENT.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.CHB_REQ2PO_COMMENT, "CHB_REQ2PO_COMMENT")
        Me.CHB_REQ2PO_COMMENT.Name = "CHB_REQ2PO_COMMENT"
        '
        'PNL_REPAIRQUOT2REPAIRREQUISITION
        '
        Me.PNL_REPAIRQUOT2REPAIRREQUISITION.Controls.Add(Me.CHB_REPAIRQUOT2REPAIRREQUISITION_LINESCOMMENTS)
        Me.PNL_REPAIRQUOT2REPAIRREQUISITION.Controls.Add(Me.CHB_REPAIRQUOT2REPAIRREQUISITION_COMMENT)
        Me.PNL_REPAIRQUOT2REPAIRREQUISITION.Controls.Add(Me.CHB_REPAIRQUOT2REPAIRREQUISITION_INVOICING)
        Me.PNL_REPAIRQUOT2REPAIRREQUISITION.Controls.Add(Me.CHB_REPAIRQUOT2REPAIRREQUISITION_DELIVERY)
        Me.PNL_REPAIRQUOT2REPAIRREQUISITION.Controls.Add(Me.CHB_REPAIRQUOT2REPAIRREQUISITION_CONTACTS)
        resources.ApplyResources(Me.PNL_REPAIRQUOT2REPAIRREQUISITION, "PNL_REPAIRQUOT2REPAIRREQUISITION")
        Me.PNL_REPAIRQUOT2REPAIRREQUISITION.Name = "PNL_REPAIRQUOT2REPAIRREQUISITION"
        '
        'CHB_REPAIRQUOT2REPAIRREQUISITION_LINESCOMMENTS
        '
        Me.CHB_REPAIRQUOT2REPAIRREQUISITION_LINESCOMMENTS.Checked = True
        Me.CHB_REPAIRQUOT2REPAIRREQUISITION_LINESCOMMENTS.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.CHB_REPAIRQUOT2REPAIRREQUISITION_LINESCOMMENTS, "CHB_REPAIRQUOT2REPAIRREQUISITION_LINESCOMMENTS")
        Me.CHB_REPAIRQUOT2REPAIRREQUISITION_LINESCOMMENTS.Name = "CHB_REPAIRQUOT2REPAIRREQUISITION_LINESCOMMENTS"
        '
        'CHB_REPAIRQUOT2REPAIRREQUISITION_COMMENT
        '
        Me.CHB_REPAIRQUOT2REPAIRREQUISITION_COMMENT.Checked = True
        Me.CHB_REPAIRQUOT2REPAIRREQUISITION_COMMENT.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.CHB_REPAIRQUOT2REPAIRREQUISITION_COMMENT, "CHB_REPAIRQUOT2REPAIRREQUISITION_COMMENT")
        Me.CHB_REPAIRQUOT2REPAIRREQUISITION_COMMENT.Name = "CHB_REPAIRQUOT2REPAIRREQUISITION_COMMENT"
        '
        'CHB_REPAIRQUOT2REPAIRREQUISITION_INVOICING
        '
        Me.CHB_REPAIRQUOT2REPAIRREQUISITION_INVOICING.Checked = True
        Me.CHB_REPAIRQUOT2REPAIRREQUISITION_INVOICING.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.CHB_REPAIRQUOT2REPAIRREQUISITION_INVOICING, "CHB_REPAIRQUOT2REPAIRREQUISITION_INVOICING")
        Me.CHB_REPAIRQUOT2REPAIRREQUISITION_INVOICING.Name = "CHB_REPAIRQUOT2REPAIRREQUISITION_INVOICING"
        '
        'CHB_REPAIRQUOT2REPAIRREQUISITION_DELIVERY
        '
        Me.CHB_REPAIRQUOT2REPAIRREQUISITION_DELIVERY.Checked = True
        Me.CHB_REPAIRQUOT2REPAIRREQUISITION_DELIVERY.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.CHB_REPAIRQUOT2REPAIRREQUISITION_DELIVERY, "CHB_REPAIRQUOT2REPAIRREQUISITION_DELIVERY")
        Me.CHB_REPAIRQUOT2REPAIRREQUISITION_DELIVERY.Name = "CHB_REPAIRQUOT2REPAIRREQUISITION_DELIVERY"
        '
        'CHB_REPAIRQUOT2REPAIRREQUISITION_CONTACTS
        '
        Me.CHB_REPAIRQUOT2REPAIRREQUISITION_CONTACTS.Checked = True
        Me.CHB_REPAIRQUOT2REPAIRREQUISITION_CONTACTS.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.CHB_REPAIRQUOT2REPAIRREQUISITION_CONTACTS, "CHB_REPAIRQUOT2REPAIRREQUISITION_CONTACTS")
        Me.CHB_REPAIRQUOT2REPAIRREQUISITION_CONTACTS.Name = "CHB_REPAIRQUOT2REPAIRREQUISITION_CONTACTS"
        '
        'FRM_Tranformation
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.BTN_CANCEL)
        Me.Controls.Add(Me.BTN_OK)
        Me.Controls.Add(Me.LBL_SELECT)
        Me.Controls.Add(Me.PNL_REQ2PO)
        Me.Controls.Add(Me.PNL_QUOT2REQ)
        Me.Controls.Add(Me.PNL_RFQ2PO)
        Me.Controls.Add(Me.PNL_REPAIRQUOT2REPAIRREQUISITION)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRM_Tranformation"
        Me.PNL_QUOT2REQ.ResumeLayout(False)
        Me.PNL_RFQ2PO.ResumeLayout(False)
        Me.PNL_REQ2PO.ResumeLayout(False)
        Me.PNL_REPAIRQUOT2REPAIRREQUISITION.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PNL_QUOT2REQ As System.Windows.Forms.Panel
    Friend WithEvents CHB_QUOT2REQ_CONTACTS As System.Windows.Forms.CheckBox
    Friend WithEvents LBL_SELECT As System.Windows.Forms.Label
    Friend WithEvents CHB_QUOT2REQ_DELIVERY As System.Windows.Forms.CheckBox
    Friend WithEvents CHB_QUOT2REQ_INVOICING As System.Windows.Forms.CheckBox
    Friend WithEvents CHB_QUOT2REQ_COMMENT As System.Windows.Forms.CheckBox
    Friend WithEvents CHB_QUOT2REQ_LINESCOMMENTS As System.Windows.Forms.CheckBox
    Friend WithEvents BTN_OK As System.Windows.Forms.Button
    Friend WithEvents BTN_CANCEL As System.Windows.Forms.Button
    Friend WithEvents PNL_RFQ2PO As System.Windows.Forms.Panel
    Friend WithEvents CHB_RFQ2PO_CONTACTS As System.Windows.Forms.CheckBox
    Friend WithEvents CHB_RFQ2PO_LINESCOMMENTS As System.Windows.Forms.CheckBox
    Friend WithEvents CHB_RFQ2PO_COMMENT As System.Windows.Forms.CheckBox
    Friend WithEvents PNL_REQ2PO As System.Windows.Forms.Panel
    Friend WithEvents CHB_REQ2PO_COMMENT As System.Windows.Forms.CheckBox
    Friend WithEvents PNL_REPAIRQUOT2REPAIRREQUISITION As System.Windows.Forms.Panel
    Friend WithEvents CHB_REPAIRQUOT2REPAIRREQUISITION_LINESCOMMENTS As System.Windows.Forms.CheckBox
    Friend WithEvents CHB_REPAIRQUOT2REPAIRREQUISITION_COMMENT As System.Windows.Forms.CheckBox
    Friend WithEvents CHB_REPAIRQUOT2REPAIRREQUISITION_INVOICING As System.Windows.Forms.CheckBox
    Friend WithEvents CHB_REPAIRQUOT2REPAIRREQUISITION_DELIVERY As System.Windows.Forms.CheckBox
    Friend WithEvents CHB_REPAIRQUOT2REPAIRREQUISITION_CONTACTS As System.Windows.Forms.CheckBox
End Class
