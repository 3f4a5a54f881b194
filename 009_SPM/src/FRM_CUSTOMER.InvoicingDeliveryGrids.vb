' Manages the invoicing and delivery address grids on the customer form and keeps them in step
' with the Customer.CoordFact and Customer.CoordLiv collections. Each grid row is tied to its
' collection entry through the value in its index column. Every edit marks that entry in
' EtatsCoordFact or EtatsCoordLiv as Etat.Change and raises the form's Changement flag.
' Context-menu items are enabled from the selected row count and ModeOuverture, and each data grid
' scrolls horizontally in step with its filter grid. Actions that reload or copy addresses first
' offer to save through EnregistreCustomer, and address or list windows they open are recorded in
' FenetresEnfants with this form as FenetreParent.
#Region "Imports"
Imports SPM_Core.Module1
Imports System.Windows.Forms
Imports SPM.SPM_Tools
Imports TalvoVia.Third
Imports SPM_Core
Imports SPMStatus_Library
#End Region

Partial Public Class FRM_CUSTOMER
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument

#Region "Menu facturation"
    ''' <summary>
    ''' When invoicing addresses have unsaved edits, answering No cancels the whole reload rather
    ''' than discarding the edits, and a failed save also stops here, so the grid is reloaded only
    ''' from a saved or unchanged state.
    ''' </summary>
    Private Sub CTXMNU_INVOICING_DISPLAYALL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_INVOICING_DISPLAYALL.Click
        If ChangementCoordFact Then
            If MessageBox.Show(ressource.GetString("Question_SaveChanges"),
                                   ressource.GetString("Title_Customer"),
                                   MessageBoxButtons.YesNo,
                                   MessageBoxIcon.Question,
                                   MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            If Not EnregistreCustomer(True) Then
                Exit Sub
            End If
        End If
        ' The invoicing filter sheet is emptied before AfficheInfosCoord is called with type "F",
        ' so any filter text typed earlier does not stay visible over the reloaded rows.
        VideSpreadFiltre(FPS_INVOICING_ADDRESS_FILTRE_Sheet1)
        AfficheInfosCoord("F"c, True)
    End Sub
#End Region

#Region "Grille de facturation"
    ''' <summary>
    ''' Double-click does the same thing as the View context-menu item.
    ''' </summary>
    Private Sub FPS_INVOICING_ADDRESS_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_INVOICING_ADDRESS.CellDoubleClick
        CTXMNU_INVOICING_VIEW_Click(sender, e)
    End Sub

    ''' <summary>
    ''' A right-click on a data row outside the current selection replaces the selection with that
    ''' whole row, so the context menu acts on the clicked row; a right-click inside an existing
    ''' multi-row selection keeps it.
    ''' </summary>
    Private Sub FPS_INVOICING_ADDRESS_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_INVOICING_ADDRESS.CellClick
        If e.Button = System.Windows.Forms.MouseButtons.Right And Not e.ColumnHeader Then
            If Not FPS_INVOICING_ADDRESS_Sheet1.IsSelected(e.Row, -1) Then
                FPS_INVOICING_ADDRESS_Sheet1.ClearSelection()
                FPS_INVOICING_ADDRESS_Sheet1.ActiveRowIndex = e.Row
                ' A column index of -1 with a column count of -1 selects the entire row.
                FPS_INVOICING_ADDRESS_Sheet1.AddSelection(e.Row, -1, 1, -1)
                ' The selection handler is called directly, so the menu items are enabled for the
                ' new single-row selection before the menu appears.
                FPS_INVOICING_ADDRESS_SelectionChanged(sender, New FarPoint.Win.Spread.SelectionChangedEventArgs(e.View,
                                                                       FPS_INVOICING_ADDRESS_Sheet1.GetSelection(0)))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Nb adds up the rows of every selection range, so two ranges of 2 and 3 rows give Nb = 5, and
    ''' View stays disabled because it is enabled only when Nb = 1.
    ''' </summary>
    Private Sub FPS_INVOICING_ADDRESS_SelectionChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles FPS_INVOICING_ADDRESS.SelectionChanged
        Dim Nb As Integer = 0
        For i As Integer = 0 To FPS_INVOICING_ADDRESS_Sheet1.GetSelections.GetUpperBound(0)
            Nb += FPS_INVOICING_ADDRESS_Sheet1.GetSelections(i).RowCount
        Next
        ' In Consultation mode New, Create-from and Delete are always disabled; in any other mode
        ' they are enabled whatever the selection, even with nothing selected. Items that are not
        ' Visible keep their current Enabled state.
        Select Case ModeOuverture
            Case ModeOuverture.Consultation
                If Nb = 1 Then
                    If CTXMNU_INVOICING_VIEW.Visible Then
                        CTXMNU_INVOICING_VIEW.Enabled = True
                    End If
                Else
                    If CTXMNU_INVOICING_VIEW.Visible Then
                        CTXMNU_INVOICING_VIEW.Enabled = False
                    End If
                End If
                If CTXMNU_INVOICING_DEL.Visible Then
                    CTXMNU_INVOICING_DEL.Enabled = False
                End If
                If CTXMNU_INVOICING_NEW.Visible Then
                    CTXMNU_INVOICING_NEW.Enabled = False
                End If
                If CTXMNU_INVOICING_CREATEFROM.Visible Then
                    CTXMNU_INVOICING_CREATEFROM.Enabled = False
                End If
            Case Else
                If Nb = 1 Then
                    If CTXMNU_INVOICING_VIEW.Visible Then
                        CTXMNU_INVOICING_VIEW.Enabled = True
                    End If
                Else
                    If CTXMNU_INVOICING_VIEW.Visible Then
                        CTXMNU_INVOICING_VIEW.Enabled = False
                    End If
                End If
                If CTXMNU_INVOICING_NEW.Visible Then
                    CTXMNU_INVOICING_NEW.Enabled = True
                End If
                If CTXMNU_INVOICING_CREATEFROM.Visible Then
                    CTXMNU_INVOICING_CREATEFROM.Enabled = True
                End If
                If CTXMNU_INVOICING_DEL.Visible Then
                    CTXMNU_INVOICING_DEL.Enabled = True
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Enforces a single default invoicing address. By the time this runs the clicked checkbox cell
    ''' already holds its new value, so True means the row has just been checked.
    ''' </summary>
    Private Sub FPS_INVOICING_ADDRESS_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles FPS_INVOICING_ADDRESS.ButtonClicked
        If TypeOf e.EditingControl Is FarPoint.Win.FpCheckBox Then
            If ModeOuverture <> ModeOuverture.Consultation Then
                With FPS_INVOICING_ADDRESS_Sheet1
                    If .Cells(e.Row, e.Column).Value = True Then
                        ' Only the first other checked row is cleared because of Exit For; this
                        ' keeps one default as long as at most one row was checked before the
                        ' click.
                        For i As Integer = 0 To .RowCount - 1
                            If i <> e.Row AndAlso .Cells(i, e.Column).Value = True Then
                                .Cells(i, e.Column).Value = False
                                ' The row's index-column value, not its position in the grid, is
                                ' the key into Customer.CoordFact and EtatsCoordFact.
                                Customer.CoordFact(.Cells(i, FPS_COL_CUSTOMER_INVOICING_INDEX).Value).Defaut = False
                                EtatsCoordFact(.Cells(i, FPS_COL_CUSTOMER_INVOICING_INDEX).Value) = Module1.Etat.Change
                                Exit For
                            End If
                        Next
                    End If
                    ' The model flag is toggled rather than copied from the cell, so it stays
                    ' equal to the checkbox only if the two agreed before the click.
                    Customer.CoordFact(.Cells(e.Row, FPS_COL_CUSTOMER_INVOICING_INDEX).Value).Defaut = Not Customer.CoordFact(.Cells(e.Row, FPS_COL_CUSTOMER_INVOICING_INDEX).Value).Defaut
                    EtatsCoordFact(.Cells(e.Row, FPS_COL_CUSTOMER_INVOICING_INDEX).Value) = Module1.Etat.Change
                    Changement = True
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the currency chosen in the active row's combo cell into that row's address. A cell
    ''' value of -1 (no choice) is stored as 0, so -1 becomes IDDevise = 0 and 3 stays 3.
    ''' </summary>
    Private Sub ComboSpreadInvoicingCurrency_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboSpreadInvoicingCurrency.SelectedIndexChanged
        With FPS_INVOICING_ADDRESS_Sheet1
            Dim Ligne As Integer = .ActiveRowIndex
            Dim Value As Integer = .Cells(Ligne, FPS_COL_CUSTOMER_INVOICING_CURRENCY).Value
            If Value = -1 Then Value = 0
            Customer.CoordFact(.Cells(Ligne, FPS_COL_CUSTOMER_INVOICING_INDEX).Value).IDDevise = Value
            EtatsCoordFact(.Cells(Ligne, FPS_COL_CUSTOMER_INVOICING_INDEX).Value) = Module1.Etat.Change
            Changement = True
        End With
    End Sub

    ''' <summary>
    ''' Works like the currency handler but writes IDTVA from the VAT column; -1 is also stored as
    ''' 0.
    ''' </summary>
    Private Sub ComboSpreadInvoicingVAT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboSpreadInvoicingVAT.SelectedIndexChanged
        With FPS_INVOICING_ADDRESS_Sheet1
            Dim Ligne As Integer = .ActiveRowIndex
            Dim Value As Integer = .Cells(Ligne, FPS_COL_CUSTOMER_INVOICING_VAT).Value
            If Value = -1 Then Value = 0
            Customer.CoordFact(.Cells(Ligne, FPS_COL_CUSTOMER_INVOICING_INDEX).Value).IDTVA = Value
            EtatsCoordFact(.Cells(Ligne, FPS_COL_CUSTOMER_INVOICING_INDEX).Value) = Etat.Change
            Changement = True
        End With
    End Sub

    ''' <summary>
    ''' Enter (character 13) opens the active row the same way a double-click does.
    ''' </summary>
    Private Sub FPS_INVOICING_ADDRESS_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FPS_INVOICING_ADDRESS.KeyPress
        If e.KeyChar = Chr(13) Then
            CTXMNU_INVOICING_VIEW_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' When the data grid scrolls sideways, the filter grid is scrolled to the same first visible
    ''' column so each filter cell stays above its data column.
    ''' </summary>
    Private Sub FPS_INVOICING_ADDRESS_LeftChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeftChangeEventArgs) Handles FPS_INVOICING_ADDRESS.LeftChange
        FPS_INVOICING_ADDRESS_FILTRE.ShowColumn(0, e.NewLeft, FarPoint.Win.Spread.HorizontalPosition.Left)
    End Sub

    ''' <summary>
    ''' Works in the other direction, so scrolling the filter grid also moves the data grid.
    ''' </summary>
    Private Sub FPS_INVOICING_ADDRESS_FILTRE_LeftChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeftChangeEventArgs) Handles FPS_INVOICING_ADDRESS_FILTRE.LeftChange
        FPS_INVOICING_ADDRESS.ShowColumn(0, e.NewLeft, FarPoint.Win.Spread.HorizontalPosition.Left)

    End Sub

    ''' <summary>
    ''' The address picker is built from Customer.IDTiers, so a customer that has never been saved
    ''' (IDTiers = 0), or one with pending changes to any of the three address kinds, must be saved
    ''' first; No or a failed save cancels.
    ''' </summary>
    Private Sub CTXMNU_INVOICING_CREATEFROM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_INVOICING_CREATEFROM.Click
        If ChangementCoordFact Or ChangementCoordLiv Or ChangementCoordPrinc Or Customer.IDTiers = 0 Then
            If MessageBox.Show(ressource.GetString("Question_SaveChanges"),
                                   ressource.GetString("Title_Customer"),
                                   MessageBoxButtons.YesNo,
                                   MessageBoxIcon.Question,
                                   MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            If Not EnregistreCustomer(True) Then
                Exit Sub
            End If
        End If
        ' Opens a single-select list of this customer's sites. The copy into the invoicing
        ' addresses happens in DuplicateAddressToInvoicing when the list closes, and the list is
        ' recorded as a child window only if Open returns True.
        Dim frm As New FRM_Liste(New FRM_Liste.ListeSitesTiers() With {.IDTiers = Customer.IDTiers}, True, FarPoint.Win.Spread.OperationMode.SingleSelect, True, Nothing, True, -1, True, False, False)
        frm.MdiParent = Me.MdiParent
        frm.FenetreParent = Me
        AddHandler frm.Closing, AddressOf DuplicateAddressToInvoicing
        If frm.Open Then FenetresEnfants.Add(frm)
    End Sub
#End Region

#Region "Menu livraison"
    ''' <summary>
    ''' View and Modify each hand off to the other based on opposite ModeOuverture checks, so they
    ''' cannot loop. In Consultation mode the address opens directly, and in any other mode View
    ''' goes to Modify.
    ''' </summary>
    Private Sub CTXMNU_DELIVERY_VIEW_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_DELIVERY_VIEW.Click
        If ModeOuverture <> ModeOuverture.Consultation Then
            CTXMNU_DELIVERY_MODIFY_Click(sender, e)
        Else
            ' The read-only window gets the active row's CoordLiv entry and its index value. No
            ' Closing handler is attached because nothing is written back.
            Dim frm As New FRM_Address(ModeOuverture,
                                       Customer.CoordLiv(FPS_DELIVERY_ADDRESS_Sheet1.Cells(FPS_DELIVERY_ADDRESS_Sheet1.ActiveRowIndex, FPS_COL_CUSTOMER_DELIVERY_INDEX).Value),
                                       FPS_DELIVERY_ADDRESS_Sheet1.Cells(FPS_DELIVERY_ADDRESS_Sheet1.ActiveRowIndex, FPS_COL_CUSTOMER_DELIVERY_INDEX).Value,
                                       TBX_CODE.Text & " - " & TBX_NAME.Text,
                                       False)
            frm.MdiParent = Me.MdiParent
            frm.FenetreParent = Me
            If frm.open Then
                FenetresEnfants.Add(frm)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The mandatory customer fields must pass VerifChampsObligatoires before a delivery address
    ''' can be created; InitErrorProvider resets the error markers first.
    ''' </summary>
    Private Sub CTXMNU_DELIVERY_NEW_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_DELIVERY_NEW.Click
        Call InitErrorProvider()
        If VerifChampsObligatoires() Then
            Dim coord As New TalvoVia.Third.CCoordonnees
            ' Type "L" marks the new coordinate record as a delivery address.
            coord.Type = "L"c

            ' -1 is passed where the other calls pass the row's index value. FRM_ADDRESS_Closing
            ' handles the result when the window closes.
            Dim frm As New FRM_Address(ModeOuverture.Creation, coord, -1, TBX_CODE.Text & " - " & TBX_NAME.Text, False)
            frm.MdiParent = Me.MdiParent
            frm.FenetreParent = Me
            AddHandler frm.Closing, AddressOf FRM_ADDRESS_Closing
            ' This window is opened with Show rather than Open, so it is always added to
            ' FenetresEnfants.
            frm.Show()
            FenetresEnfants.Add(frm)
        End If
    End Sub

    ''' <summary>
    ''' Has no Handles clause; in this code it is reached only through the View handler when the
    ''' form is editable.
    ''' </summary>
    Private Sub CTXMNU_DELIVERY_MODIFY_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If ModeOuverture = ModeOuverture.Consultation Then
            CTXMNU_DELIVERY_VIEW_Click(sender, e)
        Else
            Call InitErrorProvider()
            If VerifChampsObligatoires() Then
                ' Edits the active row's existing CoordLiv entry in place, and FRM_ADDRESS_Closing
                ' picks up the result.
                Dim frm As New FRM_Address(ModeOuverture.Modification,
                                           Customer.CoordLiv(FPS_DELIVERY_ADDRESS_Sheet1.Cells(FPS_DELIVERY_ADDRESS_Sheet1.ActiveRowIndex, FPS_COL_CUSTOMER_DELIVERY_INDEX).Value),
                                           FPS_DELIVERY_ADDRESS_Sheet1.Cells(FPS_DELIVERY_ADDRESS_Sheet1.ActiveRowIndex, FPS_COL_CUSTOMER_DELIVERY_INDEX).Value,
                                           TBX_CODE.Text & " - " & TBX_NAME.Text,
                                           False)
                frm.MdiParent = Me.MdiParent  ' on ouvre ds Interface
                frm.FenetreParent = Me
                AddHandler frm.Closing, AddressOf FRM_ADDRESS_Closing
                If frm.open Then
                    FenetresEnfants.Add(frm)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Nb adds up the rows of all selection ranges. With more than one row a generic question is
    ''' asked; otherwise the active row's address name is quoted, which is the clicked row after a
    ''' right-click.
    ''' </summary>
    Private Sub CTXMNU_DELIVERY_DEL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_DELIVERY_DEL.Click
        Dim i As Integer
        Dim msg As String
        Dim Nb As Integer = 0
        For i = 0 To FPS_DELIVERY_ADDRESS_Sheet1.GetSelections.GetUpperBound(0)
            Nb += FPS_DELIVERY_ADDRESS_Sheet1.GetSelection(i).RowCount
        Next
        If Nb > 1 Then
            msg = ressource.GetString("Question_DeleteSelectedItems")
        Else
            msg = ressource.GetString("Question_DeleteAddress") & " " & FPS_DELIVERY_ADDRESS_Sheet1.Cells(FPS_DELIVERY_ADDRESS_Sheet1.ActiveRowIndex, FPS_COL_CUSTOMER_DELIVERY_NAME).Value & " ?"
        End If
        ' Button2 makes No the default answer, so pressing Enter does not delete.
        If MessageBox.Show(msg,
                               ressource.GetString("Title_Address"),
                               MessageBoxButtons.YesNo,
                               MessageBoxIcon.Question,
                               MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            Dim indexes As New ArrayList
            Dim row2 As Integer
            ' For each selected row, the address is removed from the model through its index
            ' value, its grid position is recorded, and any contact whose site cell holds the same
            ' name text has that cell cleared.
            For i = 0 To FPS_DELIVERY_ADDRESS_Sheet1.GetSelections.Length - 1
                Dim startRow As Integer = FPS_DELIVERY_ADDRESS_Sheet1.GetSelection(i).Row
                Dim endRow As Integer = FPS_DELIVERY_ADDRESS_Sheet1.GetSelection(i).Row + FPS_DELIVERY_ADDRESS_Sheet1.GetSelection(i).RowCount - 1
                For j As Integer = startRow To endRow
                    SupprimerCoordLiv(FPS_DELIVERY_ADDRESS_Sheet1.Cells(j, FPS_COL_CUSTOMER_DELIVERY_INDEX).Value)
                    indexes.Add(j)
                    For row2 = 0 To FPS_CONTACT_Sheet1.RowCount - 1
                        ' Contacts are matched by the displayed address name, not by an id, so
                        ' every contact whose site text equals that name is cleared.
                        If FPS_CONTACT_Sheet1.Cells(row2, FPS_COL_CUSTOMER_CONTACT_SITE).Value = FPS_DELIVERY_ADDRESS_Sheet1.Cells(j, FPS_COL_CUSTOMER_DELIVERY_NAME).Value Then
                            FPS_CONTACT_Sheet1.Cells(row2, FPS_COL_CUSTOMER_CONTACT_SITE).Value = ""
                        End If
                    Next
                Next
            Next
            ' Rows are removed from the highest position down so earlier removals do not shift
            ' later ones. With rows 2 and 5 selected, row 5 is removed first; removing row 2 first
            ' would move the old row 5 to position 4.
            indexes.Sort()
            For i = indexes.Count - 1 To 0 Step -1
                FPS_DELIVERY_ADDRESS_Sheet1.Rows(CInt(indexes(i))).Remove()
            Next

            FPS_DELIVERY_ADDRESS_Sheet1.ClearSelection()
            If CTXMNU_DELIVERY_VIEW.Visible Then
                CTXMNU_DELIVERY_VIEW.Enabled = False
            End If
            If CTXMNU_DELIVERY_DEL.Visible Then
                CTXMNU_DELIVERY_DEL.Enabled = False
            End If
            ' New is re-enabled only when the grid is empty; View and Delete stay disabled until a
            ' new selection change.
            If FPS_DELIVERY_ADDRESS_Sheet1.RowCount = 0 Then
                If CTXMNU_DELIVERY_NEW.Visible Then
                    CTXMNU_DELIVERY_NEW.Enabled = True
                End If
            End If

            ' Changement is raised only if at least one row was actually removed.
            If indexes.Count > 0 Then
                Changement = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Follows the same save-or-cancel rule as the invoicing Display all action, but checks only
    ''' the delivery change flag and reloads type "L".
    ''' </summary>
    Private Sub CTXMNU_DELIVERY_DISPLAYALL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_DELIVERY_DISPLAYALL.Click
        If ChangementCoordLiv Then
            If MessageBox.Show(ressource.GetString("Question_SaveChanges"),
                                   ressource.GetString("Title_Customer"),
                                   MessageBoxButtons.YesNo,
                                   MessageBoxIcon.Question,
                                   MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            If Not EnregistreCustomer(True) Then
                Exit Sub
            End If
        End If
        VideSpreadFiltre(FPS_DELIVERY_ADDRESS_FILTRE_Sheet1)
        AfficheInfosCoord("L"c, True)

    End Sub
#End Region

#Region "Spread livraison"
    ''' <summary>
    ''' Double-click goes through View, which opens the address read-only or for editing depending
    ''' on ModeOuverture.
    ''' </summary>
    Private Sub FPS_DELIVERY_ADDRESS_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_DELIVERY_ADDRESS.CellDoubleClick
        CTXMNU_DELIVERY_VIEW_Click(sender, e)

    End Sub

    ''' <summary>
    ''' Right-click selection works the same way as on the invoicing grid, selecting the whole
    ''' clicked row and updating the delivery menu at once.
    ''' </summary>
    Private Sub FPS_DELIVERY_ADDRESS_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_DELIVERY_ADDRESS.CellClick
        If e.Button = System.Windows.Forms.MouseButtons.Right And Not e.ColumnHeader Then
            If Not FPS_DELIVERY_ADDRESS_Sheet1.IsSelected(e.Row, -1) Then
                FPS_DELIVERY_ADDRESS_Sheet1.ClearSelection()
                FPS_DELIVERY_ADDRESS_Sheet1.ActiveRowIndex = e.Row
                FPS_DELIVERY_ADDRESS_Sheet1.AddSelection(e.Row, -1, 1, -1)
                FPS_DELIVERY_ADDRESS_SelectionChanged(sender, New FarPoint.Win.Spread.SelectionChangedEventArgs(e.View,
                                                                       FPS_DELIVERY_ADDRESS_Sheet1.GetSelection(0)))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies the same menu rules as the invoicing grid to the delivery items: View needs exactly
    ''' one selected row, and the editing items depend only on ModeOuverture.
    ''' </summary>
    Private Sub FPS_DELIVERY_ADDRESS_SelectionChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles FPS_DELIVERY_ADDRESS.SelectionChanged
        Dim Nb As Integer = 0
        For i As Integer = 0 To FPS_DELIVERY_ADDRESS_Sheet1.GetSelections.GetUpperBound(0)
            Nb += FPS_DELIVERY_ADDRESS_Sheet1.GetSelections(i).RowCount
        Next
        Select Case ModeOuverture
            Case ModeOuverture.Consultation
                If Nb = 1 Then
                    If CTXMNU_DELIVERY_VIEW.Visible Then
                        CTXMNU_DELIVERY_VIEW.Enabled = True
                    End If
                Else
                    If CTXMNU_DELIVERY_VIEW.Visible Then
                        CTXMNU_DELIVERY_VIEW.Enabled = False
                    End If
                End If
                If CTXMNU_DELIVERY_DEL.Visible Then
                    CTXMNU_DELIVERY_DEL.Enabled = False
                End If
                If CTXMNU_DELIVERY_NEW.Visible Then
                    CTXMNU_DELIVERY_NEW.Enabled = False
                End If
                If CTXMNU_DELIVERY_CREATEFROM.Visible Then
                    CTXMNU_DELIVERY_CREATEFROM.Enabled = False
                End If
            Case Else
                If Nb = 1 Then
                    If CTXMNU_DELIVERY_VIEW.Visible Then
                        CTXMNU_DELIVERY_VIEW.Enabled = True
                    End If
                Else
                    If CTXMNU_DELIVERY_VIEW.Visible Then
                        CTXMNU_DELIVERY_VIEW.Enabled = False
                    End If
                End If
                If CTXMNU_DELIVERY_NEW.Visible Then
                    CTXMNU_DELIVERY_NEW.Enabled = True
                End If
                If CTXMNU_DELIVERY_CREATEFROM.Visible Then
                    CTXMNU_DELIVERY_CREATEFROM.Enabled = True
                End If
                If CTXMNU_DELIVERY_DEL.Visible Then
                    CTXMNU_DELIVERY_DEL.Enabled = True
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Keeps a single default delivery address. The clicked cell already holds its new value, and
    ''' the row's index value is the key into CoordLiv and EtatsCoordLiv.
    ''' </summary>
    Private Sub FPS_DELIVERY_ADDRESS_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles FPS_DELIVERY_ADDRESS.ButtonClicked
        If TypeOf e.EditingControl Is FarPoint.Win.FpCheckBox Then
            If ModeOuverture <> ModeOuverture.Consultation Then
                With FPS_DELIVERY_ADDRESS_Sheet1
                    If .Cells(e.Row, e.Column).Value = True Then
                        For i As Integer = 0 To .RowCount - 1
                            If i <> e.Row AndAlso .Cells(i, e.Column).Value = True Then
                                .Cells(i, e.Column).Value = False
                                Customer.CoordLiv(.Cells(i, FPS_COL_CUSTOMER_DELIVERY_INDEX).Value).Defaut = False
                                EtatsCoordLiv(.Cells(i, FPS_COL_CUSTOMER_DELIVERY_INDEX).Value) = Module1.Etat.Change
                                Exit For
                            End If
                        Next
                    End If
                    ' Toggling Defaut instead of copying the cell relies on the model and the
                    ' checkbox agreeing before the click.
                    Customer.CoordLiv(.Cells(e.Row, FPS_COL_CUSTOMER_DELIVERY_INDEX).Value).Defaut = Not Customer.CoordLiv(.Cells(e.Row, FPS_COL_CUSTOMER_DELIVERY_INDEX).Value).Defaut
                    EtatsCoordLiv(.Cells(e.Row, FPS_COL_CUSTOMER_DELIVERY_INDEX).Value) = Module1.Etat.Change

                    Changement = True
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' Stores the active row's delivery currency, mapping a cell value of -1 to IDDevise = 0.
    ''' </summary>
    Private Sub ComboSpreadDeliveryCurrency_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboSpreadDeliveryCurrency.SelectedIndexChanged
        With FPS_DELIVERY_ADDRESS_Sheet1
            Dim Ligne As Integer = .ActiveRowIndex
            Dim Value As Integer = .Cells(Ligne, FPS_COL_CUSTOMER_DELIVERY_CURRENCY).Value
            If Value = -1 Then Value = 0
            Customer.CoordLiv(.Cells(Ligne, FPS_COL_CUSTOMER_DELIVERY_INDEX).Value).IDDevise = Value
            EtatsCoordLiv(.Cells(Ligne, FPS_COL_CUSTOMER_DELIVERY_INDEX).Value) = Module1.Etat.Change

            Changement = True
        End With
    End Sub

    ''' <summary>
    ''' Stores the active row's delivery VAT, mapping a cell value of -1 to IDTVA = 0.
    ''' </summary>
    Private Sub ComboSpreadDeliveryVAT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboSpreadDeliveryVAT.SelectedIndexChanged
        With FPS_DELIVERY_ADDRESS_Sheet1
            Dim Ligne As Integer = .ActiveRowIndex
            Dim Value As Integer = .Cells(Ligne, FPS_COL_CUSTOMER_DELIVERY_VAT).Value
            If Value = -1 Then Value = 0
            Customer.CoordLiv(.Cells(Ligne, FPS_COL_CUSTOMER_DELIVERY_INDEX).Value).IDTVA = Value
            EtatsCoordLiv(.Cells(Ligne, FPS_COL_CUSTOMER_DELIVERY_INDEX).Value) = Module1.Etat.Change

            Changement = True
        End With
    End Sub
#End Region

#Region "Filtre livraison"
    ''' <summary>
    ''' Enter opens the active delivery row through View, as a double-click does.
    ''' </summary>
    Private Sub FPS_DELIVERY_ADDRESS_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FPS_DELIVERY_ADDRESS.KeyPress
        If e.KeyChar = Chr(13) Then
            CTXMNU_DELIVERY_VIEW_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Keeps the delivery filter grid's first visible column equal to the data grid's after a
    ''' horizontal scroll.
    ''' </summary>
    Private Sub FPS_DELIVERY_ADDRESS_LeftChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeftChangeEventArgs) Handles FPS_DELIVERY_ADDRESS.LeftChange
        FPS_DELIVERY_ADDRESS_FILTRE.ShowColumn(0, e.NewLeft, FarPoint.Win.Spread.HorizontalPosition.Left)
    End Sub

    Private Sub FPS_DELIVERY_ADDRESS_FILTRE_LeftChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeftChangeEventArgs) Handles FPS_DELIVERY_ADDRESS_FILTRE.LeftChange
        FPS_DELIVERY_ADDRESS.ShowColumn(0, e.NewLeft, FarPoint.Win.Spread.HorizontalPosition.Left)
    End Sub

    ''' <summary>
    ''' Requires a saved customer (IDTiers other than 0) and no pending address changes before
    ''' listing the customer's sites; DuplicateAddressToDelivery copies the chosen site when the
    ''' list closes.
    ''' </summary>
    Private Sub CTXMNU_DELIVERY_CREATEFROM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_DELIVERY_CREATEFROM.Click
        If ChangementCoordFact Or ChangementCoordLiv Or ChangementCoordPrinc Or Customer.IDTiers = 0 Then
            If MessageBox.Show(ressource.GetString("Question_SaveChanges"),
                                   ressource.GetString("Title_Customer"),
                                   MessageBoxButtons.YesNo,
                                   MessageBoxIcon.Question,
                                   MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            If Not EnregistreCustomer(True) Then
                Exit Sub
            End If
        End If
        Dim frm As New FRM_Liste(New FRM_Liste.ListeSitesTiers() With {.IDTiers = Customer.IDTiers}, True, FarPoint.Win.Spread.OperationMode.SingleSelect, True, Nothing, True, -1, True, False, False)
        frm.MdiParent = Me.MdiParent
        frm.FenetreParent = Me
        AddHandler frm.Closing, AddressOf DuplicateAddressToDelivery
        If frm.Open Then FenetresEnfants.Add(frm)
    End Sub
#End Region


End Class
