' Runs the contact grid, the part grid's Delete shortcut, the window-menu actions, the validation
' checkboxes and the part information window of a quotation. Each contact row stores its position
' in Quotation.Contact in an index column, and every contact action goes through that value.
' Viewing or modifying opens an FRM_Contact child. Adding opens a contact list for the customer.
' Each child gets its Closing handler before it opens and joins FenetresEnfants only when its open
' call succeeds. ModeOuverture decides whether editing is allowed, and every edit ends with
' SetChangement.
Imports SPM_Core
Imports SPM_Core.Utility.StringTools
Imports TalvoVia.CQuotation.Tools
Imports TalvoVia.ClassTools.ClassTools
Imports TalvoVia.RSCurrency.ClassTools
Imports TalvoVia.RSCustomer.ClassTools
Imports TalvoVia.RSEmployee.ClassTools
Imports TalvoVia.RSCustomerLabel.ClassTools
Imports SPM_Core.Utility.FormTools
Imports TalvoVia.RegisterManager
Imports TalvoVia.DB.DBAccess
Imports TalvoVia.ExceptionManagement.ExceptionManager
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports TalvoVia
Imports SPM.Menus
Imports PeldeRex
Imports TalvoVia.Tools
Imports DBDescription = TalvoVia.DB.DBDescription
Imports TalvoVia.RSArea.ClassTools

Partial Public Class FRM_QUOTATION
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument
    Implements I_Document_InfosAble

    ''' <summary>
    ''' While a cell on the second sheet is being edited, the Del shortcut is taken off the
    ''' comment-removal menu so Delete acts on the text being typed and does not remove a comment.
    ''' </summary>
    Private Sub FPS_PN_EditModeOn(ByVal sender As Object, ByVal e As System.EventArgs) Handles FPS_PN.EditModeOn
        If FPS_PN.ActiveSheetIndex = 1 Then
            CTXMNU_COMMENT_REMOVE.Shortcut = Shortcut.None
        End If
    End Sub

    ''' <summary>
    ''' Puts Del back as the comment-removal shortcut once editing on that sheet ends.
    ''' </summary>
    Private Sub FPS_PN_EditModeOff(ByVal sender As Object, ByVal e As System.EventArgs) Handles FPS_PN.EditModeOff
        If FPS_PN.ActiveSheetIndex = 1 Then
            CTXMNU_COMMENT_REMOVE.Shortcut = Shortcut.Del
        End If
    End Sub

#Region "Gestion des contacts"

    Private Sub CTXMNU_CONTACT_VIEW_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_CONTACT_VIEW.Click
        ' In editable modes, viewing becomes modifying. The modify handler sends CONSULT back
        ' here, and each checks the opposite condition, so they never call each other in a loop.
        If ModeOuverture <> ModeOuverture.CONSULT Then
            CTXMNU_CONTACT_MODIFY_Click(sender, e)
        Else
            Dim Contact As FRM_Contact

            ' The index column of the active row picks the contact. Here -1 is passed where the
            ' modify path passes that index.
            Contact = New FRM_Contact(ModeOuverture.CONSULT, Quotation.Contact(CInt(FPS_CONTACT_Sheet1.Cells(FPS_CONTACT_Sheet1.ActiveRowIndex, Constantes.FPS_COL_QUOTATION_CONTACT_INDEX).Value)), -1, Quotation.Client, False)
            Contact.MdiParent = MdiParent
            Contact.FenetreParent = Me
            AddHandler Contact.Closing, AddressOf FRM_CONTACT_Closing
            If Contact.open Then
                FenetresEnfants.Add(Contact)
            End If
        End If
    End Sub

    Private Sub CTXMNU_CONTACT_ADD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_CONTACT_ADD.Click
        ' A customer must be chosen first because the list is filtered on Quotation.IDClient.
        ' ExtendedSelect allows several contacts to be picked, and they come back through
        ' FRM_LISTE_CONTACT_Closing.
        If TbxT_Customer.Text <> Nothing Then
            Dim ListeContact As FRM_Liste
            Dim ContactTiers As FRM_Liste.ListeContactTiers

            ContactTiers.IDTiers = Quotation.IDClient
            ListeContact = New FRM_Liste(ContactTiers, True, FarPoint.Win.Spread.OperationMode.ExtendedSelect, True, Nothing, True, -1, True, False, False)
            ListeContact.MdiParent = MdiParent
            ListeContact.FenetreParent = Me
            AddHandler ListeContact.Closing, AddressOf FRM_LISTE_CONTACT_Closing
            If ListeContact.Open Then
                FenetresEnfants.Add(ListeContact)
            End If
        Else
            MessageBox.Show(ressource.GetString("Error_SelectCustomer"), ressource.GetString("Title_Quotation"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Has no Handles clause; in the code shown it is reached from CTXMNU_CONTACT_VIEW_Click in
    ''' editable modes.
    ''' </summary>
    Private Sub CTXMNU_CONTACT_MODIFY_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If ModeOuverture = ModeOuverture.CONSULT Then
            CTXMNU_CONTACT_VIEW_Click(sender, e)
        Else
            Dim Contact As FRM_Contact
            'Init Error provider
            InitErrorProvider()

            'true -> pas d'erreur
            If VerifChampsObligatoires() Then
                ' Required fields must pass VerifChampsObligatoires before the window opens. The
                ' active row's index is passed twice: once to fetch the contact and once as its
                ' position.
                Contact = New FRM_Contact(ModeOuverture.MODIFY, Quotation.Contact(CInt(FPS_CONTACT_Sheet1.Cells(FPS_CONTACT_Sheet1.ActiveRowIndex, Constantes.FPS_COL_QUOTATION_CONTACT_INDEX).Value)), CInt(FPS_CONTACT_Sheet1.Cells(FPS_CONTACT_Sheet1.ActiveRowIndex, Constantes.FPS_COL_QUOTATION_CONTACT_INDEX).Value), Quotation.Client, False)
                Contact.MdiParent = MdiParent
                Contact.FenetreParent = Me
                AddHandler Contact.Closing, AddressOf FRM_CONTACT_Closing
                If Contact.open Then
                    FenetresEnfants.Add(Contact)
                End If
            End If
        End If
    End Sub

    Private Sub CTXMNU_CONTACT_REMOVE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_CONTACT_REMOVE.Click
        Dim MessageQuestion As String
        Dim Compteur As Integer = 0

        ' Adds up the rows of every selection range. For example, rows 2 to 4 plus row 7 give 3 +
        ' 1 = 4, which picks the generic question.
        For Index As Integer = 0 To FPS_CONTACT_Sheet1.GetSelections.GetUpperBound(0)
            Compteur += FPS_CONTACT_Sheet1.GetSelection(Index).RowCount
        Next

        If Compteur > 1 Then
            MessageQuestion = ressource.GetString("Question_RemoveSelectedItems")
        Else
            ' With a single row, the question names the active row's last and first name.
            MessageQuestion = ressource.GetString("Question_RemoveContact") & " " & FPS_CONTACT_Sheet1.Cells(FPS_CONTACT_Sheet1.ActiveRowIndex, Constantes.FPS_COL_QUOTATION_CONTACT_LASTNAME).Value & " - " & FPS_CONTACT_Sheet1.Cells(FPS_CONTACT_Sheet1.ActiveRowIndex, Constantes.FPS_COL_QUOTATION_CONTACT_FIRSTNAME).Value & " ?"
        End If

        ' The default button is No, so pressing Enter keeps the contacts.
        If MessageBox.Show(MessageQuestion, ressource.GetString("Title_Contact"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
            Dim ListSuppression As New ArrayList
            'Add item to delete
            For Index As Integer = 0 To FPS_CONTACT_Sheet1.GetSelections.Length - 1
                ' Every selected contact is deleted through SupprimerContact while the grid rows
                ' are still in place, so each row index still points at the right index cell.
                For Index2 As Integer = FPS_CONTACT_Sheet1.GetSelection(Index).Row To FPS_CONTACT_Sheet1.GetSelection(Index).Row + FPS_CONTACT_Sheet1.GetSelection(Index).RowCount - 1
                    SupprimerContact(CInt(FPS_CONTACT_Sheet1.Cells(Index2, Constantes.FPS_COL_QUOTATION_CONTACT_INDEX).Value))
                    ListSuppression.Add(Index2)
                Next
            Next
            'Remove item sorting list desc
            ListSuppression.Sort()
            ' Rows are removed from the highest index down, because removing a lower row first
            ' would shift the rows below it. For example, with rows 2 and 5 selected, row 5 is
            ' removed before row 2.
            For Index As Integer = ListSuppression.Count - 1 To 0 Step -1
                FPS_CONTACT_Sheet1.Rows.Remove(CInt(ListSuppression(Index)), 1)
            Next
            ' After the selection is cleared, nothing is selected any more, so view and remove are
            ' disabled here directly.
            FPS_CONTACT_Sheet1.ClearSelection()

            'Mise à  jour du menu contextuel
            If CTXMNU_CONTACT_VIEW.Visible Then
                CTXMNU_CONTACT_VIEW.Enabled = False
            End If
            If CTXMNU_CONTACT_REMOVE.Visible Then
                CTXMNU_CONTACT_REMOVE.Enabled = False
            End If

            SetChangement()
        End If
    End Sub

    Private Sub FPS_CONTACT_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_CONTACT.CellDoubleClick
        If FPS_CONTACT_Sheet1.RowCount <> 0 Then
            CTXMNU_CONTACT_VIEW_Click(sender, e)
        End If
    End Sub

    Private Sub FPS_CONTACT_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_CONTACT.CellClick
        ' A right-click on a row that is not selected replaces the selection with that whole row
        ' (column -1). SelectionChanged is then called by hand so the context menu entries match
        ' before the menu appears. Right-clicking an already selected row keeps a multi-row
        ' selection.
        If e.Button = MouseButtons.Right AndAlso Not e.ColumnHeader Then
            If Not FPS_CONTACT_Sheet1.IsSelected(e.Row, -1) Then
                FPS_CONTACT_Sheet1.ClearSelection()
                FPS_CONTACT_Sheet1.ActiveRowIndex = e.Row
                FPS_CONTACT_Sheet1.AddSelection(e.Row, -1, 1, -1)
                FPS_CONTACT_SelectionChanged(sender, New FarPoint.Win.Spread.SelectionChangedEventArgs(e.View, FPS_CONTACT_Sheet1.GetSelection(0)))
            End If
        End If
    End Sub

    Private Sub FPS_CONTACT_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles FPS_CONTACT.ButtonClicked
        ' The checkbox column marks the default contact. Only one default is kept, and nothing
        ' changes in CONSULT mode.
        If TypeOf e.EditingControl Is FarPoint.Win.FpCheckBox Then
            If ModeOuverture <> ModeOuverture.CONSULT Then
                Dim Compteur As Integer

                ' When the clicked box is now ticked, the first other ticked row is unticked in
                ' both the grid and the model and flagged as changed. The loop stops there, since
                ' at most one other row can hold the flag.
                If FPS_CONTACT_Sheet1.Cells(e.Row, e.Column).Value = True Then
                    For Compteur = 0 To FPS_CONTACT_Sheet1.RowCount - 1
                        If Compteur <> e.Row AndAlso FPS_CONTACT_Sheet1.Cells(Compteur, e.Column).Value = True Then
                            FPS_CONTACT_Sheet1.Cells(Compteur, e.Column).Value = False
                            'Maj
                            Quotation.Contact(CInt(FPS_CONTACT_Sheet1.Cells(Compteur, Constantes.FPS_COL_QUOTATION_CONTACT_INDEX).Value)).Defaut = False
                            EtatsContacts(CInt(FPS_CONTACT_Sheet1.Cells(Compteur, Constantes.FPS_COL_QUOTATION_CONTACT_INDEX).Value)) = Etat.Change
                            Exit For
                        End If
                    Next
                End If

                ' The model flag is flipped rather than copied from the cell, and the contact's
                ' state is set to Etat.Change so it is saved.
                Quotation.Contact(CInt(FPS_CONTACT_Sheet1.Cells(e.Row, Constantes.FPS_COL_QUOTATION_CONTACT_INDEX).Value)).Defaut = Not Quotation.Contact(CInt(FPS_CONTACT_Sheet1.Cells(e.Row, Constantes.FPS_COL_QUOTATION_CONTACT_INDEX).Value)).Defaut
                EtatsContacts(CInt(FPS_CONTACT_Sheet1.Cells(e.Row, Constantes.FPS_COL_QUOTATION_CONTACT_INDEX).Value)) = Etat.Change

                SetChangement()
            End If
        End If
    End Sub

#End Region

#Region " Window menu "
    Private Sub PCT_VIEW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The mode is set first, then the menus are rebuilt, then InitModeOuverture applies the
        ' mode to the controls.
        ModeOuverture = ModeOuverture.CONSULT
        InitMenus()
        InitModeOuverture()
    End Sub
    Private Sub PCT_MODIFY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ModeOuverture = ModeOuverture.MODIFY
        InitMenus()
        InitModeOuverture()
    End Sub
    Private Sub PCT_NEW_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Opens a separate empty quotation in NEW mode with ID 0 under the same MDI parent. It is
        ' not added to FenetresEnfants.
        With New FRM_QUOTATION

            .Mode = ModeOuverture.[NEW]
            .IDQuotation = 0
            .MdiParent = MdiParent
            .Show()
        End With
    End Sub
    Private Sub PCT_SAVE_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The user is asked only when there are unsaved changes.
        If Changement Then
            If MessageBox.Show(ressource.GetString("Question_Save"), ressource.GetString("Title_Quotation"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                EnregistreQuotation(True)
            End If
        End If
    End Sub
#End Region

#Region " Interface implementation "

    ''' <summary>
    ''' Once the quotation is validated, the customer can no longer be changed.
    ''' </summary>
    Private Sub UpdateClient()
        If CHB_VALIDATED.Checked Then
            TbxT_Customer.Enabled = False
        Else
            TbxT_Customer.Enabled = True
        End If
    End Sub

#End Region


    ''' <summary>
    ''' View acts on one contact; removing needs a selection and a window that is not read-only.
    ''' </summary>
    Private Sub FPS_CONTACT_SelectionChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles FPS_CONTACT.SelectionChanged
        ' Counts selected rows across all ranges, as the remove handler does. Exactly one row
        ' enables view, and at least one row outside CONSULT mode enables remove.
        Dim nb As Integer = 0
        For y1 As Integer = 0 To FPS_CONTACT_Sheet1.GetSelections.GetUpperBound(0)
            nb += FPS_CONTACT_Sheet1.GetSelections(y1).RowCount
        Next
        If CTXMNU_CONTACT_VIEW.Visible Then CTXMNU_CONTACT_VIEW.Enabled = (nb = 1)
        If CTXMNU_CONTACT_REMOVE.Visible Then CTXMNU_CONTACT_REMOVE.Enabled = (nb > 0) AndAlso ModeOuverture <> ModeOuverture.CONSULT
    End Sub

    ''' <summary>
    ''' Waiting for validation can be changed only until validated is ticked, and validated only
    ''' while waiting is ticked. A user tick marks the quotation as changed; once validated, the
    ''' customer is locked (UpdateClient).
    ''' </summary>
    Private Sub CHB_VALIDATED_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CHB_VALIDATED.CheckedChanged, CHB_WAITINGVALIDATION.CheckedChanged
        ' In CONSULT mode the enabled states are left as they are. Ticking "waiting" enables
        ' "validated", and ticking "validated" disables "waiting".
        If ModeOuverture <> ModeOuverture.CONSULT Then
            CHB_WAITINGVALIDATION.Enabled = Not CHB_VALIDATED.Checked
            CHB_VALIDATED.Enabled = CHB_WAITINGVALIDATION.Checked
            UpdateClient()
        End If
        ' SetChangement is skipped while loading, so ticks set by code do not mark the quotation
        ' as changed.
        If Not ChargementEnCours Then SetChangement()
    End Sub

    ''' <summary>
    ''' Opens the information window (stock, vendors, RFQs, quotations, POs) of the part on the
    ''' active line. A split line shows the part of the line heading its block, as AjouteInfosPN
    ''' reads it back; a kit line also gets the work order tab.
    ''' </summary>
    Private Sub CTXMNU_QUOTATION_VIEW_INFOS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_QUOTATION_VIEW_INFOS.Click, CTXMNU_KIT_VIEW_INFOS.Click
        Dim sv As FarPoint.Win.Spread.SheetView = FPS_PN.ActiveSheet
        Dim ligne As Integer = sv.ActiveRowIndex
        If ligne < 0 Then Exit Sub
        Dim rang As Integer = ligne
        ' Walks up while the row is a split line. For example, with rows 3 to 5 split and row 5
        ' active, rang goes 5, 4, 3, 2 and stops on the non-split row 2, then steps back to 3, the
        ' first split row. A row that is not split is left as it is.
        While rang > 0 AndAlso IsLigneSplit(rang, sv)
            rang -= 1
        End While
        If rang <> ligne Then rang += 1

        ' The kit flag is true only when the call came from the kit menu.
        Dim frmInfos As New FRM_RequisitionInfos(typeDocument.RFQ, sender Is CTXMNU_KIT_VIEW_INFOS)
        ' The part ID comes from the active line, but the label comes from the heading row, with
        ' leading spaces trimmed.
        frmInfos.SetIDPN = CInt(sv.Cells(ligne, SAVE_FPS_COL_QUOTATION_PN_IDPN).Value)
        frmInfos.SetLibellePN = LTrim(CStr(sv.Cells(rang, SAVE_FPS_COL_QUOTATION_PN_PN).Value))
        frmInfos.SetNumberReq = TBX_NUMBER.Text
        frmInfos.IndexLigneSpread = ligne
        frmInfos.IndexSheetView = FPS_PN.ActiveSheetIndex
        frmInfos.Mode = ModeOuverture
        frmInfos.MdiParent = Me.MdiParent
        frmInfos.FenetreParent = Me
        If frmInfos.open() Then
            FenetresEnfants.Add(frmInfos)
        End If
    End Sub
End Class
