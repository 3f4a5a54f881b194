' Runs the status workflow of a stock exchange document owned by an FRM_ExcClient form. It writes
' IDSTATUT, STATUT and the validating user on the form's EXC.CMD row, and it checks, enables or
' locks its own check boxes, combo and buttons to match. initStatut loads a status into the
' controls with the change handlers detached, then reattaches them. After that, each user change
' goes through updateStatut, which picks the next status from the current IDSTATUT and the control
' states and applies it through setStatut. setStatut compares each target with m_idStatutLoaded,
' the status the form loaded, so a step back behind the saved status is refused or its control is
' locked. FRM must be set before any of this, because every member reaches the document through
' m_exc.
Imports TalvoVia
Public Class Usr_Exc_Status_STOCK
    Implements IUsr_Status

#Region "Variables"
    ''' <summary>
    ''' Owning form; the document row (EXC.CMD), the save prompt, the error provider and the loaded
    ''' status are all read through it, so it must be assigned through FRM first.
    ''' </summary>
    Private m_exc As FRM_ExcClient
    ''' <summary>
    ''' Raised at the start of initStatut while the controls are rebuilt, and lowered just before
    ''' the handlers are reattached.
    ''' </summary>
    Private m_flagStatut As Boolean = False
    ''' <summary>
    ''' Snapshot of EXC.isModified taken by initStatut before any status write; setStatut keeps the
    ''' send and delivery-note buttons disabled when the document already had pending edits at that
    ''' moment.
    ''' </summary>
    Private m_modifiedBeforeUpdate As Boolean
    ''' <summary>
    ''' Cached id of the repair order linked to this document; zero means not yet looked up, and
    ''' refreshLinkedDoc does nothing while it stays zero.
    ''' </summary>
    Private m_idro As Integer
#End Region

#Region "Propriétés"
    ''' <summary>
    ''' Status as loaded by the form, unlike IDSTATUT, which this control changes live; setStatut
    ''' uses it as the floor below which the status cannot be moved back from here.
    ''' </summary>
    Private ReadOnly Property m_idStatutLoaded() As Integer
        Get
            Return m_exc.m_idStatutLoaded
        End Get
    End Property
#End Region

#Region "Constructeurs"
    Public Sub New()
        MyBase.New()

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

    End Sub
#End Region

#Region "Methodes"
    Public Sub initStatut(ByVal status As Integer) Implements IUsr_Status.initStatut
        ' Handlers are detached so that the Checked and SelectedItem assignments below do not
        ' re-enter updateStatut and trigger transitions while the saved state is being replayed.
        RemoveHandler CHB_WAITINGVALIDATION.CheckedChanged, AddressOf updateStatut
        RemoveHandler CHB_VALIDATED.CheckedChanged, AddressOf updateStatut
        RemoveHandler chb_quotationSended.CheckedChanged, AddressOf updateStatut
        RemoveHandler chb_CustomerChoice.CheckedChanged, AddressOf updateStatut
        RemoveHandler cbx_CustomerChoice.SelectedValueChanged, AddressOf updateStatut

        m_flagStatut = True

        ' Row state is captured before any write, so that a row loaded unchanged can be accepted
        ' again at the end and merely opening the document does not mark it as edited.
        Dim rowState As DataRowState = m_exc.EXC.CMD.RowState
        m_modifiedBeforeUpdate = m_exc.EXC.isModified

        setStatut(status) 'Afin de ne pas avoir de messages d'incompatibilité de statut

        ' Relies on the status values being ordered integers: any status from Validée onward shows
        ' both validation boxes checked.
        If status >= Statut.EXC_Stock.Validée Then
            CHB_VALIDATED.Checked = True
            CHB_WAITINGVALIDATION.Checked = True
        End If

        ' Runs after the first setStatut, so it sees the IDSTATUT just written.
        Call initBtnViewRO()

        ' Vendor-side statuses are mapped onto their stock equivalents; the stock cases re-check
        ' the boxes and combo that the saved status implies, then end in setStatut so the id,
        ' label and enabled controls agree.
        Select Case status
            Case Statut.EXC_Vendor.EnCreation
                CHB_VALIDATED.Checked = False
                CHB_WAITINGVALIDATION.Checked = False
                CHB_VALIDATED.Enabled = False
                setStatut(Statut.EXC_Stock.EnCreation)
            Case Statut.EXC_Vendor.EnAttenteDeValidation
                CHB_VALIDATED.Checked = False
                setStatut(Statut.EXC_Stock.EnAttenteDeValidation)
                CHB_WAITINGVALIDATION.Checked = True
            Case Statut.EXC_Vendor.Validée
                setStatut(Statut.EXC_Stock.Validée)
                CHB_VALIDATED.Checked = True
                CHB_WAITINGVALIDATION.Checked = True
            Case Statut.EXC_Stock.EnCreation
                CHB_VALIDATED.Enabled = False
            Case Statut.EXC_Stock.EnAttenteDeValidation
                CHB_WAITINGVALIDATION.Checked = True
            Case Statut.EXC_Stock.Validée
                ' A document saved as Validée moves straight on to awaiting customer quotation.
                ' Example: loaded Validée and initStatut(Validée) leaves IDSTATUT at
                ' EnAttenteDeQuotationClient, while a status only just validated stays Validée
                ' until saved.
                If m_idStatutLoaded = Statut.EXC_Stock.Validée Then
                    setStatut(Statut.EXC_Stock.EnAttenteDeQuotationClient)
                Else
                    setStatut(Statut.EXC_Stock.Validée)
                End If
            Case Statut.EXC_Stock.EnAttenteDeQuotationClient
                setStatut(Statut.EXC_Stock.EnAttenteDeQuotationClient)
            Case Statut.EXC_Stock.EnAttenteDeCustomerAck
                btn_send.Enabled = False
                chb_quotationSended.Checked = True
                cbx_CustomerChoice.SelectedItem = GetLocalStr("OkToExchange")
                cbx_CustomerChoice.Enabled = True
                btn_cust_acknoledgment.Enabled = True
                setStatut(Statut.EXC_Stock.EnAttenteDeCustomerAck)
            Case Statut.EXC_Stock.EnAttenteDeExpedition
                chb_quotationSended.Checked = True
                chb_CustomerChoice.Checked = True
                cbx_CustomerChoice.SelectedItem = GetLocalStr("OkToExchange")
                cbx_CustomerChoice.Enabled = m_idStatutLoaded < Statut.EXC_Stock.EnAttenteDeExpedition
                btn_cust_acknoledgment.Enabled = True
                setStatut(Statut.EXC_Stock.EnAttenteDeExpedition)
            Case Statut.EXC_Stock.EnAttenteDeReception
                btn_createDN.Enabled = False
                chb_quotationSended.Checked = True
                chb_CustomerChoice.Checked = True
                cbx_CustomerChoice.SelectedItem = GetLocalStr("OkToExchange")
                cbx_CustomerChoice.Enabled = True
                btn_cust_acknoledgment.Enabled = True
                setStatut(Statut.EXC_Stock.EnAttenteDeReception)
            Case Statut.EXC_Stock.EnAttenteDeCreationRO
                btn_createDN.Enabled = False
                chb_quotationSended.Checked = True
                chb_CustomerChoice.Checked = True
                cbx_CustomerChoice.SelectedItem = GetLocalStr("OkToExchange")
                cbx_CustomerChoice.Enabled = True
                btn_cust_acknoledgment.Enabled = True
                setStatut(Statut.EXC_Stock.EnAttenteDeCreationRO)
            Case Statut.EXC_Stock.EnAttenteDeReparation
                btn_createRO.Enabled = False
                btn_createDN.Enabled = False
                chb_quotationSended.Checked = True
                chb_CustomerChoice.Checked = True
                cbx_CustomerChoice.SelectedItem = GetLocalStr("OkToExchange")
                cbx_CustomerChoice.Enabled = True
                btn_cust_acknoledgment.Enabled = True
                setStatut(Statut.EXC_Stock.EnAttenteDeReparation)
            Case Statut.EXC_Stock.ClôturéeSoldée
                btn_createDN.Enabled = False
                chb_quotationSended.Checked = True
                chb_CustomerChoice.Checked = True
                cbx_CustomerChoice.SelectedItem = GetLocalStr("OkToExchange")
                cbx_CustomerChoice.Enabled = True
                btn_cust_acknoledgment.Enabled = True
                setStatut(Statut.EXC_Stock.ClôturéeSoldée)
            Case Statut.EXC_Stock.ClôturéeNonSoldée
                setStatut(Statut.EXC_Stock.ClôturéeNonSoldée)
            Case Statut.EXC_Stock.ClôturéeNonAcceptée
                btn_createDN.Enabled = False
                chb_quotationSended.Checked = True
                chb_CustomerChoice.Checked = True
                cbx_CustomerChoice.SelectedItem = GetLocalStr("Cancel")
                cbx_CustomerChoice.Enabled = True
                btn_cust_acknoledgment.Enabled = True
                setStatut(Statut.EXC_Stock.ClôturéeNonAcceptée)
            ' An unlisted status raises here, before the row state is restored and before the
            ' handlers are attached again.
            Case Else
                Throw New Exception("Usr_Exc_Status_Stock.initStatut : type de statut '" & status.ToString & "' non géré.")
        End Select

        ' Restores the unchanged state captured above, because the setStatut calls rewrote
        ' IDSTATUT and STATUT on the row.
        If rowState = DataRowState.Unchanged Then m_exc.EXC.CMD.AcceptChanges()

        ' Pushes the new STATUT and validating user into the bound text boxes.
        bind_cmd.ResetBindings(False)
        ' From awaiting validation onward, the parent form switches its part-number chooser to
        ' view mode.
        If m_exc.EXC.CMD.IDSTATUT >= Statut.EXC_Stock.EnAttenteDeValidation Then
            m_exc.setBtnChoosePNInViewMode()
        End If

        m_flagStatut = False

        ' Déclenche la procédure updateStatut à chaque modification
        AddHandler CHB_WAITINGVALIDATION.CheckedChanged, AddressOf updateStatut
        AddHandler CHB_VALIDATED.CheckedChanged, AddressOf updateStatut
        AddHandler chb_quotationSended.CheckedChanged, AddressOf updateStatut
        AddHandler chb_CustomerChoice.CheckedChanged, AddressOf updateStatut
        AddHandler cbx_CustomerChoice.SelectedValueChanged, AddressOf updateStatut
    End Sub

    Public Sub setStatut(ByVal status As Integer) Implements IUsr_Status.setStatut

        ' Applies before the case logic: from customer quotation onward, the two validation boxes
        ' are always locked.
        If status >= Statut.EXC_Stock.EnAttenteDeQuotationClient Then
            CHB_VALIDATED.Enabled = False
            CHB_WAITINGVALIDATION.Enabled = False
        End If
        ' Each case writes the id and its localized label and sets which controls are live. The
        ' cases from EnAttenteDeReception to ClôturéeNonSoldée change only the label and the
        ' controls and leave IDSTATUT as it was.
        Select Case status
            Case Statut.EXC_Vendor.EnCreation
                m_exc.EXC.CMD.IDSTATUT = Statut.EXC_Stock.EnCreation
                m_exc.EXC.CMD.STATUT = GetLocalStr("Status_InCreation")
            Case Statut.EXC_Vendor.EnAttenteDeValidation
                m_exc.EXC.CMD.IDSTATUT = Statut.EXC_Stock.EnAttenteDeValidation
                m_exc.EXC.CMD.STATUT = GetLocalStr("Status_WaitingValidation")
            Case Statut.EXC_Vendor.Validée
                m_exc.EXC.CMD.IDSTATUT = Statut.EXC_Stock.Validée
                m_exc.EXC.CMD.STATUT = GetLocalStr("Status_Validated")
            Case Statut.EXC_Stock.EnCreation
                ' Going back to creation is honoured only when the saved status is at most
                ' awaiting validation; otherwise this call changes nothing.
                If m_idStatutLoaded <= Statut.EXC_Stock.EnAttenteDeValidation Then
                    m_exc.EXC.CMD.IDSTATUT = Statut.EXC_Stock.EnCreation
                    m_exc.EXC.CMD.STATUT = GetLocalStr("Status_InCreation")
                    CHB_WAITINGVALIDATION.Enabled = True
                    CHB_VALIDATED.Enabled = False
                End If
            Case Statut.EXC_Stock.EnAttenteDeValidation
                If m_idStatutLoaded <= Statut.EXC_Stock.EnAttenteDeValidation Then
                    m_exc.EXC.CMD.IDSTATUT = Statut.EXC_Stock.EnAttenteDeValidation
                    m_exc.EXC.CMD.STATUT = GetLocalStr("Status_WaitingValidation")
                    ' Clears the validating user so that the Validée case stamps the current user
                    ' on the next validation. Example: unchecking validated clears the user, and
                    ' rechecking it writes User.Prenom and User.Nom.
                    m_exc.EXC.CMD.SetIDUSER_STATUTNull()
                    m_exc.EXC.CMD.USER_STATUT = ""
                    CHB_VALIDATED.Enabled = True
                    ' The waiting box stays uncheckable only when the saved status was still
                    ' creation, so a saved awaiting-validation document cannot be pulled back to
                    ' creation here.
                    CHB_WAITINGVALIDATION.Enabled = m_idStatutLoaded < Statut.EXC_Stock.EnAttenteDeValidation
                End If
            Case Statut.EXC_Stock.Validée
                m_exc.EXC.CMD.IDSTATUT = Statut.EXC_Stock.Validée
                m_exc.EXC.CMD.STATUT = GetLocalStr("Status_Validated")
                CHB_WAITINGVALIDATION.Enabled = False
                ' Validation can be undone only while it is not yet saved.
                CHB_VALIDATED.Enabled = m_idStatutLoaded < Statut.EXC_Stock.Validée
                ' A validator already recorded is kept; only an empty one is filled with the
                ' current user.
                If m_exc.EXC.CMD.IsIDUSER_STATUTNull Then
                    m_exc.EXC.CMD.IDUSER_STATUT = User.IDUser
                    m_exc.EXC.CMD.USER_STATUT = User.Prenom & " " & User.Nom
                End If
            Case Statut.EXC_Stock.EnAttenteDeQuotationClient
                If m_idStatutLoaded <= Statut.EXC_Stock.EnAttenteDeQuotationClient Then
                    ' Sending prints the document, so it is refused while edits that predate
                    ' initStatut are unsaved.
                    btn_send.Enabled = Not m_modifiedBeforeUpdate
                    chb_quotationSended.Enabled = Not m_modifiedBeforeUpdate
                    m_exc.EXC.CMD.IDSTATUT = Statut.EXC_Stock.EnAttenteDeQuotationClient
                    m_exc.EXC.CMD.STATUT = GetLocalStr("Statut_WaitingForCustomerQuoting")
                    ' The customer-choice box becomes usable only once the quotation is marked as
                    ' sent.
                    chb_CustomerChoice.Enabled = chb_quotationSended.Checked
                    cbx_CustomerChoice.Enabled = False
                    cbx_CustomerChoice.SelectedItem = Nothing
                End If
            Case Statut.EXC_Stock.EnAttenteDeCustomerAck
                m_exc.EXC.CMD.IDSTATUT = Statut.EXC_Stock.EnAttenteDeCustomerAck
                m_exc.EXC.CMD.STATUT = GetLocalStr("Status_WaitingForCustomerChoice")
                chb_CustomerChoice.Enabled = True
                cbx_CustomerChoice.Enabled = chb_CustomerChoice.Checked
                cbx_CustomerChoice.SelectedItem = Nothing
                ' The acknowledgement button is enabled only when an acknowledgement link is
                ' already stored on the row.
                btn_cust_acknoledgment.Enabled = Not m_exc.EXC.CMD.IsCUST_ACKNOWLEDGEMENTNull
                If chb_CustomerChoice.Checked Then
                    chb_quotationSended.Enabled = False
                    btn_send.Enabled = False
                Else
                    ' The quotation-sent mark can be withdrawn only when the saved status is
                    ' earlier than awaiting customer acknowledgement.
                    chb_quotationSended.Enabled = m_idStatutLoaded < Statut.EXC_Stock.EnAttenteDeCustomerAck
                End If
            Case Statut.EXC_Stock.EnAttenteDeExpedition
                ' Delivery-note creation is blocked while earlier edits are unsaved, because the
                ' click handler builds the note from the saved document.
                btn_createDN.Enabled = Not m_modifiedBeforeUpdate
                m_exc.EXC.CMD.IDSTATUT = Statut.EXC_Stock.EnAttenteDeExpedition
                m_exc.EXC.CMD.STATUT = GetLocalStr("Status_InProgressWaitingDelivery")
                cbx_CustomerChoice.Enabled = False
                ' The customer choice can be undone only when the move to expedition is not yet
                ' saved.
                chb_CustomerChoice.Enabled = m_idStatutLoaded < Statut.EXC_Stock.EnAttenteDeExpedition
            Case Statut.EXC_Stock.EnAttenteDeReception
                m_exc.EXC.CMD.STATUT = GetLocalStr("Status_InProgressWaitingReceipt")
                ' The receipt button is enabled only when the saved status is exactly awaiting
                ' reception, not right after an unsaved transition into it.
                btn_createRF.Enabled = (m_idStatutLoaded = Statut.EXC_Stock.EnAttenteDeReception)
                cbx_CustomerChoice.Enabled = False
                chb_CustomerChoice.Enabled = False
                btn_createRO.Enabled = False
            Case Statut.EXC_Stock.EnAttenteDeCreationRO
                ' The same rule holds for repair-order creation, which needs the saved status to
                ' be awaiting RO creation.
                btn_createRO.Enabled = (m_idStatutLoaded = Statut.EXC_Stock.EnAttenteDeCreationRO)
                cbx_CustomerChoice.Enabled = False
                chb_CustomerChoice.Enabled = False
                btn_createRF.Enabled = False
                m_exc.EXC.CMD.STATUT = GetLocalStr("Status_WaitingForROCreation")
            Case Statut.EXC_Stock.EnAttenteDeReparation
                cbx_CustomerChoice.Enabled = False
                chb_CustomerChoice.Enabled = False
                m_exc.EXC.CMD.STATUT = GetLocalStr("Status_WaitingForRepairing")
            Case Statut.EXC_Stock.ClôturéeSoldée
                cbx_CustomerChoice.Enabled = False
                chb_CustomerChoice.Enabled = False
                m_exc.EXC.CMD.STATUT = GetLocalStr("Status_ClosedSettled")
            Case Statut.EXC_Stock.ClôturéeNonSoldée
                cbx_CustomerChoice.Enabled = False
                chb_CustomerChoice.Enabled = False
                m_exc.EXC.CMD.STATUT = GetLocalStr("Status_ClosedNotSettled")
            Case Statut.EXC_Stock.ClôturéeNonAcceptée
                cbx_CustomerChoice.Enabled = False
                chb_CustomerChoice.Enabled = False
                m_exc.EXC.CMD.IDSTATUT = Statut.EXC_Stock.ClôturéeNonAcceptée
                m_exc.EXC.CMD.STATUT = GetLocalStr("Status_ClosedNotAccepted")
            Case Else
                Throw New Exception("Usr_Exc_Status_FER.setStatut : type de statut '" & status.ToString & "' non géré.")
        End Select
        ' Refreshes the bound fields once, after all writes for this status.
        bind_cmd.ResetBindings(False)
    End Sub

    ''' <summary>
    ''' Reached after every handled control change. Example: with IDSTATUT at EnCreation and the
    ''' waiting box checked, it resets to creation, then moves to awaiting validation.
    ''' </summary>
    Private Sub updateStatut() Implements IUsr_Status.updateStatut
        ' Only statuses up to awaiting expedition are handled; any later status, such as reception
        ' or a closure, raises.
        Select Case CType(m_exc.EXC.CMD.IDSTATUT, Statut.EXC_Stock)
            Case Statut.EXC_Stock.EnCreation
                setStatut(Statut.EXC_Stock.EnCreation)
                If CHB_WAITINGVALIDATION.Checked Then setStatut(Statut.EXC_Stock.EnAttenteDeValidation)
            Case Statut.EXC_Stock.EnAttenteDeValidation
                If CHB_VALIDATED.Checked Then
                    'le document a été validé par son destinataire
                    setStatut(Statut.EXC_Stock.Validée)
                ElseIf Not CHB_WAITINGVALIDATION.Checked Then
                    'le document a été mis en attente de modification
                    setStatut(Statut.EXC_Stock.EnCreation)
                End If
            Case Statut.EXC_Stock.Validée
                If Not CHB_VALIDATED.Checked Then
                    'le document a été dévalider
                    setStatut(Statut.EXC_Stock.EnAttenteDeValidation)
                End If
            Case Statut.EXC_Stock.EnAttenteDeQuotationClient
                If chb_quotationSended.Checked Then
                    setStatut(Statut.EXC_Stock.EnAttenteDeCustomerAck)
                Else
                    setStatut(Statut.EXC_Stock.EnAttenteDeQuotationClient)
                End If
            Case Statut.EXC_Stock.EnAttenteDeCustomerAck
                updateStatutChoixClient()
            ' Any handled change while awaiting expedition steps back to awaiting customer
            ' acknowledgement; the next change then goes through updateStatutChoixClient.
            Case Statut.EXC_Stock.EnAttenteDeExpedition
                setStatut(Statut.EXC_Stock.EnAttenteDeCustomerAck)
            Case Else
                Throw New Exception("Usr_Exc_Status_FER.updateStatut : type de statut '" & CType(m_exc.EXC.CMD.IDSTATUT, Statut.EXC_Stock).ToString & "' non géré.")
        End Select
    End Sub

    ''' <summary>
    ''' Maps the customer choice to a status: an unchecked box, no selection or an unknown item
    ''' leaves the document awaiting acknowledgement.
    ''' </summary>
    Private Sub updateStatutChoixClient()
        If chb_CustomerChoice.Checked Then
            If cbx_CustomerChoice.SelectedItem Is Nothing Then
                setStatut(Statut.EXC_Stock.EnAttenteDeCustomerAck)
            Else
                ' Both sides are upper-cased, so the comparison with the localized items ignores
                ' case.
                Dim s As String = cbx_CustomerChoice.SelectedItem.ToString.ToUpper

                ' "OkToExchange" leads to awaiting expedition and "Cancel" closes the document as
                ' not accepted.
                If s = GetLocalStr("OkToExchange").ToUpper Then setStatut(Statut.EXC_Stock.EnAttenteDeExpedition) _
                    Else If s = GetLocalStr("Cancel").ToUpper Then setStatut(Statut.EXC_Stock.ClôturéeNonAcceptée) _
                    Else setStatut(Statut.EXC_Stock.EnAttenteDeCustomerAck)
            End If
        Else
            setStatut(Statut.EXC_Stock.EnAttenteDeCustomerAck)
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Setting the form binds bind_cmd to its dataset and makes the status and validated-by boxes
    ''' read-only, since their values come from setStatut.
    ''' </summary>
    Public Property FRM() As FRM_ExcClient Implements IUsr_Status.FRM
        Get
            Return m_exc
        End Get
        Set(ByVal value As FRM_ExcClient)
            Me.m_exc = value

            ' A Nothing value only clears the reference; the existing bindings stay in place.
            If Not value Is Nothing Then
                Me.bind_cmd.DataSource = FRM.EXC.Dataset
                bind_cmd.ResetBindings(False)
                Me.TBX_STATUS.ReadOnly = True
                Me.TBX_VALIDATEDBY.ReadOnly = True
            End If
        End Set
    End Property

    Private Sub btn_createDN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_createDN.Click
        ' A locked customer stops delivery-note creation before the save prompt is shown.
        If SPM_Core.Module1.rs_Customer.isCustomerLocked(m_exc.EXC.CMD.IDTIERS_CUSTOMER) Then
            FRM_CUSTOMER.ShowLockedMessage()
            Exit Sub
        End If

        'Test si le FRM_EXC a des modifications en cours 
        If Not m_exc.showSaveMessage() Then Exit Sub

        ' Opens a new delivery form in creation mode with id 0, and fills it from this document's
        ' number and id only if open succeeds.
        Dim frm As FRM_DELIVERY = New FRM_DELIVERY
        frm.Mode = SPM_Core.Module1.ModeOuverture.Creation
        frm.IDExpedition = 0
        frm.MdiParent = m_MDI
        frm.FenetreParent = m_MDI
        If frm.open Then
            frm.CreateDNFromFlatExc(m_exc.EXC.CMD.NUMDOC, m_exc.EXC.IDDocument)
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the delivery-note button, for a receipt, without the customer lock check.
    ''' </summary>
    Private Sub btn_createRF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_createRF.Click
        'Test si le FRM_EXC a des modifications en cours 
        If Not m_exc.showSaveMessage() Then Exit Sub

        Dim frm As FRM_RECEIPT = New FRM_RECEIPT
        frm.Mode = SPM_Core.Module1.ModeOuverture.Creation
        frm.IDReception = 0
        frm.MdiParent = m_MDI
        frm.FenetreParent = m_MDI

        If frm.open Then
            frm.CreateRF_FromExcClient(m_exc.EXC.CMD.NUMDOC, m_exc.EXC.IDDocument)
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other create buttons, this one also requires verifChamps to pass, and it fills
    ''' and shows the repair-order form without an open check.
    ''' </summary>
    Private Sub btn_createRO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_createRO.Click
        'Test si le FRM_EXC a des modifications en cours 
        If Not m_exc.showSaveMessage() Then Exit Sub

        'Test si le champs statuts est valide
        If m_exc.verifChamps <> CDocMDI.eResultatValidation.Ok Then Exit Sub

        Dim frm As New FRM_RepairOrder
        frm.ModeOuverture = SPM_Core.Module1.ModeOuverture.Creation
        frm.Id = 0
        frm.MdiParent = m_MDI

        frm.CreateRO_FromExcClient(m_exc.EXC.IDDocument)
        frm.Show()
    End Sub

    ''' <summary>
    ''' Looks up the linked repair order only for statuses strictly between awaiting RO creation and
    ''' ClôturéeNonSoldée, and only once: later calls reuse the cached m_idro.
    ''' </summary>
    Private Sub initBtnViewRO()
        If Not (m_exc.EXC.CMD.IDSTATUT > Statut.EXC_Stock.EnAttenteDeCreationRO AndAlso _
                m_exc.EXC.CMD.IDSTATUT < Statut.EXC_Stock.ClôturéeNonSoldée) Then
            Exit Sub
        End If

        If m_idro = 0 Then
            ' Takes the id from the first row of the repair-order lookup keyed on this document's
            ' id.
            m_idro = webFreeRequest.ExecuteRequest("select id from rep_cmdfour where idexc_cmdclient = " & m_exc.EXC.IDDocument).Tables(0).Rows(0).Item("id")

            btn_viewRO.Enabled = True
            ' Creation du tooltip
            Dim tt As New ToolTip

            tt.IsBalloon = True
            tt.ReshowDelay = 1
            tt.InitialDelay = 1
            ' A long auto-pop delay keeps the repair-order number tooltip visible while the
            ' pointer stays on the button.
            tt.AutoPopDelay = 900000

            Dim numdoc As String = rs_RepairCmdFour.getNumdocFromId(m_idro)

            tt.SetToolTip(btn_viewRO, numdoc)
        End If

    End Sub

    Private Sub btn_viewRO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_viewRO.Click
        ' Opens the cached repair order; the button is enabled only after initBtnViewRO has found
        ' it.
        CDocMDI.open(Of FRM_RepairOrder)(m_idro)
    End Sub

    Private Sub btn_send_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_send.Click
        'Test si le FRM_EXC a des modifications en cours 
        If Not m_exc.showSaveMessage() Then Exit Sub

        ' A document without lines is not printed, and the status does not advance.
        If m_exc.EXC.Ligne Is Nothing Then
            MessageBox.Show(GetLocalStr("Repair_MustHaveLineBeforePrint"), m_exc.Strat.getTitle,
                            MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        Dim InRequest As Boolean = False

        ' Documents in request state are not printed; InRequest stays False and the status is left
        ' unchanged.
        If Not m_exc.EXC.isReq() Then
            InRequest = CPrinter.PrintWithTraces(New CExcClientPrinter(m_exc, m_exc.EXC))
        Else
            MessageBox.Show(GetLocalStr("Exc_CantPrintReq"), m_exc.Strat.getTitle,
                            MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
        End If

        ' Only a True result from PrintWithTraces continues to the status change.
        If Not InRequest Then Exit Sub
        Dim modified As Boolean
        ' Printing moves the status forward only from awaiting customer quotation: the click is
        ' recorded for the document id, then the status becomes awaiting acknowledgement.
        If m_exc.EXC.CMD.IDSTATUT = Statut.EXC_Stock.EnAttenteDeQuotationClient Then
            SPM_Core.Module1.rs_ExchangeClient.setBtnSendClicked(m_exc.EXC.CMD.ID)
            ' Pending edits are captured before setStatut, so endEdit is called only when the
            ' status change is the sole edit.
            modified = m_exc.EXC.isModified()
            setStatut(Statut.EXC_Stock.EnAttenteDeCustomerAck)
            If Not modified Then m_exc.EXC.endEdit()
        End If
    End Sub

    Public Sub refreshLinkedDoc() Implements IUsr_Status.refreshLinkedDoc
        ' Asks the MDI to refresh the linked repair order, tagged with this document's number;
        ' nothing happens before the id is known.
        If m_idro > 0 Then
            m_MDI.ExectuteRequest(m_exc, New CRequestObject(m_idro, CDeleteDoc_Infos.eTypeDocument.RO, eRequestType.refresh, CDeleteDoc_Infos.eTypeDocument.EXC_CLIENT, m_exc.EXC.CMD.NUMDOC))
        End If
    End Sub

    Private Sub btn_cust_acknoledgment_Click(sender As System.Object, e As System.EventArgs) Handles btn_cust_acknoledgment.Click
        ' Opens the attachment dialog on the current link and writes a new link back only on OK
        ' with a modification.
        Dim f As New FRM_Attachment(GetLocalStr("RRQ_CustAcknowlegment"), m_exc.EXC.CMD.CUST_ACKNOWLEDGEMENT)
        If f.ShowDialog = Windows.Forms.DialogResult.OK Then
            If f.Modified Then m_exc.EXC.CMD.CUST_ACKNOWLEDGEMENT = f.Link
        End If
    End Sub

    Public Function isComboChoixClientValide() As Boolean Implements IUsr_Status.isComboChoixClientValide
        ' Example: choice box checked and combo text empty marks the combo with a compulsory-field
        ' error and returns False; in every other case it returns True.
        If chb_CustomerChoice.Checked AndAlso cbx_CustomerChoice.Text = "" Then
            m_exc.ErrorProvider.SetError(cbx_CustomerChoice, GetLocalStr("Various_FieldCompulsory"))
            Return False
        End If
        Return True
    End Function

    Private Sub chb_CustomerChoice_Click(sender As System.Object, e As System.EventArgs) Handles chb_CustomerChoice.Click
        ' Runs only when no acknowledgement is stored yet: checking the box requires attaching one
        ' first.
        If Not m_exc.EXC.CMD.IsCUST_ACKNOWLEDGEMENTNull Then Exit Sub
        Dim f As New FRM_Attachment(GetLocalStr("RRQ_CustAcknowlegment"))
        If f.ShowDialog = Windows.Forms.DialogResult.OK Then
            If f.Modified Then
                m_exc.EXC.CMD.CUST_ACKNOWLEDGEMENT = f.Link
                btn_cust_acknoledgment.Enabled = True
            Else
                ' Unchecking here raises CheckedChanged, which sends the status back through
                ' updateStatut.
                chb_CustomerChoice.Checked = False
            End If
        Else
            chb_CustomerChoice.Checked = False
            ' Cancelling the dialog also resets the status to awaiting acknowledgement directly.
            setStatut(Statut.EXC_Stock.EnAttenteDeCustomerAck)
        End If
    End Sub

    ''' <summary>
    ''' Shared entry point for all five status controls; it ignores sender and delegates to the
    ''' parameterless updateStatut.
    ''' </summary>
    Private Sub updateStatut(ByVal sender As Object, ByVal e As System.EventArgs) Handles CHB_WAITINGVALIDATION.CheckedChanged, CHB_VALIDATED.CheckedChanged, chb_quotationSended.CheckedChanged, chb_CustomerChoice.CheckedChanged, cbx_CustomerChoice.SelectedValueChanged
        updateStatut()
    End Sub

    ''' <summary>
    ''' Exposes the delivery-note button through IUsr_Status.
    ''' </summary>
    Public ReadOnly Property btn_DN As Button Implements IUsr_Status.btn_DN
        Get
            Return btn_createDN
        End Get
    End Property

    ''' <summary>
    ''' Exposes the receipt button through IUsr_Status.
    ''' </summary>
    Public ReadOnly Property btn_RF As Button Implements IUsr_Status.btn_RF
        Get
            Return btn_createRF
        End Get
    End Property
End Class
