' Handles the list window's context-menu commands and its filter area. The menu commands take ids
' from the selected or active rows of the list sheet and send them to a web service, which turns
' them into other documents. The documents that come back open as child windows of this window's
' MDI parent. Service exceptions are shown in FRM_Erreur, and the wait state is ended before the
' handler returns. Every filter edit or combo change goes through RestartTimer_FilterModified, so
' the filter is applied only when the timer fires.
Imports SPM.Controles_WIN.SpreadTools
Imports TalvoVia

Partial Public Class FRM_Liste
    Inherits System.Windows.Forms.Form

#Region "Context Menu"
    'générique
    Private Sub CTXMNU_DUPLICATETO_VENDOR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_DUPLICATETO_VENDOR.Click
        ' tblTiers stays Nothing until the first selected row is read. er holds the service's
        ' result code: 0 opens the vendor forms, and any other value is passed to FRM_InfoErreur.
        Dim tblTiers(), er As Integer

        ' With no selection, nothing runs and no wait state is started.
        If FPS_LISTE_Sheet1.GetSelections.Length <> 0 Then
            DebutAttente()

            'récupèration de la liste des tiers séléctionnés
            For k As Integer = 0 To FPS_LISTE_Sheet1.GetSelections.Length - 1
                ' Each selection block covers RowCount rows starting at Row. For example, a block
                ' at Row 3 with RowCount 2 adds rows 3 and 4. A row that lies in two selections is
                ' read once for each.
                For i As Integer = FPS_LISTE_Sheet1.GetSelection(k).Row To FPS_LISTE_Sheet1.GetSelection(k).Row + FPS_LISTE_Sheet1.GetSelection(k).RowCount - 1
                    ' The first row creates a one-element array. Each later row grows it by one,
                    ' and Preserve keeps the ids already stored.
                    If tblTiers Is Nothing Then ReDim tblTiers(0) Else ReDim Preserve tblTiers(tblTiers.GetUpperBound(0) + 1)
                    ' The id comes from the customer-list id column, so this command expects a
                    ' customer list.
                    tblTiers(tblTiers.GetUpperBound(0)) = FPS_LISTE_Sheet1.Cells(i, Constantes.FPS_COL_LISTECLIENT_IDTIERS).Value
                Next
            Next

            Try
                ' All collected ids go to the service in one call, together with the current
                ' user's id.
                er = webCustomer.DuplicateToVendor(tblTiers, User.IDUser)
            Catch ex As Exception
                Dim frm As New FRM_Erreur(ressource.GetString("Error_SavingVendor"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Customer"), FRM_Erreur.MessageErreurIcone.Error)
                frm.ShowDialog()
                frm.Dispose()
                ' Exit Sub skips the FinAttente further down, so the wait state begun by
                ' DebutAttente is ended here.
                FinAttente(False)
                Exit Sub
            End Try


            FinAttente(False)

            ' Result 0: each id gets its own FRM_VENDOR in modification mode. FRM_Closing is
            ' hooked on each form so this list learns when it closes.
            If er = 0 Then
                'Aucune erreur on ouvre les différent tiers en modif
                For i As Integer = 0 To tblTiers.GetUpperBound(0)
                    Dim Vendor As New FRM_VENDOR
                    Vendor.Mode = SPM_Core.Module1.ModeOuverture.Modification
                    Vendor.IDTiers = tblTiers(i)
                    Vendor.MdiParent = Me.MdiParent
                    AddHandler Vendor.Closing, AddressOf FRM_Closing
                    Vendor.open()
                Next
            Else
                'Création des infos à afficher
                Dim FRM_Info As New FRM_InfoErreur(ressource.GetString("Title_Vendor"), ressource.GetString("Error_ExistingVendor"), er, FRM_InfoErreur.MessageErreurIcone.Warning, Mode.Vendor, True)
                FRM_Info.ShowDialog()
                FRM_Info.Dispose()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Mirrors the vendor handler: it reads the same id column, calls webVendor.DuplicateToCustomer
    ''' and opens FRM_CUSTOMER forms on result 0.
    ''' </summary>
    Private Sub CTXMNU_DUPLICATETO_CUSTOMER_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_DUPLICATETO_CUSTOMER.Click
        Dim tblTiers(), er As Integer

        If FPS_LISTE_Sheet1.GetSelections().Length <> 0 Then
            DebutAttente()

            'récupèration de la liste des tiers séléctionnés
            For k As Integer = 0 To FPS_LISTE_Sheet1.GetSelections().Length - 1
                For i As Integer = FPS_LISTE_Sheet1.GetSelection(k).Row To FPS_LISTE_Sheet1.GetSelection(k).Row + FPS_LISTE_Sheet1.GetSelection(k).RowCount - 1
                    If tblTiers Is Nothing Then ReDim tblTiers(0) Else ReDim Preserve tblTiers(tblTiers.GetUpperBound(0) + 1)
                    tblTiers(tblTiers.GetUpperBound(0)) = FPS_LISTE_Sheet1.Cells(i, Constantes.FPS_COL_LISTECLIENT_IDTIERS).Value
                Next
            Next

            Try
                ' A nonzero result shows the existing-customer warning instead of opening any
                ' form.
                er = webVendor.DuplicateToCustomer(tblTiers, User.IDUser)
            Catch ex As Exception
                Dim frm As New FRM_Erreur(ressource.GetString("Error_SavingCustomer"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Vendor"), FRM_Erreur.MessageErreurIcone.Error)
                frm.ShowDialog()
                frm.Dispose()
                ' Ends the wait state before the early exit, as in the vendor handler.
                FinAttente(False)
                Exit Sub
            End Try


            FinAttente(False)

            If er = 0 Then
                'Aucune erreur on ouvre les différent tiers en modif
                For i As Integer = 0 To tblTiers.GetUpperBound(0)
                    Dim Customer As New FRM_CUSTOMER
                    Customer.Mode = SPM_Core.Module1.ModeOuverture.Modification
                    Customer.IDTiers = tblTiers(i)
                    Customer.MdiParent = Me.MdiParent
                    AddHandler Customer.Closing, AddressOf FRM_Closing
                    Customer.open()
                Next
            Else
                'Création des infos à afficher
                Dim FRM_Info As New FRM_InfoErreur(ressource.GetString("Title_Customer"), ressource.GetString("Error_ExistingCustomer"), er, FRM_InfoErreur.MessageErreurIcone.Warning, Mode.Customer, True)
                FRM_Info.ShowDialog()
                FRM_Info.Dispose()
            End If
        End If
    End Sub


    'devis
    Private Sub CTXMNU_TRANSFORMTOREQUISITION_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_TRANSFORMTOREQUISITION.Click

        Dim d As Date
        Dim id As Integer
        Dim r As Integer
        ' Only the top row of the first selection is used. Any other selected rows are ignored.
        r = FPS_LISTE.ActiveSheet.GetSelection(0).Row

        ' That row's expiry date and quotation id go to
        ' FRM_REQUISITION.CreateRequisitionFromQuotation, along with this window's MDI parent.
        d = FPS_LISTE.ActiveSheet.Cells(r, Constantes.FPS_COL_LISTEQUOTATION_EXPIRYDATE).Value
        id = FPS_LISTE.ActiveSheet.Cells(r, Constantes.FPS_COL_LISTEQUOTATION_IDQUOTATION).Value
        FRM_REQUISITION.CreateRequisitionFromQuotation(d, id, Me.MdiParent)


    End Sub

    'requisition
    Private Sub CTXMNU_TRANSFORMTOPO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_TRANSFORMTOPO.Click

        ' Only acts when TypeDeListe is a Liste and the list is of the RFQ or requisition type.
        ' Otherwise the click does nothing.
        If TypeOf TypeDeListe Is Liste Then
            Select Case TypeDeListe.TypeListe
                Case TypeListe.ListeRFQ
                    ' on vérifie que le rfq test possède une po en cours de creation
                    If webRFQ.existPOEnCreation(FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex, Constantes.FPS_COL_LISTERFQ_IDRFQ).Value) Then
                        ' Yes opens the pending-PO list so a PO can be picked to consolidate into.
                        ' No creates a new PO with RFQ2PO(id, 0). Cancel does nothing.
                        Dim result As DialogResult = MessageBox.Show(ressource.GetString("Question_POToConsolidate"), ressource.GetString("Title_RFQ"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                        Select Case result
                            Case DialogResult.Yes
                                ' Opens a single-select list filtered on the active row's RFQ id.
                                ' Its select button is routed to FRM_LISTE_PO_Select.
                                Dim listePOEnAttente As New FRM_Liste(New ListePOEnAttente With {.IDRFQ = FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex, Constantes.FPS_COL_LISTERFQ_IDRFQ).Value}, True, FarPoint.Win.Spread.OperationMode.SingleSelect, True, Nothing, True, -1, True, False, False)
                                listePOEnAttente.MdiParent = Me.MdiParent
                                listePOEnAttente.FenetreParent = Me
                                AddHandler listePOEnAttente.BoutonSelectClick, AddressOf FRM_LISTE_PO_Select
                                ' The child list is tracked in FenetresEnfants only if Open
                                ' returns True.
                                If listePOEnAttente.Open Then FenetresEnfants.Add(listePOEnAttente)
                            Case DialogResult.No
                                RFQ2PO(FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex, Constantes.FPS_COL_LISTERFQ_IDRFQ).Value, 0)
                        End Select
                    Else
                        ' When no PO is being created, RFQ2PO runs directly with the same
                        ' arguments as the No answer.
                        RFQ2PO(FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex, Constantes.FPS_COL_LISTERFQ_IDRFQ).Value, 0)
                    End If
                Case TypeListe.ListeRequisition
                    ' on vérifie que la requisition test possède déjà un PO
                    ' si c'est le cas proposer de créer une requisition complémentaire 
                    ' si c'est le cas on crée une requisition avec les qt manquante a partir de la requisition test
                    ' sinon on créer la PO
                    Dim frmSelectPOToComplete As New FRM_SelectPOToComplete
                    ' The active row's requisition id and its references are loaded into the
                    ' dialog before it is shown.
                    Dim id As Integer = FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex, Constantes.FPS_COL_LISTEREQUISITION_IDREQUISITION).Value
                    frmSelectPOToComplete.SetIDReq = id
                    Try
                        frmSelectPOToComplete.SetRefReq = webRequisition.getReferences(id)
                    Catch ex As Exception
                        Dim fm As New FRM_Erreur(ressource.GetString("Error_GettingRequisitionRef"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Requisition"), FRM_Erreur.MessageErreurIcone.Error)
                        fm.ShowDialog()
                        fm.Dispose()
                        ' If the references cannot be fetched, the handler stops before the dialog
                        ' appears.
                        Exit Sub
                    End Try

                    If frmSelectPOToComplete.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        ' Each returned entry can carry a requisition id, a PO id, both, or
                        ' neither. An id of 0 means that part was not produced.
                        Dim infosTransfo As CRequisition.SRetourToPO() = frmSelectPOToComplete.GetRetour
                        If Not infosTransfo Is Nothing Then

                            For j As Integer = 0 To infosTransfo.GetUpperBound(0)
                                ' A nonzero IDRequisition opens that requisition in modification
                                ' mode, with the entry's InterSite flag.
                                If Not infosTransfo(j).IDRequisition = 0 Then
                                    Dim nouvelleRéquisition As New FRM_REQUISITION
                                    nouvelleRéquisition.Mode = SPM_Core.Module1.ModeOuverture.Modification
                                    nouvelleRéquisition.IDRequisition = infosTransfo(j).IDRequisition
                                    nouvelleRéquisition.SetInterSite = infosTransfo(j).InterSite
                                    nouvelleRéquisition.MdiParent = Me.MdiParent
                                    AddHandler nouvelleRéquisition.Closing, AddressOf FRM_Closing
                                    nouvelleRéquisition.open()
                                End If
                                ' A nonzero IDPO opens the PO in modification mode. If one entry
                                ' has both ids, two windows open.
                                If Not infosTransfo(j).IDPO = 0 Then
                                    Dim fm_po As New FRM_PO(SPM_Core.Module1.ModeOuverture.Modification, infosTransfo(j).IDPO)
                                    fm_po.MdiParent = Me.MdiParent
                                    AddHandler fm_po.Closing, AddressOf FRM_Closing
                                    fm_po.open()
                                End If
                            Next

                            ' Once every entry is processed, the MDI windows are cascaded and
                            ' AfficheInfos(False) is called.
                            Me.MdiParent.LayoutMdi(MdiLayout.Cascade)
                            AfficheInfos(False)
                        End If
                    End If
            End Select
        End If
    End Sub


    'devis de réparation
    Private Sub CTXMNU_TRANSFORMTOREPAIRREQUISITION_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_TRANSFORMTOREPAIRREQUISITION.Click

        ' The dialog is set to the repair-quotation-to-repair-requisition transformation, and it
        ' decides which core options are sent.
        Dim FRM_Info As New FRM_Tranformation
        FRM_Info.GetSetTypeDeTransformation = FRM_Tranformation.TypeTransformation.RepairQuotToRepairRequisition
        If FRM_Info.ShowDialog = Windows.Forms.DialogResult.OK Then
            DebutAttente()
            Dim linesCore, requisitionCore, requisitionAssemblyCore, requisitionPODPCore, requisitionExchangeOrderCore As Boolean
            ' GetSelectedInfos must return at least five flags. Positions 0 to 4 are mapped in
            ' this order onto the service parameters.
            Dim tblOptions() As Boolean = FRM_Info.GetSelectedInfos

            linesCore = tblOptions(0)
            requisitionCore = tblOptions(1)
            requisitionAssemblyCore = tblOptions(2)
            requisitionPODPCore = tblOptions(3)
            requisitionExchangeOrderCore = tblOptions(4)

            Dim IDRequisition(1) As Integer
            Try
                ' The repair quotation id comes from the active row, not from the selection.
                IDRequisition = webRepairQuot.RepairQuotToRepairRequisition(FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex, Constantes.FPS_COL_LISTEREPAIRQUOT_IDREPAIRQUOT).Value, User.IDUser, linesCore, requisitionCore, requisitionAssemblyCore, requisitionPODPCore, requisitionExchangeOrderCore)
            Catch ex As Exception
                Dim fm As New FRM_Erreur(ressource.GetString("Error_SavingRepairRequisition"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_RepairQuotation"), FRM_Erreur.MessageErreurIcone.Error)
                fm.ShowDialog()
                fm.Dispose()
            End Try
            ' The Catch has no Exit Sub, so FinAttente and AfficheInfos also run after a service
            ' error.
            FinAttente(False)
            AfficheInfos(False)
        End If

    End Sub

    'delivery
    Public Shared Sub GenerateInvoice(ByVal idDelivery As Object)
        DebutAttente()
        ' Result codes: a positive value is the new invoice id and opens it. 0 shows a generic
        ' error. -1 and -2 name the blocking document type. Any other negative value shows the
        ' message with [DOC] left in place.
        Dim returnValue As Integer = -1
        Try
            returnValue = webDelivery.generateInvoice(idDelivery, User.IDUser)
        Catch ex As Exception
            Dim fm As New FRM_Erreur(ressource.GetString("Error_SavingInvoice"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Delivery"), FRM_Erreur.MessageErreurIcone.Error)
            fm.ShowDialog()
            fm.Dispose()
            ' Ends the wait state before leaving, because the later FinAttente calls are skipped.
            FinAttente(False)
            Exit Sub
        End Try
        FinAttente(False)
        ' gestion des erreurs
        If returnValue > 0 Then
            Dim fm As New frm_customerInvoice
            fm.Mode = SPM_Core.Module1.ModeOuverture.Modification
            fm.IDFacture = returnValue
            fm.MdiParent = m_MDI
            fm.open()
        End If
        ' A positive result has already opened the invoice, so it matches neither branch below.
        If returnValue = 0 Then
            MsgBox("Error_GeneratedInvoice", "Title_GeneratedInvoice", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf returnValue < 0 Then
            ' For example, with returnValue -2 the [DOC] placeholder becomes the lowercased
            ' exchange-order title.
            Dim typeSortie As String = GetLocalStr("Error_GeneratedInvoice_ROEO")
            If returnValue = -1 Then
                typeSortie = typeSortie.Replace("[DOC]", GetLocalStr("Title_RepairOrder").ToLower)
            ElseIf returnValue = -2 Then
                typeSortie = typeSortie.Replace("[DOC]", GetLocalStr("Title_ExchangeOrder").ToLower)
            End If
            MsgBox(typeSortie, "Title_GeneratedInvoice", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        FinAttente(False)
    End Sub
    Private Sub CTXMNU_GENERATEINVOICE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_GENERATEINVOICE.Click
        ' The active row's delivery id is passed unchanged as an Object to the shared routine.
        GenerateInvoice(FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex, Constantes.FPS_COL_LISTEDELIVERY_IDDELIVERY).Value)
    End Sub

#End Region

#Region "Filtre"

    ''' <summary>
    ''' Debounce: each change stops the timer and starts it again with the full K_TIMER_FILTER
    ''' interval, so the filter is applied only once edits pause. While ChargementEnCours is True,
    ''' changes do not start the timer.
    ''' </summary>
    Private Sub RestartTimer_FilterModified()
        If ChargementEnCours = False Then
            Timer.Stop()
            Timer.Interval = Constantes.K_TIMER_FILTER
            Timer.Start()
        End If
    End Sub
    Private Sub FPS_FILTRE_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles FPS_FILTRE.EditChange
        ' Every keystroke in a filter cell resets the delay.
        RestartTimer_FilterModified()
    End Sub


    ''' <summary>
    ''' Combo changes in the filter reset the same timer as typed edits.
    ''' </summary>
    Private Sub ComboSpreadContactDepartmentFiltre_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboSpreadContactDepartment.SelectedIndexChanged
        RestartTimer_FilterModified()
    End Sub
    Private Sub ComboSpreadLocationUsedFiltre_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboSpreadLocationUsedFiltre.SelectedIndexChanged
        RestartTimer_FilterModified()
    End Sub
    Private Sub ComboSpreadStatusFiltre_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboSpreadStatusFiltre.SelectedIndexChanged
        RestartTimer_FilterModified()
    End Sub

    Private Sub ComboSpreadPriorityFiltre_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboSpreadPriorityFiltre.SelectedIndexChanged
        RestartTimer_FilterModified()
    End Sub

    Private Sub FPS_FILTRE_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FPS_FILTRE.KeyPress
        ' Chr(34) is the double quote. Setting Handled stops it from being typed into filter
        ' input.
        If e.KeyChar = Chr(34) Then e.Handled = True
    End Sub
    Private Sub FPS_FILTRE_EditModeOn(ByVal sender As Object, ByVal e As System.EventArgs) Handles FPS_FILTRE.EditModeOn
        ' While a cell is being edited, keys reach the editing control, so the same handler is
        ' attached to it for that edit.
        AddHandler FPS_FILTRE.EditingControl.KeyPress, AddressOf FPS_FILTRE_KeyPress
    End Sub
    Private Sub FPS_FILTRE_EditModeOff(ByVal sender As Object, ByVal e As System.EventArgs) Handles FPS_FILTRE.EditModeOff
        ' Detached when editing ends, so repeated edit sessions do not stack handlers on the
        ' editing control.
        RemoveHandler FPS_FILTRE.EditingControl.KeyPress, AddressOf FPS_FILTRE_KeyPress
    End Sub
#End Region

End Class
