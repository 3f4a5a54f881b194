' Handles the contact and forward-agent grids of the customer form, plus the category checkbox
' grid, by wiring each grid's mouse, keyboard, checkbox and context-menu events to child forms and
' to the customer object. Opening a contact or forward agent creates a child form, sets its MDI
' parent and FenetreParent to this form, and adds it to FenetresEnfants, but only when its open
' call returns True. Menu Enabled states follow the current selection and ModeOuverture. Deletion,
' default-flag toggles and category ticks set the Changement flags that the customer save depends
' on.
Imports SPM_Core
Imports PeldeRex.PeldeRexDateTimePicker

Partial Public Class FRM_CUSTOMER
    Inherits System.Windows.Forms.Form


    '******************************************************************************
    'Cette procedure permet d'ouvrir une fiche contact existante
    '******************************************************************************
    Private Sub CTXMNU_CONTACT_VIEW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_CONTACT_VIEW.Click
        ' In any mode other than consultation, the view action becomes a modify, so a double-click
        ' or Enter on a row opens the contact for editing.
        If (ModeOuverture <> SPM_Core.Module1.ModeOuverture.CONSULTATION) Then
            CTXMNU_CONTACT_MODIFY_Click(sender, e)
        Else
            ' The contact object is looked up in Customer.Contact by the value in the row's hidden
            ' index column, and -1 is passed as the index. No Closing handler is attached here,
            ' unlike the create and modify paths.
            Dim FrmContact As New FRM_Contact(ModeOuverture.CONSULTATION, Customer.Contact(FPS_CONTACT_Sheet1.Cells(FPS_CONTACT_Sheet1.ActiveRowIndex, Constantes.FPS_COL_CUSTOMER_CONTACT_INDEX).Value), -1, TBX_CODE.Text & " - " & TBX_NAME.Text, False)
            FrmContact.MdiParent = Me.MdiParent
            FrmContact.FenetreParent = Me
            ' The child form is tracked in FenetresEnfants only when open returns True.
            If FrmContact.open Then
                FenetresEnfants.Add(FrmContact)
            End If
        End If
    End Sub
    '******************************************************************************
    'Cette procedure permet d'ouvrir une nouvelle fiche contact
    '******************************************************************************
    Private Sub CTXMNU_CONTACT_NEW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_CONTACT_NEW.Click
        ' Earlier error marks are cleared, and the required customer fields must pass their check
        ' before a contact form can be created.
        InitErrorProvider()
        If VerifChampsObligatoires() Then
            ' The new contact starts empty except for IDTiers, which ties it to the current
            ' customer.
            Dim Contact As New TalvoVia.Third.CContact
            Contact.IDTiers = Customer.IDTiers
            ' CREATION mode with index -1 marks the contact as new. The FRM_CONTACT_Closing
            ' handler is attached next so the form can report back when it closes.
            Dim FrmContact As New FRM_Contact(ModeOuverture.CREATION, Contact, -1, TBX_CODE.Text & " - " & TBX_NAME.Text, False)
            FrmContact.MdiParent = Me.MdiParent
            FrmContact.FenetreParent = Me
            AddHandler FrmContact.Closing, AddressOf Me.FRM_CONTACT_Closing
            FrmContact.Show()
            FenetresEnfants.Add(FrmContact)
        End If
    End Sub
    '******************************************************************************
    'Cette procedure permet de modifier une fiche contact existante
    '******************************************************************************
    Private Sub CTXMNU_CONTACT_MODIFY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' This mirrors the guard in the view handler: in consultation mode a modify request falls
        ' back to read-only viewing, so the two handlers never call each other in a loop.
        If (ModeOuverture = SPM_Core.Module1.ModeOuverture.CONSULTATION) Then
            CTXMNU_CONTACT_VIEW_Click(sender, e)
        Else
            InitErrorProvider()
            If VerifChampsObligatoires() Then
                ' Unlike the view path, the grid index value is passed a second time as the
                ' contact index, so the child form knows which entry of Customer.Contact it edits.
                Dim FrmContact As New FRM_Contact(ModeOuverture.MODIFICATION, Customer.Contact(FPS_CONTACT_Sheet1.Cells(FPS_CONTACT_Sheet1.ActiveRowIndex, Constantes.FPS_COL_CUSTOMER_CONTACT_INDEX).Value), FPS_CONTACT_Sheet1.Cells(FPS_CONTACT_Sheet1.ActiveRowIndex, Constantes.FPS_COL_CUSTOMER_CONTACT_INDEX).Value, TBX_CODE.Text & " - " & TBX_NAME.Text, False)
                FrmContact.MdiParent = Me.MdiParent
                FrmContact.FenetreParent = Me
                AddHandler FrmContact.Closing, AddressOf Me.FRM_CONTACT_Closing
                If FrmContact.open Then
                    FenetresEnfants.Add(FrmContact)
                End If
            End If
        End If
    End Sub
    '******************************************************************************
    'Cette procedure permet de supprimer une ou plusieurs fiches contact
    '******************************************************************************
    Private Sub CTXMNU_CONTACT_DEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_CONTACT_DEL.Click
        ' Counts every selected row across all selection ranges to choose between the plural
        ' question and the single-contact question.
        Dim message As String
        Dim ECs As System.Collections.ArrayList
        Dim Compteur As Integer = 0
        ' When nothing is selected, GetSelections is empty and GetUpperBound(0) is -1, so the loop
        ' is skipped and Compteur stays 0.
        For y1 As Integer = 0 To FPS_CONTACT_Sheet1.GetSelections.GetUpperBound(0)
            Compteur += FPS_CONTACT_Sheet1.GetSelection(y1).RowCount
        Next
        If Compteur > 1 Then
            message = ressource.GetString("Question_DeleteSelectedItems")
        Else
            ' With zero or one selected row, the question names the active row by its first name
            ' and last name columns.
            message = ressource.GetString("Question_DeleteContact") & " " & FPS_CONTACT_Sheet1.Cells(FPS_CONTACT_Sheet1.ActiveRowIndex, Constantes.FPS_COL_CUSTOMER_CONTACT_FIRSTNAME).Value & " " & FPS_CONTACT_Sheet1.Cells(FPS_CONTACT_Sheet1.ActiveRowIndex, Constantes.FPS_COL_CUSTOMER_CONTACT_LASTNAME).Value & " ?"
        End If
        ' Button2 makes No the default answer, so pressing Enter does not delete.
        If (MessageBox.Show(message, ressource.GetString("Title_Contact"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes) Then
            ECs = New System.Collections.ArrayList
            ' With no selection range, the confirmed active row is the one to delete.
            If Compteur = 0 AndAlso FPS_CONTACT_Sheet1.ActiveRowIndex >= 0 Then
                ' Selects the whole active row, so the loops below delete the row named in the
                ' confirmation question.
                FPS_CONTACT_Sheet1.AddSelection(FPS_CONTACT_Sheet1.ActiveRowIndex, -1, 1, -1)
            End If
            ' Each row of each selection range is removed from the customer through its hidden
            ' index value, and its grid row number is recorded. The grid itself is not touched
            ' yet, so row numbers stay valid while ranges are read.
            For y1 As Integer = 0 To CType(FPS_CONTACT_Sheet1.GetSelections.Length, Integer) - 1
                For y2 As Integer = FPS_CONTACT_Sheet1.GetSelection(y1).Row To FPS_CONTACT_Sheet1.GetSelection(y1).Row + FPS_CONTACT_Sheet1.GetSelection(y1).RowCount - 1
                    SupprimerContact(FPS_CONTACT_Sheet1.Cells(y2, Constantes.FPS_COL_CUSTOMER_CONTACT_INDEX).Value)
                    ECs.Add(y2)
                Next
            Next
            'Suppression de la grille
            ECs.Sort()
            For y1 As Integer = ECs.Count - 1 To 0 Step -1
                ' Rows are removed from the highest number down. Example: with rows 2 and 5
                ' recorded, row 5 goes first; removing row 2 first would shift the old row 5 up to
                ' 4, and the wrong row would be removed.
                FPS_CONTACT_Sheet1.Rows(ECs(y1)).Remove()
            Next
            ' After deletion nothing is selected, so view and delete are disabled. When the grid
            ' is empty, new is enabled so a contact can still be added.
            FPS_CONTACT_Sheet1.ClearSelection()
            If CTXMNU_CONTACT_VIEW.Visible Then CTXMNU_CONTACT_VIEW.Enabled = False
            If CTXMNU_CONTACT_DEL.Visible Then CTXMNU_CONTACT_DEL.Enabled = False
            If FPS_CONTACT_Sheet1.RowCount = 0 Then
                If CTXMNU_CONTACT_NEW.Visible Then CTXMNU_CONTACT_NEW.Enabled = True
            End If
            ' The customer is flagged as changed only if at least one row was actually removed.
            If ECs.Count > 0 Then
                Changement = True
            End If
        End If
    End Sub
    '******************************************************************************
    'Cette procedure permet de reinitialiser la liste des contacts
    '******************************************************************************
    Private Sub CTXMNU_CONTACT_DISPLAYALL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_CONTACT_DISPLAYALL.Click

        'Verification changements
        If ChangementContact Or ChangementCoordPrinc Or ChangementCoordFact Or ChangementCoordLiv Then
            ' If any contact or address changes are pending, No abandons the refresh. Yes saves
            ' first, and a failed save also abandons it, so unsaved edits are not overwritten by
            ' the reload.
            If MessageBox.Show(ressource.GetString("Question_SaveChanges"), ressource.GetString("Title_Customer"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
                Exit Sub
            ElseIf Not EnregistreCustomer(True) Then
                Exit Sub
            End If
        End If

        'Reinitialisation de la grille
        Module1.VideSpreadFiltre(FPS_CONTACT_FILTRE_Sheet1)

        'Mise a jour suite à un enregistrement
        AfficheInfosContact(True)

    End Sub

    '******************************************************************************
    'Cette procedure permet de lancer l'ouverture
    '******************************************************************************
    Private Sub FPS_CONTACT_CellDoubleClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_CONTACT.CellDoubleClick
        ' A double-click goes through the view handler, so the mode rules there decide whether the
        ' contact opens read-only or for editing.
        CTXMNU_CONTACT_VIEW_Click(sender, e)
    End Sub
    '******************************************************************************
    'Cette procedure permet de selectionner une ligne avec le bouton droit
    '******************************************************************************
    Private Sub FPS_CONTACT_CellClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_CONTACT.CellClick
        'Si l'utilisateur clique avec le bouton droit sur la grille
        If e.Button = MouseButtons.Right And Not e.ColumnHeader Then
            'Si il n'y a pas de ligne selectionnee
            If Not FPS_CONTACT_Sheet1.IsSelected(e.Row, -1) Then
                ' A right-click on a row outside the current selection replaces the selection with
                ' that whole row and makes it the active row. This makes the context-menu actions,
                ' which read the active row and the selections, act on the clicked row.
                FPS_CONTACT_Sheet1.ClearSelection()
                FPS_CONTACT_Sheet1.ActiveRowIndex = e.Row
                FPS_CONTACT_Sheet1.AddSelection(e.Row, -1, 1, -1)
                ' Calls the selection handler directly with the new selection, so menu states
                ' match the row that was just selected by code.
                FPS_CONTACT_SelectionChanged(sender, New FarPoint.Win.Spread.SelectionChangedEventArgs(e.View, FPS_CONTACT_Sheet1.GetSelection(0)))
            End If
        End If
    End Sub
    '******************************************************************************
    'Cette procedure permet d'activer / de desactiver les menus selon la selection
    '******************************************************************************
    Private Sub FPS_CONTACT_SelectionChanged(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles FPS_CONTACT.SelectionChanged
        ' nb is the total number of selected rows over all ranges. Example: two separate one-row
        ' ranges give nb = 2, which disables view.
        Dim nb As Integer = 0
        'On parcours toutes les zones selectionnees
        For y1 As Integer = 0 To FPS_CONTACT_Sheet1.GetSelections.GetUpperBound(0)
            'On ajoute la surface
            nb += FPS_CONTACT_Sheet1.GetSelections(y1).RowCount
        Next
        ' Menu items are only changed when visible. Consultation mode allows viewing a single row
        ' only; other modes also enable new and delete, whatever the row count.
        Select Case ModeOuverture
            Case SPM_Core.Module1.ModeOuverture.CONSULTATION
                'éléments communs au facture et aux contacts
                If nb = 1 Then
                    If CTXMNU_CONTACT_VIEW.Visible Then CTXMNU_CONTACT_VIEW.Enabled = True
                Else
                    If CTXMNU_CONTACT_VIEW.Visible Then CTXMNU_CONTACT_VIEW.Enabled = False
                End If
                'éléments propres aux contacts
                If CTXMNU_CONTACT_DEL.Visible Then CTXMNU_CONTACT_DEL.Enabled = False
                If CTXMNU_CONTACT_NEW.Visible Then CTXMNU_CONTACT_NEW.Enabled = False
            Case Else
                'éléments communs au facture et aux contacts
                If nb = 1 Then
                    If CTXMNU_CONTACT_VIEW.Visible Then CTXMNU_CONTACT_VIEW.Enabled = True
                Else
                    If CTXMNU_CONTACT_VIEW.Visible Then CTXMNU_CONTACT_VIEW.Enabled = False
                End If
                'éléments propres aux contacts
                If CTXMNU_CONTACT_NEW.Visible Then CTXMNU_CONTACT_NEW.Enabled = True
                If CTXMNU_CONTACT_DEL.Visible Then CTXMNU_CONTACT_DEL.Enabled = True
        End Select
    End Sub
    ''' <summary>
    ''' Keeps at most one contact marked as default and mirrors checkbox clicks into the customer's
    ''' contact objects, but only outside consultation mode.
    ''' </summary>
    Private Sub FPS_CONTACT_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles FPS_CONTACT.ButtonClicked
        If TypeOf e.EditingControl Is FarPoint.Win.FpCheckBox Then
            If ModeOuverture <> SPM_Core.Module1.ModeOuverture.CONSULTATION Then
                ' When the clicked box is now ticked, the first other ticked row is unticked, its
                ' contact's Defaut is cleared and marked Etat.Change, and the search stops.
                ' Example: row 0 is default and row 3 is clicked; row 0 is cleared and row 3
                ' becomes the default.
                If FPS_CONTACT_Sheet1.Cells(e.Row, e.Column).Value = True Then
                    For i1 As Integer = 0 To FPS_CONTACT_Sheet1.RowCount - 1
                        If i1 <> e.Row AndAlso FPS_CONTACT_Sheet1.Cells(i1, e.Column).Value = True Then
                            'Decoche toutes les cases autres que celle cliquee
                            FPS_CONTACT_Sheet1.Cells(i1, e.Column).Value = False
                            'Sauvegarde la case modifiee
                            Customer.Contact(FPS_CONTACT_Sheet1.Cells(i1, Constantes.FPS_COL_CUSTOMER_CONTACT_INDEX).Value).Defaut = False
                            EtatsContacts(FPS_CONTACT_Sheet1.Cells(i1, Constantes.FPS_COL_CUSTOMER_CONTACT_INDEX).Value) = Etat.Change
                            Exit For
                        End If
                    Next
                End If
                'Sauvegarde la case modifiee qui a ete cliquee
                Customer.Contact(FPS_CONTACT_Sheet1.Cells(e.Row, Constantes.FPS_COL_CUSTOMER_CONTACT_INDEX).Value).Defaut = Not Customer.Contact(FPS_CONTACT_Sheet1.Cells(e.Row, Constantes.FPS_COL_CUSTOMER_CONTACT_INDEX).Value).Defaut
                EtatsContacts(FPS_CONTACT_Sheet1.Cells(e.Row, Constantes.FPS_COL_CUSTOMER_CONTACT_INDEX).Value) = Etat.Change
                Changement = True
            End If
        End If
    End Sub
    '******************************************************************************
    'Cette procedure lance l'ouverture si l'utilisateur appuie sur entree
    '******************************************************************************
    Private Sub FPS_CONTACT_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FPS_CONTACT.KeyPress
        ' Enter on the grid acts like a double-click on the active row.
        If e.KeyChar = ControlChars.Cr Then
            CTXMNU_CONTACT_VIEW_Click(sender, e)
        End If
    End Sub
    '******************************************************************************
    'Cette procedure permet de gerer le scroll horizontal
    '******************************************************************************
    Private Sub FPS_CONTACT_LeftChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeftChangeEventArgs) Handles FPS_CONTACT.LeftChange
        ' Keeps the filter grid aligned with the contact grid by bringing the new leftmost column
        ' to the left edge of the other grid.
        FPS_CONTACT_FILTRE.ShowColumn(0, e.NewLeft, FarPoint.Win.Spread.HorizontalPosition.Left)
    End Sub
    Private Sub FPS_CONTACT_FILTRE_LeftChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeftChangeEventArgs) Handles FPS_CONTACT_FILTRE.LeftChange
        ' The reverse link: scrolling the filter grid scrolls the contact grid to the same
        ' leftmost column.
        FPS_CONTACT.ShowColumn(0, e.NewLeft, FarPoint.Win.Spread.HorizontalPosition.Left)
    End Sub
    '******************************************************************************
    'Cette procedure permet de lancer l'ouverture
    '******************************************************************************
    Private Sub CTXMNU_FORWARDAGENT_VIEW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_FORWARDAGENT_VIEW.Click
        ' Forward agents always open read-only here, whatever the customer form's mode. The record
        ' is identified by the forward-agent id column, not the index column.
        Dim FenetreTransitaire As New FRM_ForwardAgent
        FenetreTransitaire.Mode = ModeOuverture.CONSULTATION
        FenetreTransitaire.IDTiers = FPS_FORWARDAGENT_Sheet1.Cells(FPS_FORWARDAGENT_Sheet1.ActiveRowIndex, Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_IDFORWARDAGENT).Value
        FenetreTransitaire.MdiParent = Me.MdiParent
        FenetreTransitaire.FenetreParent = Me
        If FenetreTransitaire.open Then
            FenetresEnfants.Add(FenetreTransitaire)
        End If
    End Sub
    '******************************************************************************
    'Cette procedure permet de creer un nouveau transitaire
    '******************************************************************************
    Private Sub CTXMNU_FORWARDAGENT_NEW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_FORWARDAGENT_NEW.Click
        ' Same required-field check as for contacts. The new forward agent gets IDTiers 0, and the
        ' FRM_FORWARDAGENT_Closing handler is attached before the form is shown.
        InitErrorProvider()
        If VerifChampsObligatoires() Then
            Dim NewTransitaire As New FRM_ForwardAgent
            NewTransitaire.Mode = ModeOuverture.CREATION
            NewTransitaire.IDTiers = 0
            NewTransitaire.MdiParent = Me.MdiParent
            NewTransitaire.FenetreParent = Me
            AddHandler NewTransitaire.Closing, AddressOf Me.FRM_FORWARDAGENT_Closing
            NewTransitaire.Show()
            FenetresEnfants.Add(NewTransitaire)
        End If
    End Sub
    '******************************************************************************
    'Cette procedure permet de modifier un transitaire
    '******************************************************************************
    Private Sub CTXMNU_FORWARDAGENT_MODIFY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        InitErrorProvider()
        If VerifChampsObligatoires() Then
            Dim FenetreTransitaire As New FRM_ForwardAgent
            FenetreTransitaire.Mode = ModeOuverture.MODIFICATION
            ' Modification passes both the forward agent's own id and its index in the customer's
            ' list, so the child form can update the right entry in Customer.Transitaires.
            FenetreTransitaire.IDTiers = FPS_FORWARDAGENT_Sheet1.Cells(FPS_FORWARDAGENT_Sheet1.ActiveRowIndex, Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_IDFORWARDAGENT).Value
            FenetreTransitaire.IndexTransitaire = FPS_FORWARDAGENT_Sheet1.Cells(FPS_FORWARDAGENT_Sheet1.ActiveRowIndex, Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_INDEX).Value
            FenetreTransitaire.MdiParent = Me.MdiParent
            FenetreTransitaire.FenetreParent = Me
            AddHandler FenetreTransitaire.Closing, AddressOf Me.FRM_FORWARDAGENT_Closing
            If FenetreTransitaire.open Then
                FenetresEnfants.Add(FenetreTransitaire)
            End If
        End If
    End Sub
    '******************************************************************************
    'Cette procedure permet de retirer un ou plusieurs transitaires
    '******************************************************************************
    Private Sub CTXMNU_FORWARDAGENT_REMOVE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_FORWARDAGENT_REMOVE.Click
        ' Counts selected rows across all ranges, as in the contact delete, to pick the plural or
        ' single question.
        Dim message As String
        Dim ECs As System.Collections.ArrayList
        Dim Compteur As Integer = 0
        For y1 As Integer = 0 To FPS_FORWARDAGENT_Sheet1.GetSelections.GetUpperBound(0)
            Compteur += FPS_FORWARDAGENT_Sheet1.GetSelection(y1).RowCount
        Next
        If Compteur > 1 Then
            message = ressource.GetString("Question_RemoveSelectedItems")
        Else
            ' For zero or one selected row, the question shows the active row's forward-agent
            ' name.
            message = ressource.GetString("Question_RemoveForwardAgent") & " " & FPS_FORWARDAGENT_Sheet1.Cells(FPS_FORWARDAGENT_Sheet1.ActiveRowIndex, Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_NAME).Value & " ?"
        End If
        If (MessageBox.Show(message, ressource.GetString("Title_ForwardAgent"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes) Then
            ECs = New System.Collections.ArrayList
            ' With no selection range, the confirmed active row is the one to remove.
            If Compteur = 0 AndAlso FPS_FORWARDAGENT_Sheet1.ActiveRowIndex >= 0 Then
                ' With no selection range, the whole active row is selected so the confirmed
                ' forward agent is the one removed.
                FPS_FORWARDAGENT_Sheet1.AddSelection(FPS_FORWARDAGENT_Sheet1.ActiveRowIndex, -1, 1, -1)
            End If
            For y1 As Integer = 0 To CType(FPS_FORWARDAGENT_Sheet1.GetSelections.Length, Integer) - 1
                ' Each selected row is detached from the customer through SupprimerTransitaire
                ' with its index value, and its row number is saved for grid removal.
                For y2 As Integer = FPS_FORWARDAGENT_Sheet1.GetSelection(y1).Row To FPS_FORWARDAGENT_Sheet1.GetSelection(y1).Row + FPS_FORWARDAGENT_Sheet1.GetSelection(y1).RowCount - 1
                    SupprimerTransitaire(FPS_FORWARDAGENT_Sheet1.Cells(y2, Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_INDEX).Value)
                    ECs.Add(y2)
                Next
            Next
            'Suppression de la grille
            ECs.Sort()
            For y1 As Integer = ECs.Count - 1 To 0 Step -1
                ' Removes one row at a time from the highest number down, so earlier removals do
                ' not shift the rows still to be removed.
                FPS_FORWARDAGENT_Sheet1.Rows.Remove(ECs(y1), 1)
            Next
            FPS_FORWARDAGENT_Sheet1.ClearSelection()
            If CTXMNU_FORWARDAGENT_VIEW.Visible Then CTXMNU_FORWARDAGENT_VIEW.Enabled = False
            If CTXMNU_FORWARDAGENT_REMOVE.Visible Then CTXMNU_FORWARDAGENT_REMOVE.Enabled = False
            ' Unlike the contact delete, Changement is set here whenever the user confirms, even
            ' if no row was removed.
            Changement = True
            If FPS_FORWARDAGENT_Sheet1.RowCount = 0 Then
                If CTXMNU_FORWARDAGENT_NEW.Visible Then CTXMNU_FORWARDAGENT_NEW.Enabled = True
            End If
        End If
    End Sub
    '******************************************************************************
    'Cette procedure permet d'afficher la liste des transitaires a associer
    '******************************************************************************
    Private Sub CTXMNU_FORWARDAGENT_ADD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_FORWARDAGENT_ADD.Click

        'Initialisation des variables
        Dim ValeursRetournees As FRM_Liste.ListeTransitairesTiers

        'Verification changements
        If ChangementTrans Then
            ' Pending forward-agent changes must be saved, or the action is abandoned, before the
            ' list opens. A failed save also stops it.
            If MessageBox.Show(ressource.GetString("Question_SaveChanges"), ressource.GetString("Title_Customer"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
                Exit Sub
            ElseIf Not EnregistreCustomer(True) Then
                Exit Sub
            End If
        End If

        'Etape 2 : Ouverture de la liste avec remplir la collection de tous les transitaires non associes a ce tiers
        ValeursRetournees.IDTiers = Customer.IDTiers

        'Ouverture de la fenetre d'affichage
        Dim ListeContacts As New SPM.FRM_Liste(ValeursRetournees, True, FarPoint.Win.Spread.OperationMode.ExtendedSelect, True, Nothing, True, -1, True, False, False)
        ListeContacts.MdiParent = Me.MdiParent
        ListeContacts.FenetreParent = Me
        ' The FRM_LISTE_Closing handler is attached before opening, so it runs when the list
        ' closes. The list is tracked as a child only if Open returns True.
        AddHandler ListeContacts.Closing, AddressOf Me.FRM_LISTE_Closing

        'Ouverture de la fenetre de liste
        Dim ok As Boolean
        ok = ListeContacts.Open
        If ok Then
            FenetresEnfants.Add(ListeContacts)
        End If

    End Sub
    '******************************************************************************
    'Cette procedure permet de reinitialiser la liste de tous les transitaires
    '******************************************************************************
    Private Sub CTXMNU_FORWARDAGENT_DISPLAYALL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_FORWARDAGENT_DISPLAYALL.Click

        'Verification changements
        If ChangementTrans Then
            ' Same guard as the add action: No or a failed save leaves the grid and its filter
            ' untouched.
            If MessageBox.Show(ressource.GetString("Question_SaveChanges"), ressource.GetString("Title_Customer"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
                Exit Sub
            ElseIf Not EnregistreCustomer(True) Then
                Exit Sub
            End If
        End If

        'Reinitialisation de la grille
        Module1.VideSpreadFiltre(FPS_FORWARDAGENT_FILTRE_Sheet1)

        'Mise a jour suite à un enregistrement
        AfficheInfosTrans(True)

    End Sub
    '******************************************************************************
    'Cette procedure permet de lancer l'ouverture
    '******************************************************************************
    Private Sub FPS_FORWARDAGENT_CellDoubleClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_FORWARDAGENT.CellDoubleClick
        ' A double-click always opens the forward agent read-only through the view handler.
        CTXMNU_FORWARDAGENT_VIEW_Click(sender, e)
    End Sub
    '******************************************************************************
    'Cette procedure permet de selectionner une ligne avec le bouton droit
    '******************************************************************************
    Private Sub FPS_FORWARDAGENT_CellClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_FORWARDAGENT.CellClick
        'Si l'utilisateur clique avec le bouton droit sur la grille
        If e.Button = MouseButtons.Right And Not e.ColumnHeader Then
            'Si il n'y a pas de ligne selectionnee
            If Not FPS_FORWARDAGENT_Sheet1.IsSelected(e.Row, -1) Then
                ' A right-click on an unselected row makes it the only selected row and the active
                ' row, then refreshes the menu states through the selection handler.
                FPS_FORWARDAGENT_Sheet1.ClearSelection()
                FPS_FORWARDAGENT_Sheet1.ActiveRowIndex = e.Row
                FPS_FORWARDAGENT_Sheet1.AddSelection(e.Row, -1, 1, -1)
                FPS_FORWARDAGENT_SelectionChanged(sender, New FarPoint.Win.Spread.SelectionChangedEventArgs(e.View, FPS_FORWARDAGENT_Sheet1.GetSelection(0)))
            End If
        End If
    End Sub
    '******************************************************************************
    'Cette procedure permet d'activer / de desactiver les menus selon la selection
    '******************************************************************************
    Private Sub FPS_FORWARDAGENT_SelectionChanged(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles FPS_FORWARDAGENT.SelectionChanged
        ' Sums the selected rows over all ranges. View is enabled only when exactly one row is
        ' selected.
        Dim nb As Integer = 0
        'On parcours toutes les zones selectionnees
        For y1 As Integer = 0 To FPS_FORWARDAGENT_Sheet1.GetSelections.GetUpperBound(0)
            'On ajoute la surface
            nb += FPS_FORWARDAGENT_Sheet1.GetSelections(y1).RowCount
        Next
        ' In consultation mode, new and remove are disabled. In every other mode both are enabled
        ' regardless of the selection size; only visible items are changed.
        Select Case ModeOuverture
            Case SPM_Core.Module1.ModeOuverture.CONSULTATION
                'éléments communs au facture et aux transitaires
                If nb = 1 Then
                    If CTXMNU_FORWARDAGENT_VIEW.Visible Then CTXMNU_FORWARDAGENT_VIEW.Enabled = True
                Else
                    If CTXMNU_FORWARDAGENT_VIEW.Visible Then CTXMNU_FORWARDAGENT_VIEW.Enabled = False
                End If
                'éléments propres aux transitaires
                If CTXMNU_FORWARDAGENT_REMOVE.Visible Then CTXMNU_FORWARDAGENT_REMOVE.Enabled = False
                If CTXMNU_FORWARDAGENT_NEW.Visible Then CTXMNU_FORWARDAGENT_NEW.Enabled = False
            Case Else
                'éléments communs au facture et aux transitaires
                If nb = 1 Then
                    If CTXMNU_FORWARDAGENT_VIEW.Visible Then CTXMNU_FORWARDAGENT_VIEW.Enabled = True
                Else
                    If CTXMNU_FORWARDAGENT_VIEW.Visible Then CTXMNU_FORWARDAGENT_VIEW.Enabled = False
                End If
                'éléments propres aux transitaires
                If CTXMNU_FORWARDAGENT_NEW.Visible Then CTXMNU_FORWARDAGENT_NEW.Enabled = True
                If CTXMNU_FORWARDAGENT_REMOVE.Visible Then CTXMNU_FORWARDAGENT_REMOVE.Enabled = True
        End Select
    End Sub
    '******************************************************************************
    'Cette procedure permet de gerer la case par defaut et d'ouvrir la fenetre 
    'des comptes pour le transitaire clique
    '******************************************************************************
    Private Sub FPS_FORWARDAGENT_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles FPS_FORWARDAGENT.ButtonClicked
        ' A checkbox click keeps a single default forward agent, as the contact grid does: the
        ' first other ticked row is unticked, its Defaut is cleared and it is marked Etat.Change.
        If TypeOf e.EditingControl Is FarPoint.Win.FpCheckBox Then
            If ModeOuverture <> SPM_Core.Module1.ModeOuverture.CONSULTATION Then
                If FPS_FORWARDAGENT_Sheet1.Cells(e.Row, e.Column).Value = True Then
                    For i1 As Integer = 0 To FPS_FORWARDAGENT_Sheet1.RowCount - 1
                        If i1 <> e.Row AndAlso FPS_FORWARDAGENT_Sheet1.Cells(i1, e.Column).Value = True Then
                            'Decoche toutes les cases autres que celle cliquee
                            FPS_FORWARDAGENT_Sheet1.Cells(i1, e.Column).Value = False
                            'Sauvegarde la case modifiee
                            Customer.Transitaires(FPS_FORWARDAGENT_Sheet1.Cells(i1, Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_INDEX).Value).Defaut = False
                            EtatsTransitaires(FPS_FORWARDAGENT_Sheet1.Cells(i1, Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_INDEX).Value) = Etat.Change
                            Exit For
                        End If
                    Next
                End If
                'Sauvegarde la case modifiee qui a ete cliquee
                Customer.Transitaires(FPS_FORWARDAGENT_Sheet1.Cells(e.Row, Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_INDEX).Value).Defaut = Not Customer.Transitaires(FPS_FORWARDAGENT_Sheet1.Cells(e.Row, Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_INDEX).Value).Defaut
                EtatsTransitaires(FPS_FORWARDAGENT_Sheet1.Cells(e.Row, Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_INDEX).Value) = Etat.Change
                Changement = True
            End If
        ElseIf TypeOf e.EditingControl Is FarPoint.Win.FpButton Then
            Dim FenetreComptes As New FRM_Account
            FenetreComptes.GetSetIDTransitaire = FPS_FORWARDAGENT_Sheet1.Cells(e.Row, Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_IDFORWARDAGENT).Value
            FenetreComptes.GetSetIndexTransitaire = FPS_FORWARDAGENT_Sheet1.Cells(e.Row, Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_INDEX).Value
            FenetreComptes.GetSetComptes = Customer.Transitaires(FPS_FORWARDAGENT_Sheet1.Cells(e.Row, Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_INDEX).Value).Comptes
            FenetreComptes.FenetreParent = Me
            FenetreComptes.MdiParent = Me.MdiParent
            FenetreComptes.Mode = ModeOuverture
            ' The FRM_Account_Closing handler is attached before opening, and the window is
            ' tracked only if open returns True.
            AddHandler FenetreComptes.Closing, AddressOf Me.FRM_Account_Closing
            If FenetreComptes.open Then
                FenetresEnfants.Add(FenetreComptes)
            End If
        End If
    End Sub
    '******************************************************************************
    'Cette procedure permet de lancer l'ouverture
    '******************************************************************************
    Private Sub FPS_FORWARDAGENT_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FPS_FORWARDAGENT.KeyPress
        ' Enter acts like a double-click and opens the active forward agent read-only.
        If e.KeyChar = ControlChars.Cr Then
            CTXMNU_FORWARDAGENT_VIEW_Click(sender, e)
        End If
    End Sub
    '******************************************************************************
    'Cette procedure permet de gerer le scroll horizontal
    '******************************************************************************
    Private Sub FPS_FORWARDAGENT_LeftChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeftChangeEventArgs) Handles FPS_FORWARDAGENT.LeftChange
        ' Keeps the forward-agent filter grid scrolled to the same leftmost column as the main
        ' grid.
        FPS_FORWARDAGENT_FILTRE.ShowColumn(0, e.NewLeft, FarPoint.Win.Spread.HorizontalPosition.Left)
    End Sub
    Private Sub FPS_FORWARDAGENT_FILTRE_LeftChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeftChangeEventArgs) Handles FPS_FORWARDAGENT_FILTRE.LeftChange
        ' The reverse link from the filter grid back to the forward-agent grid.
        FPS_FORWARDAGENT.ShowColumn(0, e.NewLeft, FarPoint.Win.Spread.HorizontalPosition.Left)
    End Sub
    '******************************************************************************
    'Cette procedure permet de lancer une sauvegarde lors de la modification d'une 
    'categorie
    '------------------------------------------------------------------------------
    'Historique:
    '------------------------------------------------------------------------------
    '13/12/2011
    '   *Modif:
    '       _Cosmetique
    '******************************************************************************
    Private Sub FPS_CATEGORY_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles FPS_CATEGORY.ButtonClicked
        ' Only checkbox clicks count. Clicks made while ChargementEnCours is True, during loading,
        ' are not recorded as user changes to the categories or to the customer.
        If TypeOf e.EditingControl Is FarPoint.Win.FpCheckBox Then
            If ChargementEnCours = False Then
                ChangementCategory = True
                Changement = True
            End If
        End If
    End Sub

End Class
