''' <summary>
''' Shows a dialog that asks which parts of a source document to carry over when it is turned into
''' another document type, then reports the user's choices. The caller sets
''' GetSetTypeDeTransformation before showing the form, because Load reads that value to pick the
''' title and the one panel to show. After OK or Cancel closes the dialog, the caller checks
''' DialogResult and reads GetSelectedInfos, which reads the checkboxes of the panel that matches
''' the same type.
''' </summary>
Public Class FRM_Tranformation
    Sub New()

        ' Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().

    End Sub

    'Permet de définir le type de transformation
    Private TypeDeTransformation As TypeTransformation

    ''' <summary>
    ''' Each value has its own resource title, panel and set of checkboxes, both in Load and in
    ''' GetSelectedInfos.
    ''' </summary>
    Public Enum TypeTransformation
        QuotationToRequisition
        RFQToPO
        RequisitionToPO
        RepairQuotToRepairRequisition
    End Enum

    Private Sub FRM_Tranformation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitStyle(Me)
        ' If the type was never set, it keeps the enum default, QuotationToRequisition (value 0),
        ' so that panel is shown.
        Select Case TypeDeTransformation
            Case TypeTransformation.QuotationToRequisition
                Me.Text = ressource.GetString("Title_Quot2Req")
                PNL_QUOT2REQ.Visible = True
            Case TypeTransformation.RFQToPO
                Me.Text = ressource.GetString("Title_RFQ2PO")
                PNL_RFQ2PO.Visible = True
            Case TypeTransformation.RequisitionToPO
                Me.Text = ressource.GetString("Title_Req2PO")
                PNL_REQ2PO.Visible = True
            Case TypeTransformation.RepairQuotToRepairRequisition
                Me.Text = ressource.GetString("Title_RepairQuot2RepairRequisition")
                PNL_REPAIRQUOT2REPAIRREQUISITION.Visible = True
        End Select
    End Sub

    Private Sub BTN_CANCEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_CANCEL.Click
        ' DialogResult is set before Close so that a caller using ShowDialog can tell Cancel from
        ' OK.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub BTN_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_OK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rebuilt on every read of GetSelectedInfos rather than kept in sync with the checkboxes.
    ''' </summary>
    Private SelectedInfos() As Boolean

    Public Property GetSetTypeDeTransformation() As Object
        Get
            Return TypeDeTransformation
        End Get
        Set(ByVal value As Object)
            TypeDeTransformation = value
        End Set
    End Property

    ''' <summary>
    ''' The array length depends on the type: 5 for both quotation types, 3 for RFQToPO and 1 for
    ''' RequisitionToPO. Callers must read the indexes in the order used for that type.
    ''' </summary>
    Public ReadOnly Property GetSelectedInfos() As Boolean()
        Get
            Select Case TypeDeTransformation
                Case TypeTransformation.QuotationToRequisition
                    ' ReDim without Preserve creates a new array, so an array returned by an
                    ' earlier read keeps its old values.
                    ReDim SelectedInfos(4)
                    SelectedInfos(0) = CHB_QUOT2REQ_CONTACTS.Checked
                    SelectedInfos(1) = CHB_QUOT2REQ_DELIVERY.Checked
                    SelectedInfos(2) = CHB_QUOT2REQ_INVOICING.Checked
                    SelectedInfos(3) = CHB_QUOT2REQ_COMMENT.Checked
                    SelectedInfos(4) = CHB_QUOT2REQ_LINESCOMMENTS.Checked
                Case TypeTransformation.RepairQuotToRepairRequisition
                    ReDim SelectedInfos(4)
                    SelectedInfos(0) = CHB_REPAIRQUOT2REPAIRREQUISITION_CONTACTS.Checked
                    SelectedInfos(1) = CHB_REPAIRQUOT2REPAIRREQUISITION_DELIVERY.Checked
                    SelectedInfos(2) = CHB_REPAIRQUOT2REPAIRREQUISITION_INVOICING.Checked
                    SelectedInfos(3) = CHB_REPAIRQUOT2REPAIRREQUISITION_COMMENT.Checked
                    SelectedInfos(4) = CHB_REPAIRQUOT2REPAIRREQUISITION_LINESCOMMENTS.Checked
                Case TypeTransformation.RFQToPO
                    ReDim SelectedInfos(2)
                    SelectedInfos(0) = CHB_RFQ2PO_CONTACTS.Checked
                    SelectedInfos(1) = CHB_RFQ2PO_COMMENT.Checked
                    SelectedInfos(2) = CHB_RFQ2PO_LINESCOMMENTS.Checked
                Case TypeTransformation.RequisitionToPO
                    ' A single-element array whose only slot holds the comment checkbox.
                    ReDim SelectedInfos(0)
                    SelectedInfos(0) = CHB_REQ2PO_COMMENT.Checked
            End Select
            Return SelectedInfos
        End Get
    End Property
End Class
