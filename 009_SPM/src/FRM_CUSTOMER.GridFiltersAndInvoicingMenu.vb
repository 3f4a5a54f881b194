' Manages the filter rows and the invoicing-address context menu of the customer form's sub-grids:
' invoicing and delivery addresses, contacts, forward agents, quotations, requisitions and
' invoices. Each filter grid blocks the double-quote character, and every edit or combo change
' restarts a per-grid timer. Refreshing only starts once that timer runs out, so a burst of
' changes gives a single reload. For grids whose data the user can edit, the tick first asks to
' save pending changes, using the Changement* flags and EnregistreCustomer. Column resizing is
' mirrored between each main grid and its filter grid. The invoicing context menu opens
' FRM_Address children (tracked in FenetresEnfants) and deletes selected addresses from Customer
' and the grid.
Option Explicit On

Imports TalvoVia
Imports FarPoint.Win.Spread.Model

Partial Public Class FRM_CUSTOMER
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument


#Region "Spread INVOICING_ADDRESS"

    ''' <summary>
    ''' Shared KeyPress handler for the four address, contact and forward-agent filter grids: it
    ''' swallows the double-quote key, so that character never reaches the filter text. It is
    ''' attached to the grids here and to their in-cell editors by the EditModeOn handlers below.
    ''' </summary>
    Private Sub FPS_FILTRE_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
        FPS_INVOICING_ADDRESS_FILTRE.KeyPress, FPS_DELIVERY_ADDRESS_FILTRE.KeyPress, FPS_CONTACT_FILTRE.KeyPress, _
        FPS_FORWARDAGENT_FILTRE.KeyPress

        If e.KeyChar = """" Then e.Handled = True
    End Sub

    Private Sub FPS_CONTACT_FILTRE_EditModeOn(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles FPS_CONTACT_FILTRE.EditModeOn

        ' While a cell is being edited, keystrokes go to the separate EditingControl rather than
        ' the spread, so the quote filter must be attached to the editor to work during in-cell
        ' typing.
        AddHandler FPS_CONTACT_FILTRE.EditingControl.KeyPress, AddressOf FPS_FILTRE_KeyPress
    End Sub

    Private Sub FPS_DELIVERY_ADDRESS_FILTRE_EditModeOn(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles FPS_DELIVERY_ADDRESS_FILTRE.EditModeOn

        ' Same editor hook as for contacts, so quotes are also blocked while typing in a delivery
        ' filter cell.
        AddHandler FPS_DELIVERY_ADDRESS_FILTRE.EditingControl.KeyPress, AddressOf FPS_FILTRE_KeyPress
    End Sub

    Private Sub FPS_FORWARDAGENT_FILTRE_EditModeOn(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles FPS_FORWARDAGENT_FILTRE.EditModeOn

        AddHandler FPS_FORWARDAGENT_FILTRE.EditingControl.KeyPress, AddressOf FPS_FILTRE_KeyPress
    End Sub

    Private Sub FPS_INVOICING_ADDRESS_FILTRE_EditModeOn(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles FPS_INVOICING_ADDRESS_FILTRE.EditModeOn

        AddHandler FPS_INVOICING_ADDRESS_FILTRE.EditingControl.KeyPress, AddressOf FPS_FILTRE_KeyPress
    End Sub

    Private Sub FPS_CONTACT_FILTRE_EditModeOff(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles FPS_CONTACT_FILTRE.EditModeOff

        ' Detaching when editing ends pairs each AddHandler with one RemoveHandler, so an editor
        ' reused on the next edit does not gather duplicate subscriptions.
        RemoveHandler FPS_CONTACT_FILTRE.EditingControl.KeyPress, AddressOf FPS_FILTRE_KeyPress
    End Sub

    Private Sub FPS_DELIVERY_ADDRESS_FILTRE_EditModeOff(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles FPS_DELIVERY_ADDRESS_FILTRE.EditModeOff

        RemoveHandler FPS_DELIVERY_ADDRESS_FILTRE.EditingControl.KeyPress, AddressOf FPS_FILTRE_KeyPress
    End Sub

    Private Sub FPS_FORWARDAGENT_FILTRE_EditModeOff(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles FPS_FORWARDAGENT_FILTRE.EditModeOff

        RemoveHandler FPS_FORWARDAGENT_FILTRE.EditingControl.KeyPress, AddressOf FPS_FILTRE_KeyPress
    End Sub

    Private Sub FPS_INVOICING_ADDRESS_FILTRE_EditModeOff(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles FPS_INVOICING_ADDRESS_FILTRE.EditModeOff

        RemoveHandler FPS_INVOICING_ADDRESS_FILTRE.EditingControl.KeyPress, AddressOf FPS_FILTRE_KeyPress
    End Sub

    Private Sub ComboSpreadForwardAgentDefaultFiltre_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles ComboSpreadForwardAgentDefaultFiltre.SelectedIndexChanged

        ' Debounce: stopping, resetting the interval and restarting pushes the tick back to
        ' K_TIMER_FILTER after the latest change. For example, if the interval is N ms and three
        ' changes come N/4 ms apart, only one tick fires, N ms after the third change.
        Timer_ForwardAgent.Stop()
        Timer_ForwardAgent.Interval = Constantes.K_TIMER_FILTER
        Timer_ForwardAgent.Start()

    End Sub

    Private Sub FPS_FORWARDAGENT_FILTRE_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) _
        Handles FPS_FORWARDAGENT_FILTRE.EditChange

        ' Typing in the forward-agent filter shares Timer_ForwardAgent with the default combo, so
        ' edits and combo changes merge into one refresh.
        Timer_ForwardAgent.Stop()
        Timer_ForwardAgent.Interval = Constantes.K_TIMER_FILTER
        Timer_ForwardAgent.Start()
    End Sub

    Private Sub ComboSpreadContactDepartmentFiltre_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles ComboSpreadContactDepartmentFiltre.SelectedIndexChanged

        ' The department combo, default combo and text filter all restart the same Timer_Contact,
        ' so any mix of them inside one interval gives a single contact reload.
        Timer_Contact.Stop()
        Timer_Contact.Interval = Constantes.K_TIMER_FILTER
        Timer_Contact.Start()
    End Sub

    Private Sub ComboSpreadContactDefaultFiltre_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles ComboSpreadContactDefaultFiltre.SelectedIndexChanged

        Timer_Contact.Stop()
        Timer_Contact.Interval = Constantes.K_TIMER_FILTER
        Timer_Contact.Start()
    End Sub

    Private Sub FPS_CONTACT_FILTRE_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) _
        Handles FPS_CONTACT_FILTRE.EditChange

        Timer_Contact.Stop()
        Timer_Contact.Interval = Constantes.K_TIMER_FILTER
        Timer_Contact.Start()
    End Sub

    Private Sub ComboSpreadDeliveryDefaultFiltre_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles ComboSpreadDeliveryDefaultFiltre.SelectedIndexChanged

        ' Delivery has three combos (default, currency, VAT) plus the text filter, all feeding
        ' Timer_Delivery.
        Timer_Delivery.Stop()
        Timer_Delivery.Interval = Constantes.K_TIMER_FILTER
        Timer_Delivery.Start()
    End Sub

    Private Sub ComboSpreadDeliveryCurrencyFiltre_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles ComboSpreadDeliveryCurrencyFiltre.SelectedIndexChanged

        Timer_Delivery.Stop()
        Timer_Delivery.Interval = Constantes.K_TIMER_FILTER
        Timer_Delivery.Start()

    End Sub

    Private Sub ComboSpreadDeliveryVATFiltre_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles ComboSpreadDeliveryVATFiltre.SelectedIndexChanged

        Timer_Delivery.Stop()
        Timer_Delivery.Interval = Constantes.K_TIMER_FILTER
        Timer_Delivery.Start()
    End Sub

    Private Sub FPS_DELIVERY_FILTRE_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) _
        Handles FPS_DELIVERY_ADDRESS_FILTRE.EditChange

        Timer_Delivery.Stop()
        Timer_Delivery.Interval = Constantes.K_TIMER_FILTER
        Timer_Delivery.Start()
    End Sub

    Private Sub ComboSpreadInvoicingDefaultFiltre_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles ComboSpreadInvoicingDefaultFiltre.SelectedIndexChanged

        ' The invoicing combos and text filter mirror the delivery set and feed Timer_Invoicing.
        Timer_Invoicing.Stop()
        Timer_Invoicing.Interval = Constantes.K_TIMER_FILTER
        Timer_Invoicing.Start()

    End Sub


    Private Sub ComboSpreadInvoicingCurrencyFiltre_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles ComboSpreadInvoicingCurrencyFiltre.SelectedIndexChanged

        Timer_Invoicing.Stop()
        Timer_Invoicing.Interval = Constantes.K_TIMER_FILTER
        Timer_Invoicing.Start()

    End Sub

    Private Sub ComboSpreadInvoicingVATFiltre_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles ComboSpreadInvoicingVATFiltre.SelectedIndexChanged

        Timer_Invoicing.Stop()
        Timer_Invoicing.Interval = Constantes.K_TIMER_FILTER
        Timer_Invoicing.Start()

    End Sub

    Private Sub FPS_INVOICING_FILTRE_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) _
        Handles FPS_INVOICING_ADDRESS_FILTRE.EditChange

        Timer_Invoicing.Stop()
        Timer_Invoicing.Interval = Constantes.K_TIMER_FILTER
        Timer_Invoicing.Start()
    End Sub

    Private Sub FPS_QUOTATION_FILTRE_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) _
        Handles FPS_QUOTATION_FILTRE.EditChange

        ' Quotation, requisition and invoice filters use the same restart pattern, but their ticks
        ' reload without a save prompt.
        Timer_Quotation.Stop()
        Timer_Quotation.Interval = Constantes.K_TIMER_FILTER
        Timer_Quotation.Start()
    End Sub

    Private Sub ComboSpreadQuotationStatusFiltre_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles ComboSpreadQuotationStatusFiltre.SelectedIndexChanged

        Timer_Quotation.Stop()
        Timer_Quotation.Interval = Constantes.K_TIMER_FILTER
        Timer_Quotation.Start()
    End Sub

    Private Sub FPS_REQUISITION_FILTRE_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) _
        Handles FPS_REQUISITION_FILTRE.EditChange

        Timer_Requisition.Stop()
        Timer_Requisition.Interval = Constantes.K_TIMER_FILTER
        Timer_Requisition.Start()
    End Sub

    Private Sub ComboSpreadRequisitionStatusFiltre_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles ComboSpreadRequisitionStatusFiltre.SelectedIndexChanged

        Timer_Requisition.Stop()
        Timer_Requisition.Interval = Constantes.K_TIMER_FILTER
        Timer_Requisition.Start()
    End Sub

    Private Sub FPS_REPAIRQUOT_FILTRE_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs)

        ' Same restart pattern on Timer_RepairQuot; this method has no Handles clause, so it runs
        ' only if attached elsewhere.
        Timer_RepairQuot.Stop()
        Timer_RepairQuot.Interval = Constantes.K_TIMER_FILTER
        Timer_RepairQuot.Start()
    End Sub

    Private Sub ComboSpreadRepairQuotationStatusFiltre_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles ComboSpreadRepairQuotationStatusFiltre.SelectedIndexChanged

        Timer_RepairQuot.Stop()
        Timer_RepairQuot.Interval = Constantes.K_TIMER_FILTER
        Timer_RepairQuot.Start()
    End Sub

    Private Sub FPS_REPAIRREQ_FILTRE_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs)

        ' Same restart pattern on Timer_RepairReq, also declared without a Handles clause.
        Timer_RepairReq.Stop()
        Timer_RepairReq.Interval = Constantes.K_TIMER_FILTER
        Timer_RepairReq.Start()
    End Sub

    Private Sub ComboSpreadRepairRequisitionStatusFiltre_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles ComboSpreadRepairRequisitionStatusFiltre.SelectedIndexChanged

        Timer_RepairReq.Stop()
        Timer_RepairReq.Interval = Constantes.K_TIMER_FILTER
        Timer_RepairReq.Start()
    End Sub

    Private Sub FPS_INVOICE_FILTRE_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) _
        Handles FPS_INVOICE_FILTRE.EditChange

        Timer_Invoice.Stop()
        Timer_Invoice.Interval = Constantes.K_TIMER_FILTER
        Timer_Invoice.Start()
    End Sub

    Private Sub ComboSpreadInvoiceStatusFiltre_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles ComboSpreadInvoiceStatusFiltre.SelectedIndexChanged

        Timer_Invoice.Stop()
        Timer_Invoice.Interval = Constantes.K_TIMER_FILTER
        Timer_Invoice.Start()
    End Sub

    Private Sub Timer_Delivery_Tick(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles Timer_Delivery.Tick

        ' Stopping first makes the timer fire once per debounce window; otherwise it would keep
        ' ticking every interval, and the modal prompt below would repeat.
        Timer_Delivery.Stop()
        ' Reloading the delivery grid would discard unsaved delivery edits, so the user must
        ' choose. Answering No leaves the grid as it was, even though the filter now shows new
        ' criteria. Answering Yes saves, and a failed save also stops the reload.
        If ChangementCoordLiv Then
            Dim ReturnValue As Boolean = (MessageBox.Show(ressource.GetString("Question_SaveChanges"), _
                                              ressource.GetString("Title_Customer"), MessageBoxButtons.YesNo, _
                                              MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = _
                   Windows.Forms.DialogResult.No)

            If ReturnValue Then
                Exit Sub
            End If

            ' EnregistreCustomer returns True on success; the Not turns ReturnValue into a "stop
            ' here" flag for the check below.
            ReturnValue = Not (EnregistreCustomer(True))

            If ReturnValue Then Exit Sub
        End If

        ' The "L"c type code selects the delivery coordinates for reloading, and False is passed
        ' as the second argument.
        AfficheInfosCoord("L"c, False)
    End Sub

    Private Sub Timer_Invoicing_Tick(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles Timer_Invoicing.Tick

        ' Same single-shot stop as the delivery tick.
        Timer_Invoicing.Stop()

        ' Invoicing version of the save-before-reload guard, keyed on ChangementCoordFact.
        If ChangementCoordFact Then
            Dim ReturnValue As Boolean = (MessageBox.Show(ressource.GetString("Question_SaveChanges"), _
                                              ressource.GetString("Title_Customer"), MessageBoxButtons.YesNo, _
                                              MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = _
                   Windows.Forms.DialogResult.No)

            If ReturnValue Then
                Exit Sub
            End If

            ReturnValue = Not (EnregistreCustomer(True))

            If ReturnValue Then Exit Sub
        End If
        ' "F"c is the same type code given to new invoicing coordinates in
        ' CTXMNU_INVOICING_NEW_Click, so this reloads the invoicing addresses.
        AfficheInfosCoord("F"c, False)
    End Sub

    Private Sub Timer_Contact_Tick(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles Timer_Contact.Tick

        Timer_Contact.Stop()
        ' Contacts use the same prompt-then-save guard on ChangementContact before
        ' AfficheInfosContact reloads them.
        If ChangementContact Then
            Dim ReturnValue As Boolean = (MessageBox.Show(ressource.GetString("Question_SaveChanges"), _
                                              ressource.GetString("Title_Customer"), MessageBoxButtons.YesNo, _
                                              MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = _
                   Windows.Forms.DialogResult.No)

            If ReturnValue Then
                Exit Sub
            End If

            ReturnValue = Not (EnregistreCustomer(True))

            If ReturnValue Then Exit Sub
        End If
        AfficheInfosContact(False)
    End Sub

    Private Sub Timer_ForwardAgent_Tick(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles Timer_ForwardAgent.Tick

        Timer_ForwardAgent.Stop()
        ' Forward agents follow the same guard on ChangementTrans before AfficheInfosTrans.
        If ChangementTrans Then
            Dim ReturnValue As Boolean = (MessageBox.Show(ressource.GetString("Question_SaveChanges"), _
                                              ressource.GetString("Title_Customer"), MessageBoxButtons.YesNo, _
                                              MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = _
                   Windows.Forms.DialogResult.No)

            If ReturnValue Then
                Exit Sub
            End If

            ReturnValue = Not (EnregistreCustomer(True))

            If ReturnValue Then Exit Sub
        End If
        AfficheInfosTrans(False)
    End Sub

    Private Sub Timer_Quotation_Tick(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles Timer_Quotation.Tick

        ' No unsaved-change check here: the quotation list is reloaded straight away once the
        ' timer fires.
        Timer_Quotation.Stop()

        AfficheInfosQuotations(False)
    End Sub

    Private Sub Timer_Requisition_Tick(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles Timer_Requisition.Tick

        Timer_Requisition.Stop()

        ' Requisitions are likewise reloaded with no save prompt.
        AfficheInfosRequisitions(False)
    End Sub

    Private Sub Timer_Invoice_Tick(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles Timer_Invoice.Tick

        Timer_Invoice.Stop()

        ' Invoices are reloaded directly as well.
        AfficheInfosFactures(False)
    End Sub


#Region "ColumnwidthChanged"

    ''' <summary>
    ''' Keeps each filter column aligned with the data column beneath it. Both sheets are indexed
    ''' with the same column number, so they must share their column layout.
    ''' </summary>
    Private Sub FPS_INVOICING_ADDRESS_ColumnWidthChanged(ByVal sender As Object, _
                                                         ByVal e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs) _
        Handles FPS_INVOICING_ADDRESS.ColumnWidthChanged

        For Each ext As FarPoint.Win.Spread.ColumnWidthChangeExtents In e.ColumnList
            ' Only FirstColumn of each extent is read, so for an extent that spans several
            ' columns, just its first column's width is copied.
            FPS_INVOICING_ADDRESS_FILTRE_Sheet1.Columns(ext.FirstColumn).Width = _
                FPS_INVOICING_ADDRESS_Sheet1.Columns(ext.FirstColumn).Width
        Next
    End Sub

    Private Sub FPS_INVOICING_ADDRESS_FILTRE_ColumnWidthChanged(ByVal sender As Object, _
                                                               ByVal e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs) _
        Handles FPS_INVOICING_ADDRESS_FILTRE.ColumnWidthChanged

        For Each ext As FarPoint.Win.Spread.ColumnWidthChangeExtents In e.ColumnList
            ' Reverse direction: resizing in the filter grid pushes the width down to the
            ' invoicing address grid.
            FPS_INVOICING_ADDRESS_Sheet1.Columns(ext.FirstColumn).Width = _
                FPS_INVOICING_ADDRESS_FILTRE_Sheet1.Columns(ext.FirstColumn).Width
        Next
    End Sub

    Private Sub FPS_DELIVERY_ADDRESS_ColumnWidthChanged(ByVal sender As Object, _
                                                 ByVal e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs) _
        Handles FPS_DELIVERY_ADDRESS.ColumnWidthChanged

        ' Delivery main-to-filter width copy, same scheme as invoicing.
        For Each ext As FarPoint.Win.Spread.ColumnWidthChangeExtents In e.ColumnList
            FPS_DELIVERY_ADDRESS_FILTRE_Sheet1.Columns(ext.FirstColumn).Width = _
                FPS_DELIVERY_ADDRESS_Sheet1.Columns(ext.FirstColumn).Width
        Next
    End Sub

    Private Sub FPS_DELIVERY_ADDRESS_FILTRE_ColumnWidthChanged(ByVal sender As Object, _
                                                               ByVal e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs) _
        Handles FPS_DELIVERY_ADDRESS_FILTRE.ColumnWidthChanged

        For Each ext As FarPoint.Win.Spread.ColumnWidthChangeExtents In e.ColumnList
            FPS_DELIVERY_ADDRESS_Sheet1.Columns(ext.FirstColumn).Width = _
                FPS_DELIVERY_ADDRESS_FILTRE_Sheet1.Columns(ext.FirstColumn).Width
        Next
    End Sub




    Private Sub FPS_CONTACT_ColumnWidthChanged(ByVal sender As Object, _
                                            ByVal e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs) _
        Handles FPS_CONTACT.ColumnWidthChanged


        ' Contact main-to-filter width copy; the FPS_CONTACT_FILTRE handler below does the
        ' reverse.
        For Each ext As FarPoint.Win.Spread.ColumnWidthChangeExtents In e.ColumnList
            FPS_CONTACT_FILTRE_Sheet1.Columns(ext.FirstColumn).Width = FPS_CONTACT_Sheet1.Columns(ext.FirstColumn).Width
        Next
    End Sub

    Private Sub FPS_CONTACT_FILTRE_ColumnWidthChanged(ByVal sender As Object, _
                                                             ByVal e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs) _
        Handles FPS_CONTACT_FILTRE.ColumnWidthChanged


        For Each ext As FarPoint.Win.Spread.ColumnWidthChangeExtents In e.ColumnList
            FPS_CONTACT_Sheet1.Columns(ext.FirstColumn).Width = FPS_CONTACT_FILTRE_Sheet1.Columns(ext.FirstColumn).Width
        Next
    End Sub

    Private Sub FPS_FORWARDAGENT_ColumnWidthChanged(ByVal sender As Object, _
                                           ByVal e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs) _
       Handles FPS_FORWARDAGENT.ColumnWidthChanged


        ' Forward-agent grids mirror widths both ways with the same FirstColumn indexing.
        For Each ext As FarPoint.Win.Spread.ColumnWidthChangeExtents In e.ColumnList
            FPS_FORWARDAGENT_FILTRE_Sheet1.Columns(ext.FirstColumn).Width = FPS_FORWARDAGENT_Sheet1.Columns(ext.FirstColumn).Width
        Next
    End Sub

    Private Sub FPS_FORWARDAGENT_FILTRE_ColumnWidthChanged(ByVal sender As Object, _
                                                            ByVal e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs) _
        Handles FPS_FORWARDAGENT_FILTRE.ColumnWidthChanged


        For Each ext As FarPoint.Win.Spread.ColumnWidthChangeExtents In e.ColumnList
            FPS_FORWARDAGENT_Sheet1.Columns(ext.FirstColumn).Width = FPS_FORWARDAGENT_FILTRE_Sheet1.Columns(ext.FirstColumn).Width
        Next
    End Sub


    Private Sub FPS_QUOTATION_ColumnWidthChanged(ByVal sender As Object, _
                                         ByVal e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs) _
    Handles FPS_QUOTATION.ColumnWidthChanged

        ' Quotation grids mirror widths both ways.
        For Each ext As FarPoint.Win.Spread.ColumnWidthChangeExtents In e.ColumnList
            FPS_QUOTATION_FILTRE_Sheet1.Columns(ext.FirstColumn).Width = FPS_QUOTATION_Sheet1.Columns(ext.FirstColumn).Width
        Next
    End Sub

    Private Sub FPS_QUOTATION_FILTRE_ColumnWidthChanged(ByVal sender As Object, _
                                                                     ByVal e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs) _
        Handles FPS_QUOTATION_FILTRE.ColumnWidthChanged

        For Each ext As FarPoint.Win.Spread.ColumnWidthChangeExtents In e.ColumnList
            FPS_QUOTATION_Sheet1.Columns(ext.FirstColumn).Width = FPS_QUOTATION_FILTRE_Sheet1.Columns(ext.FirstColumn).Width
        Next
    End Sub

    Private Sub FPS_ORDER_ColumnWidthChanged(ByVal sender As Object, _
                                       ByVal e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs) _
      Handles FPS_REQUISITION.ColumnWidthChanged


        ' Despite the ORDER in its name, this handler is wired to FPS_REQUISITION and copies its
        ' widths to the requisition filter grid.
        For Each ext As FarPoint.Win.Spread.ColumnWidthChangeExtents In e.ColumnList
            FPS_REQUISITION_FILTRE_Sheet1.Columns(ext.FirstColumn).Width = _
                FPS_REQUISITION_Sheet1.Columns(ext.FirstColumn).Width
        Next
    End Sub

    Private Sub FPS_ORDER_FILTRE_ColumnWidthChanged(ByVal sender As Object, _
                                     ByVal e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs) _
        Handles FPS_REQUISITION_FILTRE.ColumnWidthChanged

        ' The requisition filter grid pushes its widths back to the requisition grid.
        For Each ext As FarPoint.Win.Spread.ColumnWidthChangeExtents In e.ColumnList
            FPS_REQUISITION_Sheet1.Columns(ext.FirstColumn).Width = FPS_REQUISITION_FILTRE_Sheet1.Columns(ext.FirstColumn).Width
        Next
    End Sub


#End Region


#End Region

#Region "Contextuel Invoicing"

    Private Sub CTXMNU_INVOICING_VIEW_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles CTXMNU_INVOICING_VIEW.Click

        ' View and Modify hand off to each other on opposite tests of ReadOnly, so whichever is
        ' clicked, exactly one of them opens the form without looping: View in read-only mode,
        ' Modify otherwise.
        If ModeOuverture <> SPM_Core.Module1.ModeOuverture.ReadOnly Then
            CTXMNU_INVOICING_MODIFY_Click(sender, e)
            Exit Sub
        End If

        ' The active row's hidden index column holds the key into Customer.CoordFact. The same
        ' value is passed again as the index, so the address form can point back to that entry.
        Dim NewAdressFormInvoicing As New FRM_Address(ModeOuverture, _
                          Customer.CoordFact(CInt(FPS_INVOICING_ADDRESS_Sheet1.Cells(FPS_INVOICING_ADDRESS_Sheet1.ActiveRowIndex, _
                            Constantes.FPS_COL_CUSTOMER_INVOICING_INDEX).Value)), _
                          CInt(FPS_INVOICING_ADDRESS_Sheet1.Cells(FPS_INVOICING_ADDRESS_Sheet1.ActiveRowIndex, _
                            Constantes.FPS_COL_CUSTOMER_INVOICING_INDEX).Value), _
                          TBX_CODE.Text & " - " & TBX_NAME.Text, False)

        NewAdressFormInvoicing.MdiParent = MdiParent
        NewAdressFormInvoicing.FenetreParent = Me

        ' open() returns a Boolean, and only a True result adds the form to FenetresEnfants; no
        ' Closing handler is attached in this view path.
        Dim ReturnValue As Boolean = NewAdressFormInvoicing.open()

        If ReturnValue Then FenetresEnfants.Add(NewAdressFormInvoicing)

    End Sub

    Private Sub CTXMNU_INVOICING_NEW_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles CTXMNU_INVOICING_NEW.Click

        ' The error markers are reset before the required-field check, so only the current
        ' problems are flagged; if a required customer field is empty, no address form opens.
        InitErrorProvider()

        If Not VerifChampsObligatoires() Then
            Exit Sub
        End If

        ' A blank coordinate object is given type "F"c so that, once saved, it belongs to the
        ' invoicing set.
        Dim NewInvoicingCoord As New TalvoVia.Third.CCoordonnees()

        NewInvoicingCoord.Type = "F"c

        ' Index -1 marks the address as not yet in Customer.CoordFact, and the form opens in
        ' Creation mode.
        Dim NewAdressFormInvoicing As New FRM_Address(SPM_Core.Module1.ModeOuverture.Creation, _
                          NewInvoicingCoord, -1, TBX_CODE.Text & " - " & TBX_NAME.Text, False)

        NewAdressFormInvoicing.MdiParent = MdiParent
        NewAdressFormInvoicing.FenetreParent = Me

        ' FRM_ADDRESS_Closing is the route by which the created address returns to this form when
        ' the child closes.
        AddHandler NewAdressFormInvoicing.Closing, AddressOf FRM_ADDRESS_Closing

        ' Show() is used rather than open(), so the form is always added to FenetresEnfants
        ' without a success check.
        NewAdressFormInvoicing.Show()

        FenetresEnfants.Add(NewAdressFormInvoicing)
    End Sub

    Private Sub CTXMNU_INVOICING_MODIFY_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        If ModeOuverture = SPM_Core.Module1.ModeOuverture.ReadOnly Then
            ' Le mode lecture seul n'utilise pas le bouton modifier mais classer pour simplifier le code._
            '   Donc le bouton modifier est équivalent au bouton voir pendant ce mode
            CTXMNU_INVOICING_VIEW_Click(sender, e)
            Exit Sub
        End If

        InitErrorProvider()

        If Not VerifChampsObligatoires() Then
            Exit Sub
        End If

        ' Opens the active row's invoicing address in Modification mode, looked up by the index
        ' column exactly as in the view path.
        Dim ModifyAdressFormInvoicing As New FRM_Address(SPM_Core.Module1.ModeOuverture.Modification, _
                                                         Customer.CoordFact((CInt(FPS_INVOICING_ADDRESS_Sheet1.Cells(FPS_INVOICING_ADDRESS_Sheet1.ActiveRowIndex, _
                                                           Constantes.FPS_COL_CUSTOMER_INVOICING_INDEX).Value))), _
                                                         CInt(FPS_INVOICING_ADDRESS_Sheet1.Cells(FPS_INVOICING_ADDRESS_Sheet1.ActiveRowIndex, _
                                                           Constantes.FPS_COL_CUSTOMER_INVOICING_INDEX).Value), _
                                                         TBX_CODE.Text & " - " & TBX_NAME.Text, False)

        ModifyAdressFormInvoicing.MdiParent = MdiParent
        ModifyAdressFormInvoicing.FenetreParent = Me

        ' Attaching FRM_ADDRESS_Closing lets edits made in the child flow back, unlike the
        ' read-only view path.
        AddHandler ModifyAdressFormInvoicing.Closing, AddressOf FRM_ADDRESS_Closing

        Dim ReturnValue As Boolean = ModifyAdressFormInvoicing.open()

        If ReturnValue Then FenetresEnfants.Add(ModifyAdressFormInvoicing)
    End Sub

    ''' <summary>
    ''' Deletes every selected invoicing address after one confirmation. It also blanks contact
    ''' sites that name a removed address and then removes the grid rows.
    ''' </summary>
    Private Sub CTXMNU_INVOICING_DEL_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles CTXMNU_INVOICING_DEL.Click


        Dim sMessage As String
        Dim _rowcount As Integer = 0

        With Me.FPS_INVOICING_ADDRESS_Sheet1

            ' Adds up the row counts of all selection ranges; GetUpperBound(0) is the last range
            ' index. Example: ranges of 2 and 3 rows give 5.
            For i As Integer = 0 To Me.FPS_INVOICING_ADDRESS_Sheet1.GetSelections.GetUpperBound(0)

                _rowcount += .GetSelection(i).RowCount

            Next
        End With

        ' With more than one row, a generic question is shown. With zero or one row, the question
        ' names the active row's address, taken from the NAME column.
        If _rowcount > 1 Then sMessage = ressource.GetString("Question_DeleteSelectedItems") _
        Else sMessage = ressource.GetString("Question_DeleteAddress") & " " & _
              Me.FPS_INVOICING_ADDRESS_Sheet1.Cells(Me.FPS_INVOICING_ADDRESS_Sheet1.ActiveRowIndex, Constantes.FPS_COL_CUSTOMER_INVOICING_NAME).Value & " ?"

        ' Button2 (No) is the default, so pressing Enter does not delete.
        If MessageBox.Show(sMessage, _
              ressource.GetString("Title_Address"), MessageBoxButtons.YesNo, _
              MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then

            Dim _columnlist As New ArrayList

            For i As Integer = 0 To Me.FPS_INVOICING_ADDRESS_Sheet1.GetSelections.Length - 1

                With Me.FPS_INVOICING_ADDRESS_Sheet1.GetSelection(i)
                    For j As Integer = .Row To .Row + .RowCount - 1
                        ' Each selected row's index value is passed to SupprimerCoordFact before
                        ' any grid row is removed, so row positions are still valid while looping.
                        SupprimerCoordFact(Me.FPS_INVOICING_ADDRESS_Sheet1.Cells(j, Constantes.FPS_COL_CUSTOMER_INVOICING_INDEX).Value)

                        ' Row numbers are collected here and removed later in one pass, because
                        ' removing now would shift the rows still to be visited.
                        _columnlist.Add(j)

                        ' We need to fix up all the contact related sites - set them to no site
                        For k As Integer = 0 To (Me.FPS_CONTACT_Sheet1.RowCount - 1)
                            ' Contacts whose site equals the deleted address's name get an empty
                            ' site, so no contact is left pointing at a removed address.
                            If Me.FPS_CONTACT_Sheet1.Cells(k, Constantes.FPS_COL_CUSTOMER_CONTACT_SITE).Value = Me.FPS_INVOICING_ADDRESS_Sheet1.Cells(j, Constantes.FPS_COL_CUSTOMER_INVOICING_NAME).Value Then
                                Me.FPS_CONTACT_Sheet1.Cells(k, Constantes.FPS_COL_CUSTOMER_CONTACT_SITE).Value = ""
                            End If
                        Next

                    Next
                End With
            Next

            ' Need to sort and then delete from bototm to the top - otherwise we have index problems
            _columnlist.Sort()

            ' Removal goes from the highest row number down. Example: for rows 2 and 5, removing 2
            ' first would move old row 5 to 4 and the wrong row would go; going 5 then 2 removes
            ' the right ones.
            For idx As Integer = _columnlist.Count - 1 To 0 Step -1
                Me.FPS_INVOICING_ADDRESS_Sheet1.Rows(CInt(_columnlist(idx))).Remove()
            Next


            ' With the selection cleared, no row is selected, so View and Delete are greyed out
            ' (where visible) until the user selects again.
            Me.FPS_INVOICING_ADDRESS_Sheet1.ClearSelection()

            If CTXMNU_INVOICING_VIEW.Visible Then CTXMNU_INVOICING_VIEW.Enabled = False
            If CTXMNU_INVOICING_DEL.Visible Then CTXMNU_INVOICING_DEL.Enabled = False


            ' New is re-enabled only when the grid becomes empty.
            If Me.FPS_INVOICING_ADDRESS_Sheet1.RowCount = 0 Then
                If CTXMNU_INVOICING_NEW.Visible Then CTXMNU_INVOICING_NEW.Enabled = True
            End If

            ' The form-wide Changement flag is raised only if at least one row was actually queued
            ' for removal.
            If _columnlist.Count > 0 Then Changement = True


        End If

    End Sub

#End Region


End Class
