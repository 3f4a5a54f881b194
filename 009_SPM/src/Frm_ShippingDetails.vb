' A dialog for entering shipping details in three optional sections: an air waybill with shipped
' date and delivery method, an export document with customs date, and a ready-to-ship date. Each
' section's checkbox enables its group box, and the read-only properties return the entered values
' only while that checkbox is ticked, otherwise an empty string or the default DateTime. Clicking
' OK checks the required texts before the dialog may close. Callers read the properties after the
' dialog returns.
Imports SPM_Core.DBTools

Public Class Frm_ShippingDetails
    Private m_idDN As Integer

    Public ReadOnly Property GetAWB() As String
        Get
            If Me.CHB_AWB.Checked = True Then
                Return Me.TBX_AWB.Text
            Else
                Return ""
            End If
        End Get
    End Property

    Public ReadOnly Property GetShippedDate() As DateTime
        Get
            ' The shipped date depends on the AWB checkbox, not on a checkbox of its own. Nothing
            ' converts to the DateTime default (DateTime.MinValue), so callers must compare
            ' against that value rather than test for null.
            If Me.CHB_AWB.Checked = True Then
                Return Me.DTP_SHIPPED.Value
            Else
                Return Nothing
            End If
        End Get
    End Property

    Public ReadOnly Property GetExportDoc() As String
        Get
            If Me.CHB_EXPORTDOC.Checked = True Then
                Return Me.TBX_EXPORTDOC.Text
            Else
                Return ""
            End If
        End Get
    End Property

    Public ReadOnly Property GetReadyToShipDate() As DateTime
        Get
            If Me.chk_GBreadyToShip.Checked = True Then
                Return Me.dtp_readyToShip.Value
            Else
                Return Nothing
            End If
        End Get
    End Property

    Public ReadOnly Property GetExportDate() As DateTime
        Get
            If Me.CHB_EXPORTDOC.Checked = True Then
                Return Me.DTP_CUSTOMSDATE.Value
            Else
                Return Nothing
            End If
        End Get
    End Property

    Public ReadOnly Property GetDeliveryOption() As DeliveryOption
        Get
            Dim deliveryOpt As DeliveryOption

            ' With the AWB section unticked the result is None whatever radio button is selected.
            ' Otherwise the first checked of Collected, Shipped or HandDelivered decides.
            If Me.CHB_AWB.Checked = False Then
                deliveryOpt = DeliveryOption.None
            Else
                If Me.RBT_COLLECTED.Checked = True Then
                    deliveryOpt = DeliveryOption.Collected
                ElseIf Me.RBT_SHIPPED.Checked = True Then
                    deliveryOpt = DeliveryOption.Shipped
                ElseIf Me.RBT_HANDDELIVERED.Checked = True Then
                    deliveryOpt = DeliveryOption.HandDelivered
                Else
                    'error
                End If
            End If

            Return deliveryOpt
        End Get
    End Property

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal idDN As Integer)
        ' Chaining to the parameterless constructor makes InitializeComponent run before the id is
        ' stored.
        Me.New()

        m_idDN = idDN
    End Sub

    Private Sub CHB_EXPORTDOC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHB_EXPORTDOC.CheckedChanged
        If Me.CHB_EXPORTDOC.Checked = True Then
            Me.GB_EXPORTDOC.Enabled = True
        Else
            Me.GB_EXPORTDOC.Enabled = False
        End If
    End Sub

    Private Sub CHB_AWB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHB_AWB.CheckedChanged
        If Me.CHB_AWB.Checked = True Then
            Me.GB_AWB.Enabled = True
        Else
            Me.GB_AWB.Enabled = False
        End If
    End Sub


    Private Sub Frm_ShippingDetails_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' All three pickers take the same format from Module1, so the dates display alike.
        Me.DTP_SHIPPED.CustomFormat = Module1.DateTimeCell.UserDefinedFormat
        Me.DTP_CUSTOMSDATE.CustomFormat = Module1.DateTimeCell.UserDefinedFormat
        Me.dtp_readyToShip.CustomFormat = Module1.DateTimeCell.UserDefinedFormat

    End Sub

    Private Sub BTN_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_OK.Click
        ' Only the Shipped option demands AWB text, which matches the radio handlers that disable
        ' the text box for Collected and HandDelivered. Setting DialogResult to None keeps the
        ' modal dialog open for correction. Because the AWB test comes first, at most one message
        ' appears per click.
        If (Me.CHB_AWB.Checked = True AndAlso Me.RBT_SHIPPED.Checked = True AndAlso Me.TBX_AWB.Text = "") Then
            Module1.MsgBox("Error_AWBInvalid", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.DialogResult = Windows.Forms.DialogResult.None
        ElseIf (Me.CHB_EXPORTDOC.Checked = True AndAlso Me.TBX_EXPORTDOC.Text = "") Then
            Module1.MsgBox("Error_ExportDocInvalid", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.DialogResult = Windows.Forms.DialogResult.None
        End If
    End Sub

    Private Sub RBT_SHIPPED_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBT_SHIPPED.CheckedChanged
        ' The text box is disabled but not cleared for the other two options, so GetAWB still
        ' returns any text typed earlier.
        Me.TBX_AWB.Enabled = True
    End Sub

    Private Sub RBT_COLLECTED_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBT_COLLECTED.CheckedChanged
        Me.TBX_AWB.Enabled = False
    End Sub

    Private Sub RBT_HANDDELIVERED_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBT_HANDDELIVERED.CheckedChanged
        Me.TBX_AWB.Enabled = False
    End Sub

    Private Sub chk_GBreadyToShip_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_GBreadyToShip.CheckedChanged
        ' Uses the same enable-follows-checkbox pattern as the other two sections, written as a
        ' single assignment.
        Me.gb_readyToShip.Enabled = chk_GBreadyToShip.Checked
    End Sub
End Class
