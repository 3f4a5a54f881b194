' Shows and drives the status workflow of a customer exchange order, from creation through
' validation, quotation, customer choice, supplier exchange order, delivery, receipt and closing.
' setStatut writes the status id and its localized label into the order row held by the owning
' FRM_ExcClient and enables or disables checkboxes and action buttons. initStatut lays out the
' controls for a loaded status with the change handlers detached. Later user edits to the
' checkboxes and the choice combo come back through updateStatut, which turns the row's current
' status plus the control states into the next status. FRM must be set before any other member is
' used, since they all read m_exc.
Imports TalvoVia
Imports SPM_Core

Partial Public Class Usr_Exc_Status_VENDOR
    Implements IUsr_Status

    ''' <summary>
    ''' Owning form; gives access to the order row (EXC.CMD), its dataset, the loaded status and the
    ''' save prompt.
    ''' </summary>
    Private m_exc As FRM_ExcClient
    ''' <summary>
    ''' Set to True only while initStatut is laying out the controls.
    ''' </summary>
    Private m_flagStatut As Boolean = False
    ''' <summary>
    ''' Whether the order had unsaved edits when initStatut started; while True, the send, delivery
    ''' and receipt actions stay disabled so they never run on unsaved data.
    ''' </summary>
    Private m_modifiedBeforeUpdate As Boolean
    ''' <summary>
    ''' Id of the linked supplier exchange order; 0 until initBtnViewEO looks it up, and
    ''' refreshLinkedDoc does nothing while it is 0.
    ''' </summary>
    Private m_idEO As Integer

#Region " Accesseurs "

    ''' <summary>
    ''' Status the order had when the form loaded it, as opposed to the row's current IDSTATUT;
    ''' setStatut compares against it so the controls cannot move a loaded order back to an earlier
    ''' step.
    ''' </summary>
    Private ReadOnly Property m_idStatutLoaded() As Integer
        Get
            Return m_exc.m_idStatutLoaded
        End Get
    End Property

#End Region

#Region " Property "

    ''' <summary>
    ''' Setting a non-null form binds bind_cmd to its dataset; Nothing is stored but leaves the
    ''' binding as it was.
    ''' </summary>
    Public Property FRM() As FRM_ExcClient Implements IUsr_Status.FRM
        Get
            Return m_exc
        End Get
        Set(ByVal value As FRM_ExcClient)
            m_exc = value
            If Not value Is Nothing Then
                bind_cmd.DataSource = m_exc.EXC.Dataset
                ' False refreshes the bound values only, not the schema, so the status text boxes
                ' show the new row.
                bind_cmd.ResetBindings(False)
                ' Status and validator are written by setStatut, never typed, so both boxes are
                ' read-only.
                TBX_STATUS.ReadOnly = True
                TBX_VALIDATEDBY.ReadOnly = True
            End If
        End Set
    End Property

#End Region

#Region " methodes Publiques "

    ''' <summary>
    ''' Lays out the controls for the given status. It accepts both the stock status values and the
    ''' vendor ones; stock values are mapped to their vendor equivalents through setStatut.
    ''' </summary>
    Public Sub initStatut(ByVal status As Integer) Implements IUsr_Status.initStatut

        ' These handlers are detached because every Checked or SelectedItem change below would
        ' otherwise re-enter updateStatut and recompute the status mid-layout. Removing them also
        ' removes the Handles subscription, and the AddHandler calls at the end restore exactly
        ' one.
        RemoveHandler CHB_WAITINGVALIDATION.CheckedChanged, AddressOf updateStatut
        RemoveHandler CHB_VALIDATED.CheckedChanged, AddressOf updateStatut
        RemoveHandler chb_quotationSended.CheckedChanged, AddressOf updateStatut
        RemoveHandler chb_CustomerChoice.CheckedChanged, AddressOf updateStatut
        RemoveHandler cbx_CustomerChoice.SelectedValueChanged, AddressOf updateStatut

        m_flagStatut = True

        ' Captured before any status is written so it can be restored at the end. For example, an
        ' Unchanged row that is moved from validated to waiting-for-quotation is still Unchanged
        ' afterwards.
        Dim rowState As DataRowState = m_exc.EXC.CMD.RowState
        ' Must be read before setStatut, which itself changes the row.
        m_modifiedBeforeUpdate = m_exc.EXC.isModified
        setStatut(status)
        ' Any status at or past validation implies both validation steps are done. This relies on
        ' the status enum values being ordered along the workflow.
        If status >= Statut.EXC_Vendor.Validée Then
            CHB_VALIDATED.Checked = True
            CHB_WAITINGVALIDATION.Checked = True
        End If

        'rq 2192
        initBtnViewEO()


        Select Case status
#Region " Waiting Creation "
            Case Statut.EXC_Stock.EnCreation
                CHB_VALIDATED.Enabled = False
                setStatut(Statut.EXC_Vendor.EnCreation)
            Case Statut.EXC_Stock.EnAttenteDeValidation
                CHB_WAITINGVALIDATION.Checked = True
                setStatut(Statut.EXC_Vendor.EnAttenteDeValidation)
                CHB_WAITINGVALIDATION.Checked = True
#End Region
#Region " WaitingForValidation "
            Case Statut.EXC_Stock.Validée
                setStatut(Statut.EXC_Vendor.Validée)
                CHB_VALIDATED.Checked = True
                CHB_WAITINGVALIDATION.Checked = True
#End Region
#Region " Validated "
            ' For a vendor status, the Select only adjusts the checkboxes and combo; setStatut
            ' above has already written the row.
            Case Statut.EXC_Vendor.EnCreation
                CHB_VALIDATED.Enabled = False
            Case Statut.EXC_Vendor.EnAttenteDeValidation
                CHB_WAITINGVALIDATION.Checked = True
            ' A validated order loaded here is advanced straight to
            ' waiting-for-customer-quotation.
            Case Statut.EXC_Vendor.Validée
                setStatut(Statut.EXC_Vendor.EnAttenteDeQuotationClient)

#End Region
#Region " waitingForCustQuoting "
            Case Statut.EXC_Vendor.EnAttenteDeQuotationClient
                setStatut(Statut.EXC_Vendor.EnAttenteDeQuotationClient)
#End Region
#Region " Waiting for customer Choice "
            Case Statut.EXC_Vendor.EnAttenteDeCustomerAck
                chb_quotationSended.Checked = True
                chb_CustomerChoice.Checked = False
                ' Checking the boxes and selecting the combo item here cannot trigger
                ' updateStatut, because the handlers are detached.
                cbx_CustomerChoice.SelectedItem = GetLocalStr("OkToExchange")
                cbx_CustomerChoice.Enabled = True
                btn_cust_acknoledgment.Enabled = True
                setStatut(Statut.EXC_Vendor.EnAttenteDeCustomerAck)
            Case Statut.EXC_Vendor.EnAttenteDeCreationEO
                chb_quotationSended.Checked = True
                chb_CustomerChoice.Checked = True
                cbx_CustomerChoice.SelectedItem = GetLocalStr("OkToExchange")
                ' The choice stays editable only if the order was loaded at an earlier step than
                ' waiting-for-EO-creation.
                cbx_CustomerChoice.Enabled = m_exc.m_idStatutLoaded < Statut.EXC_Vendor.EnAttenteDeCreationEO
                btn_cust_acknoledgment.Enabled = True
                setStatut(Statut.EXC_Vendor.EnAttenteDeCreationEO)
#End Region
#Region " Waiting For EO Creation "
            Case Statut.EXC_Vendor.EnAttenteDeEchangeFournisseur
                chb_quotationSended.Checked = True
                chb_CustomerChoice.Checked = True
                cbx_CustomerChoice.SelectedItem = GetLocalStr("OkToExchange")
                cbx_CustomerChoice.Enabled = True
                btn_cust_acknoledgment.Enabled = True
                setStatut(Statut.EXC_Vendor.EnAttenteDeEchangeFournisseur)
#End Region
#Region " Waitingforvendorexchange "
            Case Statut.EXC_Vendor.EnAttenteDeExpedition
                ' The delivery note can only be created when the order had no unsaved edits at
                ' load time.
                btn_createDN.Enabled = Not m_modifiedBeforeUpdate
                chb_quotationSended.Checked = True
                chb_CustomerChoice.Checked = True
                cbx_CustomerChoice.SelectedItem = GetLocalStr("OkToExchange")
                cbx_CustomerChoice.Enabled = True
                btn_cust_acknoledgment.Enabled = True
                setStatut(Statut.EXC_Vendor.EnAttenteDeExpedition)
            Case Statut.EXC_Vendor.EnAttenteDeReception
                btn_createRF.Enabled = Not m_modifiedBeforeUpdate
                btn_createDN.Enabled = False
                chb_quotationSended.Checked = True
                chb_CustomerChoice.Checked = True
                cbx_CustomerChoice.SelectedItem = GetLocalStr("OkToExchange")
                cbx_CustomerChoice.Enabled = True
                btn_cust_acknoledgment.Enabled = True
                setStatut(Statut.EXC_Vendor.EnAttenteDeReception)
            Case Statut.EXC_Vendor.EnAttenteDeFinEO
                btn_createRF.Enabled = False
                btn_createDN.Enabled = False
                chb_quotationSended.Checked = True
                chb_CustomerChoice.Checked = True
                cbx_CustomerChoice.SelectedItem = GetLocalStr("OkToExchange")
                cbx_CustomerChoice.Enabled = True
                btn_cust_acknoledgment.Enabled = True
                setStatut(Statut.EXC_Vendor.EnAttenteDeFinEO)
            Case Statut.EXC_Vendor.ClôturéeSoldée
                btn_createRF.Enabled = False
                btn_createDN.Enabled = False
                chb_quotationSended.Checked = True
                chb_CustomerChoice.Checked = True
                cbx_CustomerChoice.SelectedItem = GetLocalStr("OkToExchange")
                cbx_CustomerChoice.Enabled = True
                btn_cust_acknoledgment.Enabled = True
                setStatut(Statut.EXC_Vendor.ClôturéeSoldée)
#End Region
#Region " Closed Not Accepted "
            Case Statut.EXC_Vendor.ClôturéeNonAcceptée
                btn_createDN.Enabled = False
                btn_createRF.Enabled = False
                chb_quotationSended.Checked = True
                chb_CustomerChoice.Checked = True
                cbx_CustomerChoice.SelectedItem = GetLocalStr("Cancel")
                cbx_CustomerChoice.Enabled = True
                btn_cust_acknoledgment.Enabled = True
                setStatut(Statut.EXC_Vendor.ClôturéeNonAcceptée)
            Case Statut.EXC_Vendor.ClôturéeNonSoldée
                btn_createDN.Enabled = False
                btn_createRF.Enabled = False
#End Region
#Region " ClosedSettled - no actions "
            ' An unknown status throws before the handlers are re-attached and m_flagStatut is
            ' reset below.
            Case Else
                Throw New Exception("Usr_Exc_Status_FER.initStatut : type de statut '" & status.ToString & "' non géré.")
#End Region
        End Select
        ' Undoes the row changes made by setStatut when the row had none before, so the form does
        ' not treat the status layout as an edit.
        If rowState = DataRowState.Unchanged Then
            m_exc.EXC.CMD.AcceptChanges()
        End If

        ' When the row's status id is 111 or higher, the owning form puts its part-number chooser
        ' into view mode.
        If m_exc.EXC.CMD.IDSTATUT >= 111 Then
            m_exc.setBtnChoosePNInViewMode()
        End If
        m_flagStatut = False
        AddHandler CHB_WAITINGVALIDATION.CheckedChanged, AddressOf updateStatut
        AddHandler CHB_VALIDATED.CheckedChanged, AddressOf updateStatut
        AddHandler chb_quotationSended.CheckedChanged, AddressOf updateStatut
        AddHandler chb_CustomerChoice.CheckedChanged, AddressOf updateStatut
        AddHandler cbx_CustomerChoice.SelectedValueChanged, AddressOf updateStatut
    End Sub

    ''' <summary>
    ''' Writes the status id and its localized label to the order row, then enables or disables
    ''' controls. Stock statuses are converted to the matching vendor ones. Several cases write only
    ''' when the loaded status is not later than the target, so a loaded order is never moved back.
    ''' </summary>
    Public Sub setStatut(ByVal status As Integer) Implements IUsr_Status.setStatut

        ' From waiting-for-quotation on, the validation checkboxes are locked, whichever case runs
        ' below.
        If status >= Statut.EXC_Vendor.EnAttenteDeQuotationClient Then 'RQ 2191
            CHB_VALIDATED.Enabled = False
            CHB_WAITINGVALIDATION.Enabled = False
        End If

        ' Past waiting-for-EO-creation, the customer choice and the EO creation button are locked.
        If status > Statut.EXC_Vendor.EnAttenteDeCreationEO Then
            btn_createEO.Enabled = False
            cbx_CustomerChoice.Enabled = False
            chb_CustomerChoice.Enabled = False
        End If

        Select Case status
#Region " WaitingCreation "
            Case Statut.EXC_Stock.EnCreation
                m_exc.EXC.CMD.IDSTATUT = Statut.EXC_Vendor.EnCreation
                m_exc.EXC.CMD.STATUT = GetLocalStr("Status_InCreation")
#End Region
#Region " WaitingForValidation "
            Case Statut.EXC_Stock.EnAttenteDeValidation
                m_exc.EXC.CMD.IDSTATUT = Statut.EXC_Vendor.EnAttenteDeValidation
                m_exc.EXC.CMD.STATUT = GetLocalStr("Status_WaitingValidation")
#End Region
#Region " Validated "
            Case Statut.EXC_Stock.Validée
                m_exc.EXC.CMD.IDSTATUT = Statut.EXC_Vendor.Validée
                m_exc.EXC.CMD.STATUT = GetLocalStr("Status_Validated")
#End Region
#Region " Exc_waitforValidation "
            Case Statut.EXC_Vendor.EnCreation
                ' Going back to creation is only allowed when the order was loaded at most at
                ' waiting-for-validation; otherwise the row and the controls are left unchanged.
                If m_idStatutLoaded <= Statut.EXC_Vendor.EnAttenteDeValidation Then
                    m_exc.EXC.CMD.IDSTATUT = Statut.EXC_Vendor.EnCreation
                    m_exc.EXC.CMD.STATUT = GetLocalStr("Status_InCreation")
                    CHB_WAITINGVALIDATION.Enabled = True
                    CHB_VALIDATED.Enabled = False
                End If

#End Region
#Region " Exc_Validate "
            Case Statut.EXC_Vendor.EnAttenteDeValidation
                If m_idStatutLoaded <= Statut.EXC_Vendor.EnAttenteDeValidation Then
                    m_exc.EXC.CMD.IDSTATUT = Statut.EXC_Vendor.EnAttenteDeValidation
                    m_exc.EXC.CMD.STATUT = GetLocalStr("Status_WaitingValidation")

                    ' Moving back to waiting-for-validation erases the recorded validator, so that
                    ' validating again stamps a new one.
                    m_exc.EXC.CMD.SetIDUSER_STATUTNull()
                    m_exc.EXC.CMD.USER_STATUT = ""

                    CHB_VALIDATED.Enabled = True
                    ' The waiting box can still be unticked only if the order was loaded before
                    ' waiting-for-validation.
                    CHB_WAITINGVALIDATION.Enabled = m_exc.m_idStatutLoaded < Statut.EXC_Vendor.EnAttenteDeValidation
                End If


            Case Statut.EXC_Vendor.Validée
                m_exc.EXC.CMD.IDSTATUT = Statut.EXC_Vendor.Validée
                m_exc.EXC.CMD.STATUT = GetLocalStr("Status_Validated")
                CHB_WAITINGVALIDATION.Enabled = False
                CHB_VALIDATED.Enabled = m_idStatutLoaded < Statut.EXC_Vendor.Validée
                ' The current user is stamped as validator only when none is recorded yet, so
                ' re-applying this status keeps the first validator.
                If m_exc.EXC.CMD.IsIDUSER_STATUTNull Then
                    m_exc.EXC.CMD.IDUSER_STATUT = User.IDUser
                    m_exc.EXC.CMD.USER_STATUT = User.Prenom & " " & User.Nom
                End If

#End Region
#Region " waiting for client "
            Case Statut.EXC_Vendor.EnAttenteDeQuotationClient
                If m_idStatutLoaded <= Statut.EXC_Vendor.EnAttenteDeQuotationClient Then
                    btn_send.Enabled = Not m_modifiedBeforeUpdate
                    chb_quotationSended.Enabled = Not m_modifiedBeforeUpdate
                    m_exc.EXC.CMD.IDSTATUT = Statut.EXC_Vendor.EnAttenteDeQuotationClient
                    m_exc.EXC.CMD.STATUT = GetLocalStr("Statut_WaitingForCustomerQuoting")
                    ' The customer choice can only be ticked once the quotation is marked as sent.
                    chb_CustomerChoice.Enabled = chb_quotationSended.Checked
                    cbx_CustomerChoice.Enabled = False
                    cbx_CustomerChoice.SelectedItem = Nothing
                End If
#End Region
#Region " chb_Customer Choice "
            Case Statut.EXC_Vendor.EnAttenteDeCustomerAck
                m_exc.EXC.CMD.IDSTATUT = Statut.EXC_Vendor.EnAttenteDeCustomerAck
                m_exc.EXC.CMD.STATUT = GetLocalStr("Status_WaitingForCustomerChoice")
                chb_CustomerChoice.Enabled = True
                ' The combo follows the checkbox: choosing an answer requires the customer-choice
                ' box to be ticked.
                cbx_CustomerChoice.Enabled = chb_CustomerChoice.Checked
                cbx_CustomerChoice.SelectedItem = Nothing
                btn_cust_acknoledgment.Enabled = False
                ' Once the customer has answered, the quotation can no longer be resent or
                ' unmarked.
                If chb_CustomerChoice.Checked = True Then
                    chb_quotationSended.Enabled = False
                    btn_send.Enabled = False
                Else
                    chb_quotationSended.Enabled = m_exc.m_idStatutLoaded < Statut.EXC_Vendor.EnAttenteDeCustomerAck
                End If
#End Region
#Region " Waiting for EO Creation "
            Case Statut.EXC_Vendor.EnAttenteDeCreationEO
                ' The next assignment sets btn_createEO.Enabled to True whatever this comparison
                ' gives.
                btn_createEO.Enabled = m_idStatutLoaded = Statut.EXC_Vendor.EnAttenteDeCreationEO
                cbx_CustomerChoice.Enabled = False
                chb_CustomerChoice.Enabled = m_exc.m_idStatutLoaded < Statut.EXC_Vendor.EnAttenteDeCustomerAck
                btn_createRF.Enabled = False
                btn_createEO.Enabled = True

                chb_quotationSended.Enabled = False

                m_exc.EXC.CMD.IDSTATUT = Statut.EXC_Vendor.EnAttenteDeCreationEO
                m_exc.EXC.CMD.STATUT = GetLocalStr("Status_WaitingForEOCreation")

#End Region
#Region " waitingForVendorEchange "
            Case Statut.EXC_Vendor.EnAttenteDeEchangeFournisseur
                btn_createEO.Enabled = False
                btn_createDN.Enabled = False
                m_exc.EXC.CMD.IDSTATUT = Statut.EXC_Vendor.EnAttenteDeEchangeFournisseur
                m_exc.EXC.CMD.STATUT = GetLocalStr("Status_WaitingForVendorExchange")
                btn_createRF.Enabled = False
#End Region
#Region " waiting Delivery "
            Case Statut.EXC_Vendor.EnAttenteDeExpedition
                ' Creating the delivery note stays disabled when the order had unsaved edits at
                ' load time.
                btn_createDN.Enabled = Not m_modifiedBeforeUpdate
                m_exc.EXC.CMD.IDSTATUT = Statut.EXC_Vendor.EnAttenteDeExpedition
                m_exc.EXC.CMD.STATUT = GetLocalStr("Status_InProgressWaitingDelivery")
#End Region
#Region " WaitingReceipt "
            Case Statut.EXC_Vendor.EnAttenteDeReception
                btn_createDN.Enabled = False
                btn_createRF.Enabled = Not m_modifiedBeforeUpdate
                m_exc.EXC.CMD.IDSTATUT = Statut.EXC_Vendor.EnAttenteDeReception
                m_exc.EXC.CMD.STATUT = GetLocalStr("Status_InProgressWaitingReceipt")
#End Region
#Region " WaitingForEOClosing "
            Case Statut.EXC_Vendor.EnAttenteDeFinEO
                m_exc.EXC.CMD.IDSTATUT = Statut.EXC_Vendor.EnAttenteDeFinEO
                m_exc.EXC.CMD.STATUT = GetLocalStr("Status_WaitingForEOClosing")
#End Region
#Region " Closed Settled "
            Case Statut.EXC_Vendor.ClôturéeSoldée
                m_exc.EXC.CMD.IDSTATUT = Statut.EXC_Vendor.ClôturéeSoldée
                m_exc.EXC.CMD.STATUT = GetLocalStr("Status_ClosedSettled")
#End Region
#Region " ClosedNotAccepted_Sent "
            Case Statut.EXC_Vendor.ClôturéeNonAcceptée
                btn_createDN.Enabled = False
                btn_createRF.Enabled = False
                m_exc.EXC.CMD.IDSTATUT = Statut.EXC_Vendor.ClôturéeNonAcceptée
                m_exc.EXC.CMD.STATUT = GetLocalStr("Status_ClosedNotAccepted")
#End Region
#Region " ClosedNotAccepted_Done "
            ' In this case the row's status id and label are left as they were; only the delivery
            ' and receipt buttons are disabled.
            Case Statut.EXC_Vendor.ClôturéeNonSoldée
                btn_createDN.Enabled = False
                btn_createRF.Enabled = False
#End Region
            Case Else
                Throw New Exception("Usr_Exc_Status_FER.setStatut : type de statut '" & status.ToString & "' non géré.")
        End Select
        ' Pushes the new STATUT and validator values to the bound text boxes.
        bind_cmd.ResetBindings(False)
    End Sub

    ''' <summary>
    ''' Recomputes the status from the checkboxes, based on the row's current IDSTATUT. Only the
    ''' statuses listed are handled (135 as 134), and any other status throws.
    ''' </summary>
    Public Sub updateStatut() Implements IUsr_Status.updateStatut
        ' Only the row's current status is read here, not the status value passed to initStatut.
        ' Each case reads the control states to pick the next status.
        Select Case CType(m_exc.EXC.CMD.IDSTATUT, Statut.EXC_Vendor)
            Case Statut.EXC_Vendor.WaitingCreation
                setStatut(Statut.EXC_Vendor.EnCreation)
                ' Example: at creation with the waiting box ticked, setStatut runs twice and ends
                ' on waiting-for-validation.
                If CHB_WAITINGVALIDATION.Checked Then setStatut(Statut.EXC_Vendor.EnAttenteDeValidation)
            Case Statut.EXC_Vendor.WaitingForValidation
                If CHB_VALIDATED.Checked Then
                    setStatut(Statut.EXC_Vendor.Validée)
                ElseIf (CHB_WAITINGVALIDATION.Checked = False) Then
                    setStatut(Statut.EXC_Vendor.EnCreation)
                End If
            Case Statut.EXC_Vendor.Validated
                If CHB_VALIDATED.Checked = False Then setStatut(Statut.EXC_Vendor.EnAttenteDeValidation)
            Case Statut.EXC_Vendor.WaitingForCustQuoting
                If chb_quotationSended.Checked Then
                    setStatut(Statut.EXC_Vendor.EnAttenteDeCustomerAck)
                Else
                    setStatut(Statut.EXC_Vendor.EnAttenteDeQuotationClient)
                End If
            ' Both the waiting-for-choice and waiting-for-EO-creation states are re-evaluated from
            ' the customer choice, so changing the answer can move the order between them.
            Case Statut.EXC_Vendor.WaitingForCustChoice, Statut.EXC_Vendor.EnAttenteDeCreationEO
                updateStatutChoixClient()
            Case Else
                Throw New Exception("Usr_Exc_Status_FER.updateStatut : type de statut '" & CType(m_exc.EXC.CMD.IDSTATUT, Statut.EXC_Vendor).ToString & "' non géré.")
        End Select
    End Sub

#End Region

#Region " methodes Privées "

    ''' <summary>
    ''' Maps the customer answer to a status. Ticked with "OkToExchange" selected gives
    ''' waiting-for-EO-creation; ticked with "Cancel" gives closed not accepted; unticked, empty or
    ''' any other text gives waiting-for-customer-ack.
    ''' </summary>
    Private Sub updateStatutChoixClient()
        If chb_CustomerChoice.Checked Then
            If cbx_CustomerChoice.SelectedItem Is Nothing Then
                setStatut(Statut.EXC_Vendor.EnAttenteDeCustomerAck)
            Else
                ' Both sides are upper-cased, so the match ignores case but still depends on the
                ' localized texts.
                Select Case cbx_CustomerChoice.SelectedItem.ToString.ToUpper
                    Case GetLocalStr("OkToExchange").ToUpper
                        setStatut(Statut.EXC_Vendor.EnAttenteDeCreationEO)
                    Case GetLocalStr("Cancel").ToUpper
                        setStatut(Statut.EXC_Vendor.ClôturéeNonAcceptée)
                    Case Else
                        setStatut(Statut.EXC_Vendor.EnAttenteDeCustomerAck)
                End Select
            End If
        Else
            setStatut(Statut.EXC_Vendor.EnAttenteDeCustomerAck)
        End If
    End Sub


#End Region

#Region " Events "


    ''' <summary>
    ''' Shared handler for all five workflow controls. initStatut detaches it while it sets them.
    ''' </summary>
    Private Sub updateStatut(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHB_WAITINGVALIDATION.CheckedChanged, CHB_VALIDATED.CheckedChanged, chb_quotationSended.CheckedChanged, chb_CustomerChoice.CheckedChanged, cbx_CustomerChoice.SelectedValueChanged
        updateStatut()
    End Sub

    Private Sub btn_createEO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_createEO.Click
        ' Nothing opens unless the owner's save prompt returns True, so the EO is built from the
        ' saved order.
        If Not m_exc.showSaveMessage() Then Exit Sub

        Dim frm As FRM_ExcFour
        frm = New FRM_ExcFour()
        frm.ModeOuverture = CInt(2)
        frm.Id = 0
        frm.MdiParent = m_MDI
        ' The new supplier exchange order form is filled from this order's document id before it
        ' is shown.
        frm.CreateEO_FromExcClient(m_exc.EXC.IDDocument)
        frm.Show()


    End Sub

    Private Sub btn_createDN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_createDN.Click
        Dim frm As FRM_DELIVERY
        ' Delivery notes are refused for a locked customer before the save prompt is even shown.
        If rs_Customer.isCustomerLocked(m_exc.EXC.CMD.IDTIERS_CUSTOMER) Then
            FRM_CUSTOMER.ShowLockedMessage()
            Exit Sub
        End If

        If m_exc.showSaveMessage() = False Then

            Exit Sub
        End If
        frm = New FRM_DELIVERY


        frm.Mode = CInt(2)
        frm.IDExpedition = 0
        frm.MdiParent = m_MDI
        frm.FenetreParent = m_MDI
        ' The delivery note is filled from this order only if the form opened successfully.
        If frm.open() Then
            frm.CreateDNFromFlatExc(m_exc.EXC.CMD.NUMDOC, m_exc.EXC.IDDocument)
        End If
    End Sub

    Private Sub btn_createRF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_createRF.Click
        Dim frm As FRM_RECEIPT
        If m_exc.showSaveMessage() = False Then
            Exit Sub
        End If
        frm = New FRM_RECEIPT
        ' Opens the receipt form in creation mode with no existing receipt (id 0) and fills it
        ' from this order only if it opened.
        frm.Mode = SPM_Core.Module1.ModeOuverture.Creation
        frm.IDReception = 0
        frm.MdiParent = m_MDI
        frm.FenetreParent = m_MDI
        If frm.open() Then
            frm.CreateRF_FromExcClient(m_exc.EXC.CMD.NUMDOC, m_exc.EXC.IDDocument)
        End If
    End Sub

#End Region


#Region "Réquisition Client -  rq 2192"

    ''' <summary>
    ''' Enables the button that views the supplier exchange order and sets its tooltip to that
    ''' order's document number.
    ''' </summary>
    Private Sub initBtnViewEO()
        ' The vendor order exists from status 136 (created) to 141 only: the lookup runs then, once,
        ' and is cached in m_idEO.
        If m_exc.EXC.CMD.IDSTATUT <= Statut.EXC_Vendor.EnAttenteDeCreationEO _
        OrElse m_exc.EXC.CMD.IDSTATUT > Statut.EXC_Vendor.ClôturéeNonSoldée Then
            ' pas de v1 dans ce cas
        ElseIf m_idEO = 0 Then
            ' Expects the query to return at least one row linking a supplier order to this
            ' customer order, and takes the id from the first row.
            m_idEO = CInt(webFreeRequest.ExecuteRequest("select id from exc_cmdfour where idexc_cmdclient = " & m_exc.EXC.IDDocument).Tables(0).Rows(0)("id"))
            btn_viewEO.Enabled = True
            Dim tip As New ToolTip()
            tip.IsBalloon = True
            tip.ReshowDelay = 1
            tip.InitialDelay = 1
            ' The tooltip stays up for 15 × 1000 × 60 = 900000 ms, which is 15 minutes.
            tip.AutoPopDelay = 15 * 1000 * 60
            Dim str As String = rs_ExchangeFour.getNumdocFromId(m_idEO)
            tip.SetToolTip(btn_viewEO, str)
        End If
    End Sub

    Private Sub btn_viewEO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_viewEO.Click
        ' Opens the cached supplier order; the button is only enabled after m_idEO has been
        ' filled.
        CDocMDI.open(Of FRM_ExcFour)(m_idEO)
    End Sub

    ''' <summary>
    ''' Prints the customer quotation after the save prompt, then records the send and advances the
    ''' status.
    ''' </summary>
    Private Sub btn_send_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_send.Click
        If Not m_exc.showSaveMessage() Then Exit Sub
        If m_exc.EXC.Ligne Is Nothing Then
            MessageBox.Show(GetLocalStr("Repair_MustHaveLineBeforePrint"), m_exc.Strat.getTitle, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        Dim bool As Boolean = False
        ' Requisitions are never printed, so bool stays False for them and the status is not
        ' advanced.
        If Not m_exc.EXC.isReq Then
            bool = CPrinter.PrintWithTraces(New CExcClientPrinter(m_exc, m_exc.EXC))
        Else
            MessageBox.Show(GetLocalStr("Exc_CantPrintReq"), m_exc.Strat.getTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        End If

        If Not bool Then Exit Sub

        ' The send is recorded and the status advanced only on the first send, from
        ' waiting-for-quotation; later reprints leave the status alone.
        If m_exc.EXC.CMD.IDSTATUT = Statut.EXC_Vendor.EnAttenteDeQuotationClient Then
            rs_ExchangeClient.setBtnSendClicked(m_exc.EXC.CMD.ID)
            ' Read before setStatut changes the row. endEdit is called only when no edits were
            ' pending beforehand.
            Dim modified As Boolean = m_exc.EXC.isModified
            setStatut(Statut.EXC_Vendor.EnAttenteDeCustomerAck)
            If Not modified Then m_exc.EXC.endEdit()
        End If

    End Sub

    ''' <summary>
    ''' Asks the MDI parent to refresh the linked supplier order, passing this order's number; it
    ''' does nothing before the link has been found.
    ''' </summary>
    Public Sub refreshLinkedDoc() Implements IUsr_Status.refreshLinkedDoc
        If m_idEO > 0 Then
            m_MDI.ExectuteRequest(m_exc, New CRequestObject(m_idEO, CDeleteDoc_Infos.eTypeDocument.EO, eRequestType.refresh, CDeleteDoc_Infos.eTypeDocument.EXCClient, m_exc.EXC.CMD.NUMDOC))
        End If
    End Sub

#End Region


    ''' <summary>
    ''' WinForms toggles Checked before raising Click, so updateStatut has already run here.
    ''' Attaching the customer acknowledgement is only asked for when none is stored yet.
    ''' </summary>
    Private Sub chb_CustomerChoice_Click(ByVal sender As Object, ByVal e As EventArgs) Handles chb_CustomerChoice.Click
        If Not m_exc.EXC.CMD.IsCUST_ACKNOWLEDGEMENTNull Then
        Else
            Dim frm As New FRM_Attachment(GetLocalStr("RRQ_CustAcknowlegment"))
            Dim res As DialogResult
            res = frm.ShowDialog
            If res = DialogResult.OK Then
                If frm.Modified Then
                    m_exc.EXC.CMD.CUST_ACKNOWLEDGEMENT = frm.Link
                    btn_cust_acknoledgment.Enabled = True
                Else
                    ' Closing with OK but without adding an attachment also unticks the box; this
                    ' raises CheckedChanged, which re-runs updateStatut.
                    chb_CustomerChoice.Checked = False
                End If
            Else
                chb_CustomerChoice.Checked = False
                ' A cancelled dialog also forces the waiting-for-customer-ack status, on top of
                ' the recomputation caused by unticking.
                setStatut(Statut.EXC_Vendor.EnAttenteDeCustomerAck)
            End If
        End If
    End Sub

    Private Sub btn_cust_acknoledgment_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_cust_acknoledgment.Click
        ' Reopens the stored acknowledgement, which is replaced only when the dialog returns OK
        ' with a change.
        Dim frm As New FRM_Attachment(GetLocalStr("RRQ_CustAcknowlegment"), m_exc.EXC.CMD.CUST_ACKNOWLEDGEMENT)
        If frm.ShowDialog = DialogResult.OK AndAlso frm.Modified Then
            m_exc.EXC.CMD.CUST_ACKNOWLEDGEMENT = frm.Link
        End If
    End Sub

    ''' <summary>
    ''' The answer is compulsory only when the customer-choice box is ticked; when it is missing,
    ''' the error is shown on the combo through the owner's ErrorProvider.
    ''' </summary>
    Public Function isComboChoixClientValide() As Boolean Implements IUsr_Status.isComboChoixClientValide
        If chb_CustomerChoice.Checked AndAlso cbx_CustomerChoice.Text = "" Then
            m_exc.ErrorProvider.SetError(cbx_CustomerChoice, GetLocalStr("Various_FieldCompulsory"))
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Lets the owning form reach the delivery-note button through the interface.
    ''' </summary>
    Public ReadOnly Property btn_DN() As Button Implements IUsr_Status.btn_DN
        Get
            Return btn_createDN
        End Get
    End Property

    ''' <summary>
    ''' Lets the owning form reach the receipt button through the interface.
    ''' </summary>
    Public ReadOnly Property btn_RF() As Button Implements IUsr_Status.btn_RF
        Get
            Return btn_createRF
        End Get
    End Property

End Class
