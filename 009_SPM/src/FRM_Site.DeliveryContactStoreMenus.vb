' Drives the delivery-address, contact and store grids of the site form. Right-clicks, selection
' changes and the opening mode decide which context-menu items are enabled. Checkbox clicks and
' combo edits write into the matching entry of the CSite collections, found through each row's
' index column. They then mark that entry's state as Etat.Change and raise the change flags. Menu
' actions open child forms, list pickers or the contact, store and delivery forms, and those that
' write back get a Closing handler. Several actions first offer to save pending changes through
' EnregistreSite, and stop if the user declines or the save fails.
Imports SPM.Module1
Partial Public Class FRM_Site
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument

#Region "Attributs"

    ''' <summary>
    ''' These spreads are declared WithEvents, but the handlers in this file for them have no
    ''' Handles clause, so they run only once attached with AddHandler.
    ''' </summary>
    Private WithEvents FPS_CONTACT As FarPoint.Win.Spread.FpSpread
    Private WithEvents FPS_CONTACT_FILTRE As FarPoint.Win.Spread.FpSpread
    Private WithEvents FPS_DELIVERY_ADDRESS_FILTRE As FarPoint.Win.Spread.FpSpread
    Private WithEvents FPS_DELIVERY_ADDRESS As FarPoint.Win.Spread.FpSpread

#End Region

#Region "Form"

    ''' <summary>
    ''' A right-click on a row outside the current selection replaces the selection with that whole
    ''' row (column and column count -1 cover every column) and makes it active. A right-click on a
    ''' row already selected keeps a multi-row selection intact.
    ''' </summary>
    Private Sub FPS_DELIVERY_ADDRESS_CellClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Right And Not e.ColumnHeader Then
            If Not Me.FPS_DELIVERY_ADDRESS_Sheet1.IsSelected(e.Row, -1) Then
                Me.FPS_DELIVERY_ADDRESS_Sheet1.ClearSelection()
                Me.FPS_DELIVERY_ADDRESS_Sheet1.ActiveRowIndex = e.Row
                Me.FPS_DELIVERY_ADDRESS_Sheet1.AddSelection(e.Row, -1, 1, -1)

                ' The selection handler is called directly so that the menu item states match the
                ' new one-row selection.
                Me.FPS_DELIVERY_ADDRESS_SelectionChanged(sender, _
                                  New FarPoint.Win.Spread.SelectionChangedEventArgs(e.View, Me.FPS_DELIVERY_ADDRESS_Sheet1.GetSelection(0)))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sums RowCount over every selection range, so ranges of 2 and 3 rows give 5. View is enabled
    ''' only for exactly one row. Only visible items are touched, so hidden ones keep their Enabled
    ''' state.
    ''' </summary>
    Private Sub FPS_DELIVERY_ADDRESS_SelectionChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs)
        Dim SelectedRows As Integer = 0
        For i As Integer = 0 To Me.FPS_DELIVERY_ADDRESS_Sheet1.GetSelections.GetUpperBound(0)
            SelectedRows += Me.FPS_DELIVERY_ADDRESS_Sheet1.GetSelections(i).RowCount
        Next

        Select Case Me.ModeOuverture
            ' In consultation, New, Create-from and Delete are always disabled, whatever is
            ' selected.
            Case SPM_Core.Module1.ModeOuverture.Consultation
                If SelectedRows = 1 Then
                    If Me.CTXMNU_DELIVERY_VIEW.Visible Then Me.CTXMNU_DELIVERY_VIEW.Enabled = True
                Else
                    If Me.CTXMNU_DELIVERY_VIEW.Visible Then Me.CTXMNU_DELIVERY_VIEW.Enabled = False
                End If

                If Me.CTXMNU_DELIVERY_DEL.Visible Then Me.CTXMNU_DELIVERY_DEL.Enabled = False
                If Me.CTXMNU_DELIVERY_NEW.Visible Then Me.CTXMNU_DELIVERY_NEW.Enabled = False
                If Me.CTXMNU_DELIVERY_CREATEFROM.Visible Then Me.CTXMNU_DELIVERY_CREATEFROM.Enabled = False
            ' In any other mode, New, Create-from and Delete are enabled even when no row is
            ' selected.
            Case Else
                If SelectedRows = 1 Then
                    If Me.CTXMNU_DELIVERY_VIEW.Visible Then Me.CTXMNU_DELIVERY_VIEW.Enabled = True
                Else
                    If Me.CTXMNU_DELIVERY_VIEW.Visible Then Me.CTXMNU_DELIVERY_VIEW.Enabled = False
                End If

                If Me.CTXMNU_DELIVERY_NEW.Visible Then Me.CTXMNU_DELIVERY_NEW.Enabled = True
                If Me.CTXMNU_DELIVERY_CREATEFROM.Visible Then Me.CTXMNU_DELIVERY_CREATEFROM.Enabled = True
                If Me.CTXMNU_DELIVERY_DEL.Visible Then Me.CTXMNU_DELIVERY_DEL.Enabled = True

        End Select
    End Sub

    ''' <summary>
    ''' The checkbox column holds at most one default address. In consultation the click is ignored
    ''' and the model is left unchanged.
    ''' </summary>
    Private Sub FPS_DELIVERY_ADDRESS_ButtonClicked(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs)
        If TypeOf e.EditingControl Is FarPoint.Win.FpCheckBox Then
            If Me.ModeOuverture = SPM_Core.Module1.ModeOuverture.Consultation Then Exit Sub
            ' When the clicked cell now reads True, the first other ticked row is unticked in the
            ' grid and in CSite and marked changed. Exit For relies on there being at most one
            ' such row.
            If Me.FPS_DELIVERY_ADDRESS_Sheet1.Cells(e.Row, e.Column).Value = True Then
                For i = 0 To Me.FPS_DELIVERY_ADDRESS_Sheet1.RowCount - 1
                    If i <> e.Row AndAlso Me.FPS_DELIVERY_ADDRESS_Sheet1.Cells(i, e.Column).Value = True Then
                        Me.FPS_DELIVERY_ADDRESS_Sheet1.Cells(i, e.Column).Value = False
                        Me.CSite.CoordLiv(Me.FPS_DELIVERY_ADDRESS_Sheet1.Cells(i, Constantes.FPS_COL_SITE_DELIVERY_INDEX).Value).Defaut = False
                        Me.EtatsCoordLiv(Me.FPS_DELIVERY_ADDRESS_Sheet1.Cells(i, Constantes.FPS_COL_SITE_DELIVERY_INDEX).Value) = Etat.Change
                        Exit For
                    End If
                Next
            End If
            ' The model flag is toggled rather than copied from the cell, so it assumes cell and
            ' model were in step. Example: row 0 is default and row 2 is clicked: row 0 goes to
            ' False and row 2 goes from False to True. Unticking row 2 skips the loop and leaves
            ' no default.
            Me.CSite.CoordLiv(Me.FPS_DELIVERY_ADDRESS_Sheet1.Cells(e.Row, Constantes.FPS_COL_SITE_DELIVERY_INDEX).Value).Defaut = Not (Me.CSite.CoordLiv(Me.FPS_DELIVERY_ADDRESS_Sheet1.Cells(e.Row, Constantes.FPS_COL_SITE_DELIVERY_INDEX).Value).Defaut)
            Me.EtatsCoordLiv(Me.FPS_DELIVERY_ADDRESS_Sheet1.Cells(e.Row, Constantes.FPS_COL_SITE_DELIVERY_INDEX).Value) = Etat.Change
            ' ChangementCoordLiv feeds the save prompt in Create-from, and Changement marks the
            ' form as modified.
            Me.ChangementCoordLiv = True
            Me.Changement = True
        End If
    End Sub

    Private Sub ComboSpreadDeliveryCurrency_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboSpreadDeliveryCurrency.SelectedIndexChanged
        ' Works on the active row, so the combo edit must belong to that row.
        Dim ActiveRow As Integer = Me.FPS_DELIVERY_ADDRESS_Sheet1.ActiveRowIndex
        Dim selection As Integer = Me.FPS_DELIVERY_ADDRESS_Sheet1.Cells(ActiveRow, Constantes.FPS_COL_SITE_DELIVERY_CURRENCY).Value
        ' A cell value of -1 is stored as 0 in IDDevise.
        If selection = -1 Then selection = 0
        Me.CSite.CoordLiv(Me.FPS_DELIVERY_ADDRESS_Sheet1.Cells(ActiveRow, Constantes.FPS_COL_SITE_DELIVERY_INDEX).Value).IDDevise = selection
        Me.EtatsCoordLiv(Me.FPS_DELIVERY_ADDRESS_Sheet1.Cells(ActiveRow, Constantes.FPS_COL_SITE_DELIVERY_INDEX).Value) = Etat.Change
        Me.ChangementCoordLiv = True
        Me.Changement = True
    End Sub

    Private Sub ComboSpreadDeliveryVAT_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboSpreadDeliveryVAT.SelectedIndexChanged
        ' Same pattern as the currency combo, writing the VAT cell value into IDTVA, with -1
        ' stored as 0.
        Dim ActiveRow As Integer = Me.FPS_DELIVERY_ADDRESS_Sheet1.ActiveRowIndex
        Dim selection As Integer = Me.FPS_DELIVERY_ADDRESS_Sheet1.Cells(ActiveRow, Constantes.FPS_COL_SITE_DELIVERY_VAT).Value
        If selection = -1 Then selection = 0
        Me.CSite.CoordLiv(Me.FPS_DELIVERY_ADDRESS_Sheet1.Cells(ActiveRow, Constantes.FPS_COL_SITE_DELIVERY_INDEX).Value).IDTVA = selection
        Me.EtatsCoordLiv(Me.FPS_DELIVERY_ADDRESS_Sheet1.Cells(ActiveRow, Constantes.FPS_COL_SITE_DELIVERY_INDEX).Value) = Etat.Change
        Me.ChangementCoordLiv = True
        Me.Changement = True
    End Sub

    Private Sub FPS_DELIVERY_ADDRESS_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Enter (character 13) acts like the View menu item.
        If e.KeyChar = Microsoft.VisualBasic.Chr(13) Then CTXMNU_DELIVERY_VIEW_Click(sender, e)
    End Sub

    Private Sub FPS_DELIVERY_ADDRESS_LeftChange(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.LeftChangeEventArgs)
        ' Keeps the two paired spreads scrolled together: when one spread's leftmost column
        ' changes, the other shows that same column at its left edge.
        Me.FPS_DELIVERY_ADDRESS_FILTRE.ShowColumn(0, e.NewLeft, FarPoint.Win.Spread.HorizontalPosition.Left)
    End Sub

    Private Sub FPS_DELIVERY_ADDRESS_FILTRE_LeftChange(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.LeftChangeEventArgs)
        Me.FPS_DELIVERY_ADDRESS.ShowColumn(0, e.NewLeft, FarPoint.Win.Spread.HorizontalPosition.Left)
    End Sub

    Private Sub CTXMNU_DELIVERY_CREATEFROM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' A save is required when any of the three address change flags is set, or when the site's
        ' IDTiers is still 0. If the user answers No, nothing opens. If they answer Yes and
        ' EnregistreSite fails, nothing opens either.
        If Me.ChangementCoordFact Or Me.ChangementCoordLiv Or Me.ChangementCoordPrinc Or Me.CSite.IDTiers = 0 Then
            If System.Windows.Forms.MessageBox.Show(SPM.Module1.ressource.GetString("Question_SaveChanges"), SPM.Module1.ressource.GetString("Title_Site"), System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question, System.Windows.Forms.MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                Exit Sub
            Else
                If Not Me.EnregistreSite(True) Then Exit Sub
            End If
        End If

        ' The picker is limited to sites of the same third party.
        Dim p As New FRM_Liste.ListeSitesTiers
        p.IDTiers = Me.CSite.IDTiers

        ' The picker is single-select, so one source address is chosen.
        Dim f As New FRM_Liste(p, True, FarPoint.Win.Spread.OperationMode.SingleSelect, True, Nothing, True, -1, True, False, False)
        f.MdiParent = MdiParent
        f.FenetreParent = Me
        ' DuplicateAddressToDelivery runs when the picker closes. The picker is added to
        ' FenetresEnfants only when Open returns True.
        AddHandler f.Closing, AddressOf Me.DuplicateAddressToDelivery
        If f.Open Then Me.FenetresEnfants.Add(f)
    End Sub
#End Region

#Region "Contact"

    Private Sub CTXMNU_CONTACT_VIEW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_CONTACT_VIEW.Click
        ' Outside consultation, View becomes Modify, so the contact opens for editing.
        If Me.ModeOuverture <> SPM_Core.Module1.ModeOuverture.Consultation Then
            Me.CTXMNU_CONTACT_MODIFY_Click(sender, e)
            Exit Sub
        End If
        ' The contact is found in CSite through the active row's index column. The window caption
        ' is built from the code and name boxes.
        Dim f As New FRM_Contact(SPM_Core.Module1.ModeOuverture.Consultation, CSite.Contact(FPS_CONTACT_Sheet1.Cells(FPS_CONTACT_Sheet1.ActiveRowIndex, Constantes.FPS_COL_SITE_CONTACT_INDEX).Value), -1, Me.TBX_CODE.Text & " - " & Me.TBX_NAME.Text, False)
        f.MdiParent = Me.MdiParent
        f.FenetreParent = Me
        If f.open Then FenetresEnfants.Add(f)
    End Sub

    Private Sub CTXMNU_CONTACT_NEW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_CONTACT_NEW.Click
        ' In consultation, New falls back to viewing the active contact.
        If Me.ModeOuverture = SPM_Core.Module1.ModeOuverture.Consultation Then
            Me.CTXMNU_CONTACT_VIEW_Click(sender, e)
            Exit Sub
        End If

        ' The error provider is reset before mandatory fields are checked, so only current errors
        ' are shown.
        InitErrorProvider()
        If VerifChampsObligatoires() Then
            ' The new contact carries the site's IDTiers. FRM_CONTACT_Closing is attached for when
            ' the form closes.
            Dim p As New TalvoVia.Third.CContact
            p.IDTiers = CSite.IDTiers
            Dim f As New FRM_Contact(SPM_Core.Module1.ModeOuverture.Ajout, p, -1, Me.TBX_CODE.Text & " - " & Me.TBX_NAME.Text, False)
            f.MdiParent = Me.MdiParent
            f.FenetreParent = Me
            AddHandler f.Closing, AddressOf Me.FRM_CONTACT_Closing
            ' The form is shown with Show rather than Open, so it is always added to the child
            ' list.
            f.Show()
            FenetresEnfants.Add(f)
        End If
    End Sub

    Private Sub CTXMNU_CONTACT_MODIFY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        InitErrorProvider()
        If VerifChampsObligatoires() Then
            ' Both the contact object and its index are passed, and the same Closing handler as
            ' for New is attached.
            Dim f As New FRM_Contact(SPM_Core.Module1.ModeOuverture.Modification, CSite.Contact(Me.FPS_CONTACT_Sheet1.Cells(Me.FPS_CONTACT_Sheet1.ActiveRowIndex, Constantes.FPS_COL_SITE_CONTACT_INDEX).Value), Me.FPS_CONTACT_Sheet1.Cells(Me.FPS_CONTACT_Sheet1.ActiveRowIndex, Constantes.FPS_COL_SITE_CONTACT_INDEX).Value, Me.TBX_CODE.Text & " - " & Me.TBX_NAME.Text, False)
            f.MdiParent = Me.MdiParent
            f.FenetreParent = Me
            AddHandler f.Closing, AddressOf Me.FRM_CONTACT_Closing
            If f.open Then Me.FenetresEnfants.Add(f)
        End If
    End Sub

    Private Sub CTXMNU_CONTACT_DEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_CONTACT_DEL.Click
        ' The row count across selection ranges only chooses the prompt. With one row, the message
        ' names the active row's first and last name.
        Dim nbligne As Integer = 0
        For i = 0 To FPS_CONTACT_Sheet1.GetSelections.GetUpperBound(0)
            nbligne += FPS_CONTACT_Sheet1.GetSelection(i).RowCount
        Next
        Dim message As String
        If nbligne > 1 Then
            message = SPM.Module1.ressource.GetString("Question_DeleteSelectedItems")
        Else
            message = SPM.Module1.ressource.GetString("Question_DeleteContact") & " " & FPS_CONTACT_Sheet1.Cells(FPS_CONTACT_Sheet1.ActiveRowIndex, Constantes.FPS_COL_SITE_CONTACT_FIRSTNAME).Value & " " & FPS_CONTACT_Sheet1.Cells(FPS_CONTACT_Sheet1.ActiveRowIndex, Constantes.FPS_COL_SITE_CONTACT_LASTNAME).Value & " ?"
        End If
        ' No is the default button, so pressing Enter does not delete.
        If System.Windows.Forms.MessageBox.Show(message, SPM.Module1.ressource.GetString("Title_Contact"), System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question, System.Windows.Forms.MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            Dim c As New ArrayList
            For i As Integer = 0 To FPS_CONTACT_Sheet1.GetSelections.Length - 1
                ' Each selected row's contact is removed from the model through its index column,
                ' and the grid row number is kept for later.
                For j As Integer = FPS_CONTACT_Sheet1.GetSelection(i).Row To FPS_CONTACT_Sheet1.GetSelection(i).Row + FPS_CONTACT_Sheet1.GetSelection(i).RowCount - 1
                    SupprimerContact(Me.FPS_CONTACT_Sheet1.Cells(j, Constantes.FPS_COL_SITE_CONTACT_INDEX).Value)
                    c.Add(j)
                Next
            Next
            ' Rows are removed from the highest number down so earlier removals don't shift the
            ' rows still pending. With rows 1 and 3, row 3 goes first; removing row 1 first would
            ' move row 3 to 2.
            c.Sort()
            For i = c.Count - 1 To 0 Step -1
                Me.FPS_CONTACT_Sheet1.Rows(c(i)).Remove()
            Next

            ' After deletion nothing is selected, so View and Delete are disabled. New is
            ' re-enabled only when the grid is empty.
            Me.FPS_CONTACT_Sheet1.ClearSelection()

            If Me.CTXMNU_CONTACT_VIEW.Visible Then Me.CTXMNU_CONTACT_VIEW.Enabled = False
            If Me.CTXMNU_CONTACT_DEL.Visible Then Me.CTXMNU_CONTACT_DEL.Enabled = False
            If Me.FPS_CONTACT_Sheet1.RowCount = 0 Then
                If Me.CTXMNU_CONTACT_NEW.Visible Then Me.CTXMNU_CONTACT_NEW.Enabled = True
            End If
            ' Changement is set only when at least one row was removed.
            If Not c.Count = 0 Then Me.Changement = True
        End If
    End Sub

    Private Sub CTXMNU_CONTACT_DISPLAYALL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_CONTACT_DISPLAYALL.Click
        ' Pending contact or main-address changes must be saved before the filter row is cleared
        ' and AfficheInfosContact is called with True. Declining or a failed save leaves
        ' everything as it was.
        If Me.ChangementContact Or Me.ChangementCoordPrinc Then
            If System.Windows.Forms.MessageBox.Show(SPM.Module1.ressource.GetString("Question_SaveChanges"), SPM.Module1.ressource.GetString("Title_Site"), System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question, System.Windows.Forms.MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                Exit Sub
            Else
                If Not Me.EnregistreSite(True) Then Exit Sub
            End If
        End If
        SPM.Module1.VideSpreadFiltre(Me.FPS_CONTACT_FILTRE_Sheet1)
        AfficheInfosContact(True)
    End Sub

    Private Sub FPS_CONTACT_CellDoubleClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs)
        ' Double-click acts like the View menu item, which becomes Modify outside consultation.
        Me.CTXMNU_CONTACT_VIEW_Click(sender, e)
    End Sub

    Private Sub FPS_CONTACT_CellClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs)
        ' Same right-click selection rule as the delivery grid, applied to contacts.
        If e.Button = Windows.Forms.MouseButtons.Right And Not e.ColumnHeader Then
            If Not Me.FPS_CONTACT_Sheet1.IsSelected(e.Row, -1) Then
                Me.FPS_CONTACT_Sheet1.ClearSelection()
                Me.FPS_CONTACT_Sheet1.ActiveRowIndex = e.Row
                Me.FPS_CONTACT_Sheet1.AddSelection(e.Row, -1, 1, -1)

                Me.FPS_CONTACT_SelectionChanged(sender, _
                                  New FarPoint.Win.Spread.SelectionChangedEventArgs(e.View, Me.FPS_CONTACT_Sheet1.GetSelection(0)))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same rules as the delivery grid, except that the contact menu has no Create-from item.
    ''' </summary>
    Private Sub FPS_CONTACT_SelectionChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs)
        Dim SelectedRows As Integer = 0
        For i As Integer = 0 To Me.FPS_CONTACT_Sheet1.GetSelections.GetUpperBound(0)
            SelectedRows += Me.FPS_CONTACT_Sheet1.GetSelections(i).RowCount
        Next

        Select Case Me.ModeOuverture
            Case SPM_Core.Module1.ModeOuverture.Consultation
                If SelectedRows = 1 Then
                    If Me.CTXMNU_CONTACT_VIEW.Visible Then Me.CTXMNU_CONTACT_VIEW.Enabled = True
                Else
                    If Me.CTXMNU_CONTACT_VIEW.Visible Then Me.CTXMNU_CONTACT_VIEW.Enabled = False
                End If

                If Me.CTXMNU_CONTACT_DEL.Visible Then Me.CTXMNU_CONTACT_DEL.Enabled = False
                If Me.CTXMNU_CONTACT_NEW.Visible Then Me.CTXMNU_CONTACT_NEW.Enabled = False
            Case Else
                If SelectedRows = 1 Then
                    If Me.CTXMNU_CONTACT_VIEW.Visible Then Me.CTXMNU_CONTACT_VIEW.Enabled = True
                Else
                    If Me.CTXMNU_CONTACT_VIEW.Visible Then Me.CTXMNU_CONTACT_VIEW.Enabled = False
                End If

                If Me.CTXMNU_CONTACT_NEW.Visible Then Me.CTXMNU_CONTACT_NEW.Enabled = True
                If Me.CTXMNU_CONTACT_DEL.Visible Then Me.CTXMNU_CONTACT_DEL.Enabled = True
        End Select
    End Sub

    ''' <summary>
    ''' Keeps a single default contact, with the same toggle logic and assumptions as the delivery
    ''' checkbox. It sets ChangementContact, which Display-all checks before its save prompt.
    ''' </summary>
    Private Sub FPS_CONTACT_ButtonClicked(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs)
        If TypeOf e.EditingControl Is FarPoint.Win.FpCheckBox Then
            If Me.ModeOuverture = SPM_Core.Module1.ModeOuverture.Consultation Then Exit Sub
            If Me.FPS_CONTACT_Sheet1.Cells(e.Row, e.Column).Value = True Then
                For i = 0 To Me.FPS_CONTACT_Sheet1.RowCount - 1
                    If i <> e.Row AndAlso Me.FPS_CONTACT_Sheet1.Cells(i, e.Column).Value = True Then
                        Me.FPS_CONTACT_Sheet1.Cells(i, e.Column).Value = False
                        Me.CSite.Contact(Me.FPS_CONTACT_Sheet1.Cells(i, Constantes.FPS_COL_SITE_CONTACT_INDEX).Value).Defaut = False
                        Me.EtatsContacts(Me.FPS_CONTACT_Sheet1.Cells(i, Constantes.FPS_COL_SITE_CONTACT_INDEX).Value) = Etat.Change
                        Exit For
                    End If
                Next
            End If
            Me.CSite.Contact(Me.FPS_CONTACT_Sheet1.Cells(e.Row, Constantes.FPS_COL_SITE_CONTACT_INDEX).Value).Defaut = Not (Me.CSite.Contact(Me.FPS_CONTACT_Sheet1.Cells(e.Row, Constantes.FPS_COL_SITE_CONTACT_INDEX).Value).Defaut)
            Me.EtatsContacts(Me.FPS_CONTACT_Sheet1.Cells(e.Row, Constantes.FPS_COL_SITE_CONTACT_INDEX).Value) = Etat.Change
            Me.ChangementContact = True
            Me.Changement = True
        End If
    End Sub

    Private Sub FPS_CONTACT_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Enter opens the active contact through the View handler.
        If e.KeyChar = Chr(13) Then
            CTXMNU_CONTACT_VIEW_Click(sender, e)
        End If
    End Sub

    Private Sub FPS_CONTACT_LeftChange(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.LeftChangeEventArgs)
        ' Keeps the contact spread and its paired spread scrolled to the same leftmost column.
        Me.FPS_CONTACT_FILTRE.ShowColumn(0, e.NewLeft, FarPoint.Win.Spread.HorizontalPosition.Left)
    End Sub

    Private Sub FPS_CONTACT_FILTRE_LeftChange(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.LeftChangeEventArgs)
        Me.FPS_CONTACT.ShowColumn(0, e.NewLeft, FarPoint.Win.Spread.HorizontalPosition.Left)
    End Sub

#End Region

#Region "Stores"

    Private Sub CTXMNU_STORE_VIEW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_STORE_VIEW.Click
        ' IDTiers takes the store identifier from the active row's IDSTORE column. No Closing
        ' handler is attached and no mandatory-field check runs, since viewing writes nothing
        ' back.
        Dim f As New FRM_Store
        f.Mode = SPM_Core.Module1.ModeOuverture.Consultation
        f.IDTiers = FPS_STORES_Sheet1.Cells(FPS_STORES_Sheet1.ActiveRowIndex, Constantes.FPS_COL_SITE_STORE_IDSTORE).Value
        f.MdiParent = Me.MdiParent
        f.FenetreParent = Me
        If f.open Then FenetresEnfants.Add(f)
    End Sub

    Private Sub CTXMNU_STORE_MODIFY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        InitErrorProvider()
        If VerifChampsObligatoires() Then
            Dim f As New FRM_Store
            f.Mode = SPM_Core.Module1.ModeOuverture.Modification
            ' For editing, IndexDepot also gives the row's position in the site's store list.
            ' FRM_STORE_Closing is attached.
            f.IDTiers = FPS_STORES_Sheet1.Cells(FPS_STORES_Sheet1.ActiveRowIndex, Constantes.FPS_COL_SITE_STORE_IDSTORE).Value

            f.IndexDepot = FPS_STORES_Sheet1.Cells(FPS_STORES_Sheet1.ActiveRowIndex, Constantes.FPS_COL_SITE_STORE_INDEX).Value
            f.MdiParent = Me.MdiParent
            f.FenetreParent = Me
            AddHandler f.Closing, AddressOf Me.FRM_STORE_Closing
            If f.open Then FenetresEnfants.Add(f)
        End If
    End Sub

    Private Sub CTXMNU_STORE_NEW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_STORE_NEW.Click
        InitErrorProvider()
        If VerifChampsObligatoires() Then
            Dim f As New FRM_Store
            ' A new store starts with IDTiers 0 and IndexDepot -1. It is shown with Show, so it is
            ' always added to the child list.
            f.Mode = SPM_Core.Module1.ModeOuverture.Creation
            f.IDTiers = 0
            f.IndexDepot = -1
            f.MdiParent = Me.MdiParent
            f.FenetreParent = Me
            AddHandler f.Closing, AddressOf Me.FRM_STORE_Closing
            f.Show()
            FenetresEnfants.Add(f)
        End If
    End Sub

    Private Sub CTXMNU_STORE_ADD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_STORE_ADD.Click
        ' Pending store changes must be saved first. Declining or a failed save cancels the
        ' action.
        If ChangementDepot Then
            If System.Windows.Forms.MessageBox.Show(SPM.Module1.ressource.GetString("Question_SaveChanges"), SPM.Module1.ressource.GetString("Title_Site"), System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question, System.Windows.Forms.MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                Exit Sub
            Else
                If Not Me.EnregistreSite(True) Then Exit Sub
            End If
        End If
        Dim p As FRM_Liste.ListeDepotSite
        p.IDTiers = CSite.IDTiers
        ' The picker allows multiple selection and is limited to this site's third party.
        ' FRM_LISTE_STORE_Closing handles the chosen stores.
        Dim f As New FRM_Liste(p, True, FarPoint.Win.Spread.OperationMode.ExtendedSelect, True, Nothing, True, -1, True, False, False)
        f.MdiParent = Me.MdiParent
        f.FenetreParent = Me
        AddHandler f.Closing, AddressOf Me.FRM_LISTE_STORE_Closing
        If f.Open Then FenetresEnfants.Add(f)
    End Sub

#End Region

#Region "Menu contextuel"
    Private Sub mnu_store_link_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_store_link.Click

        ' Same save rule as Add.
        If ChangementDepot Then
            If System.Windows.Forms.MessageBox.Show(SPM.Module1.ressource.GetString("Question_SaveChanges"), SPM.Module1.ressource.GetString("Title_Site"), System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question, System.Windows.Forms.MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                Exit Sub
            Else
                If Not Me.EnregistreSite(True) Then Exit Sub
            End If
        End If
        Dim p As FRM_Liste.ListeDepotSite
        p.IDTiers = CSite.IDTiers
        Dim f As New FRM_Liste(p, True, FarPoint.Win.Spread.OperationMode.ExtendedSelect, True, Nothing, True, -1, True, False, False)
        ' Differs from Add only by setting allOutlet to True on the picker. It uses the same
        ' Closing handler.
        f.allOutlet = True
        f.MdiParent = Me.MdiParent
        f.FenetreParent = Me
        AddHandler f.Closing, AddressOf Me.FRM_LISTE_STORE_Closing
        If f.Open Then FenetresEnfants.Add(f)
    End Sub

#End Region

End Class
