' Manages the site form's store grid and import-licence grid, and its toolbar buttons. Each grid
' is paired with a filter grid, and the two scroll together horizontally. A right-click selects
' the clicked row and then runs the selection handler, which enables the context-menu items
' according to ModeOuverture. Edits and removals are written back to CSite through the row's index
' column, marked in EtatsDepots or EtatsLicences, and flagged through Changement and related flags
' until EnregistreSite saves them. Display-all and the save button both ask before saving pending
' changes.
Imports SPM_Core.Module1
Imports TalvoVia.Third
Imports TalvoVia.ThirdEquipment
Imports SPM_Core
Imports PeldeRex
Imports SPM.Module1
Imports FarPoint.Win.Spread
Imports TalvoVia


Partial Public Class FRM_Site
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument


#Region "Privates"

#End Region

#Region "Controles"

    ''' <summary>
    ''' Data grid of the site's stores; its horizontal scrolling is mirrored by FPS_STORES_FILTRE.
    ''' </summary>
    Private WithEvents FPS_STORES As FarPoint.Win.Spread.FpSpread
    ''' <summary>
    ''' Filter grid shown above FPS_STORES; VideSpreadFiltre empties it before a full reload.
    ''' </summary>
    Private WithEvents FPS_STORES_FILTRE As FarPoint.Win.Spread.FpSpread
    ''' <summary>
    ''' Data grid of the site's import licences, paired with FPS_IMPORTLICENCE_FILTRE in the same
    ''' way as the store grids.
    ''' </summary>
    Private WithEvents FPS_IMPORTLICENCE As FarPoint.Win.Spread.FpSpread
    Private WithEvents FPS_IMPORTLICENCE_FILTRE As FarPoint.Win.Spread.FpSpread

#End Region

#Region "Gestion des depots"


    ''' <summary>
    ''' Asks for confirmation, then removes every selected store row from the grid and from the
    ''' site. The default button is No, so pressing Enter on the prompt cancels.
    ''' </summary>
    Private Sub CTXMNU_STORE_REMOVE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_STORE_REMOVE.Click
        Dim MessageQuestion As String
        Dim NombreSelection As Integer = 0
        Dim i As Integer

        ' Adds up the row counts of every selection range. For example, ranges over rows 2-4 and
        ' row 7 give 3 + 1 = 4, which picks the generic prompt.
        For i = 0 To FPS_STORES_Sheet1.GetSelections.GetUpperBound(0)
            NombreSelection += FPS_STORES_Sheet1.GetSelection(i).RowCount
        Next

        If NombreSelection > 1 Then
            MessageQuestion = ressource.GetString("Question_RemoveSelectedItems")
        Else
            ' With one row or none selected, the prompt names the store on the active row. A
            ' right-click sets the active row to the clicked row, so the name matches the
            ' selection.
            MessageQuestion = ressource.GetString("Question_RemoveStore") & " " & FPS_STORES_Sheet1.Cells(FPS_STORES_Sheet1.ActiveRowIndex, Constantes.FPS_COL_SITE_STORE_NAME).Value & "?"
        End If

        If MessageBox.Show(MessageQuestion, ressource.GetString("Title_Store"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then


            Dim ListeASupprimer As New ArrayList
            Dim iRow As Integer
            Dim iSelection As Integer

            For iSelection = 0 To FPS_STORES_Sheet1.GetSelections.Length - 1

                For iRow = FPS_STORES_Sheet1.GetSelection(iSelection).Row To FPS_STORES_Sheet1.GetSelection(iSelection).Row + FPS_STORES_Sheet1.GetSelection(iSelection).RowCount - 1
                    ' The index column holds the store's key in CSite.Depots, not its grid row, so
                    ' the key stays valid as rows move.
                    SupprimerDepot(FPS_STORES_Sheet1.Cells(iRow, Constantes.FPS_COL_SITE_STORE_INDEX).Value)
                    ListeASupprimer.Add(iRow)
                    Dim iIDDepot As Integer = FPS_STORES_Sheet1.Cells(iRow, Constantes.FPS_COL_SITE_STORE_IDSTORE).Value

                    ' Each store ID is queued only once in StoreToRemoveOwner, and Changement is
                    ' raised only when a new ID is added.
                    If CSite.StoreToRemoveOwner.Contains(iIDDepot) = False Then
                        CSite.StoreToRemoveOwner.Add(iIDDepot)
                        Changement = True
                    End If


                Next

            Next

            ' Rows are removed from the highest index down, so each removal leaves lower row
            ' numbers in place. For example, with rows 2 and 5, removing row 2 first would shift
            ' row 5 to row 4.
            ListeASupprimer.Sort()

            For iRow = ListeASupprimer.Count - 1 To 0 Step -1
                FPS_STORES_Sheet1.Rows.Remove(ListeASupprimer(iRow), 1)
            Next

            ' After removal nothing is selected, so Remove is disabled until the selection changes
            ' again.
            FPS_STORES_Sheet1.ClearSelection()
            If CTXMNU_STORE_REMOVE.Visible Then CTXMNU_STORE_REMOVE.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Reloads the full store list. Pending store changes must be saved first: answering No cancels
    ''' the reload, and a failed EnregistreSite also stops it.
    ''' </summary>
    Private Sub CTXMNU_STORE_DISPLAYALL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_STORE_DISPLAYALL.Click
        If ChangementDepot Then
            If MessageBox.Show(ressource.GetString("Question_SaveChanges"), ressource.GetString("Title_Site"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                Exit Sub
            Else
                If EnregistreSite(True) = False Then
                    Exit Sub
                End If
            End If
        End If

        ' Clears the filter criteria so that AfficheInfosDepot(True) shows every store.
        VideSpreadFiltre(FPS_STORES_FILTRE_Sheet1)

        AfficheInfosDepot(True)
    End Sub

    ''' <summary>
    ''' A right-click on a data row that is not already selected replaces the selection with that
    ''' whole row. A right-click inside an existing multi-row selection keeps that selection.
    ''' </summary>
    Private Sub FPS_STORES_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs)

        If e.Button = Windows.Forms.MouseButtons.Right And e.ColumnHeader = False Then
            If FPS_STORES_Sheet1.IsSelected(e.Row, -1) = False Then
                FPS_STORES_Sheet1.ClearSelection()
                FPS_STORES_Sheet1.ActiveRowIndex = e.Row
                FPS_STORES_Sheet1.AddSelection(e.Row, -1, 1, -1)
                ' SelectionChanged is called directly so the menu items reflect the new single-row
                ' selection before the context menu opens.
                FPS_STORES_SelectionChanged(sender, New SelectionChangedEventArgs(e.View, FPS_STORES_Sheet1.GetSelection(0)))

            End If
        End If
    End Sub

    ''' <summary>
    ''' Enables the store menu items from the total selected row count and the opening mode. Only
    ''' items that are visible are touched.
    ''' </summary>
    Private Sub FPS_STORES_SelectionChanged(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs)
        Dim NombreSelection As Integer = 0
        Dim i As Integer
        For i = 0 To FPS_STORES_Sheet1.GetSelections.GetUpperBound(0)
            NombreSelection += FPS_STORES_Sheet1.GetSelections(i).RowCount
        Next

        Select Case ModeOuverture
            ' In read mode only View can be enabled, and only when exactly one row is selected.
            ' All editing items are turned off.
            Case ModeOuverture.Lecture

                If NombreSelection = 1 Then
                    If CTXMNU_STORE_VIEW.Visible Then CTXMNU_STORE_VIEW.Enabled = True
                Else
                    If CTXMNU_STORE_VIEW.Visible Then CTXMNU_STORE_VIEW.Enabled = False
                End If
                If CTXMNU_STORE_REMOVE.Visible Then CTXMNU_STORE_REMOVE.Enabled = False
                If CTXMNU_STORE_NEW.Visible Then CTXMNU_STORE_NEW.Enabled = False
                If CTXMNU_STORE_ADD.Visible Then CTXMNU_STORE_ADD.Enabled = False
                If mnu_store_link.Visible Then mnu_store_link.Enabled = False
            Case Else
                If NombreSelection = 1 Then
                    If CTXMNU_STORE_VIEW.Visible Then CTXMNU_STORE_VIEW.Enabled = True
                Else
                    If CTXMNU_STORE_VIEW.Visible Then CTXMNU_STORE_VIEW.Enabled = False
                End If

                ' Outside read mode, New, Add, Remove and Link are enabled whatever the count,
                ' even when no row is selected.
                If CTXMNU_STORE_NEW.Visible Then CTXMNU_STORE_NEW.Enabled = True
                If CTXMNU_STORE_ADD.Visible Then CTXMNU_STORE_ADD.Enabled = True
                If CTXMNU_STORE_REMOVE.Visible Then CTXMNU_STORE_REMOVE.Enabled = True
                If mnu_store_link.Visible Then mnu_store_link.Enabled = True

        End Select

    End Sub

    ''' <summary>
    ''' Treats the checkbox column as a single choice. When a row is checked, the first other
    ''' checked row is unchecked and marked changed. The loop stops there, so at most one other row
    ''' is cleared.
    ''' </summary>
    Private Sub FPS_STORES_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs)

        If TypeOf e.EditingControl Is FarPoint.Win.FpCheckBox Then
            If ModeOuverture <> ModeOuverture.Lecture Then
                If FPS_STORES_Sheet1.Cells(e.Row, e.Column).Value = True Then
                    Dim i As Integer
                    For i = 0 To FPS_STORES_Sheet1.RowCount - 1
                        If i <> e.Row AndAlso FPS_STORES_Sheet1.Cells(i, e.Column).Value = True Then
                            FPS_STORES_Sheet1.Cells(i, e.Column).Value = False
                            CSite.Depots(FPS_STORES_Sheet1.Cells(i, Constantes.FPS_COL_SITE_STORE_INDEX).Value).Defaut = False
                            EtatsDepots(FPS_STORES_Sheet1.Cells(i, Constantes.FPS_COL_SITE_STORE_INDEX).Value) = Etat.Change
                            Exit For
                        End If
                    Next
                End If
                ' Defaut is toggled rather than copied from the cell, so it must already match the
                ' cell's state before the click.
                CSite.Depots(FPS_STORES_Sheet1.Cells(e.Row, Constantes.FPS_COL_SITE_STORE_INDEX).Value).Defaut = Not CSite.Depots(FPS_STORES_Sheet1.Cells(e.Row, Constantes.FPS_COL_SITE_STORE_INDEX).Value).Defaut
                EtatsDepots(FPS_STORES_Sheet1.Cells(e.Row, Constantes.FPS_COL_SITE_STORE_INDEX).Value) = Etat.Change
                ChangementDepot = True
                Changement = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Enter opens the active store, the same as a double-click.
    ''' </summary>
    Private Sub FPS_STORE_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            CTXMNU_STORE_VIEW_Click(sender, e)
        End If
    End Sub
    Private Sub FPS_STORES_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs)
        CTXMNU_STORE_VIEW_Click(sender, e)

    End Sub

    ''' <summary>
    ''' Scrolls the filter grid's first viewport so the same column is leftmost, keeping each filter
    ''' cell above its data column. The handler below does the reverse.
    ''' </summary>
    Private Sub FPS_STORES_LeftChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeftChangeEventArgs)
        Me.FPS_STORES_FILTRE.ShowColumn(0, e.NewLeft, FarPoint.Win.Spread.HorizontalPosition.Left)
    End Sub

    Private Sub FPS_STORES_FILTRE_LeftChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeftChangeEventArgs)
        Me.FPS_STORES.ShowColumn(0, e.NewLeft, FarPoint.Win.Spread.HorizontalPosition.Left)
    End Sub

#End Region

#Region "Gestion des licences d'import"

    ''' <summary>
    ''' Opens a multi-select list of import licences for the site's IDTiers. The chosen licences
    ''' come back through FRM_LISTE_LICENCE_Closing.
    ''' </summary>
    Private Sub CTXMNU_IMPORTLICENCE_ADD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Liste As New FRM_Liste.ListeLicenceImport
        Liste.IDTiers = CSite.IDTiers

        Dim f2 As New FRM_Liste(Liste, True, FarPoint.Win.Spread.OperationMode.ExtendedSelect, True, Nothing, True, -1, True, False, False)
        f2.MdiParent = Me.MdiParent
        f2.FenetreParent = Me
        AddHandler f2.Closing, AddressOf FRM_LISTE_LICENCE_Closing
        If f2.Open = True Then
            ' The list form is tracked as a child window only when Open returns True.
            Me.FenetresEnfants.Add(f2)
        End If

    End Sub



    ''' <summary>
    ''' Writes an edited expiry date or number back to the licence found through the row's index
    ''' column, then marks that licence as changed.
    ''' </summary>
    Private Sub FPS_IMPORTLICENCE_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs)
        If e.Column = Constantes.FPS_COL_SITE_IMPORTLICENCE_EXPDATE Then
            ' While ChargementEnCours is set, cell values are written by the load itself, so they
            ' are not recorded as user edits.
            If Not Me.ChargementEnCours Then
                Me.CSite.Licences(Me.FPS_IMPORTLICENCE_Sheet1.Cells(e.Row, Constantes.FPS_COL_SITE_IMPORTLICENCE_INDEX).Value).DateExpiration = CDate(Me.FPS_IMPORTLICENCE_Sheet1.Cells(e.Row, Constantes.FPS_COL_SITE_IMPORTLICENCE_EXPDATE).Value)
                Me.EtatsLicences(Me.FPS_IMPORTLICENCE_Sheet1.Cells(e.Row, Constantes.FPS_COL_SITE_IMPORTLICENCE_INDEX).Value) = Etat.Change
                Me.Changement = True
            End If
        ElseIf e.Column = Constantes.FPS_COL_SITE_IMPORTLICENCE_NUMBER And Not Me.ChargementEnCours Then
            Me.CSite.Licences(Me.FPS_IMPORTLICENCE_Sheet1.Cells(e.Row, Constantes.FPS_COL_SITE_IMPORTLICENCE_INDEX).Value).Numero = Me.FPS_IMPORTLICENCE_Sheet1.Cells(e.Row, Constantes.FPS_COL_SITE_IMPORTLICENCE_NUMBER).Value
            Me.EtatsLicences(Me.FPS_IMPORTLICENCE_Sheet1.Cells(e.Row, Constantes.FPS_COL_SITE_IMPORTLICENCE_INDEX).Value) = Etat.Change
            Me.Changement = True
        End If

    End Sub
    ''' <summary>
    ''' Works the same way as the store grid's right-click: it selects the clicked row and refreshes
    ''' the menu.
    ''' </summary>
    Private Sub FPS_IMPORTLICENCE_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Right And e.ColumnHeader = False Then
            If Me.FPS_IMPORTLICENCE_Sheet1.IsSelected(e.Row, -1) = False And e.ColumnHeader = False Then
                Me.FPS_IMPORTLICENCE_Sheet1.ClearSelection()
                Me.FPS_IMPORTLICENCE_Sheet1.ActiveRowIndex = e.Row
                Me.FPS_IMPORTLICENCE_Sheet1.AddSelection(e.Row, -1, 1, -1)
                FPS_IMPORTLICENCE_SelectionChanged(sender, New SelectionChangedEventArgs(e.View, Me.FPS_IMPORTLICENCE_Sheet1.GetSelection(0)))

                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Remove depends only on the mode: it is disabled in read mode and enabled otherwise, whatever
    ''' the selection.
    ''' </summary>
    Private Sub FPS_IMPORTLICENCE_SelectionChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs)

        Select Case Me.ModeOuverture
            Case ModeOuverture.Lecture
                If Me.CTXMNU_IMPORTLICENCE_REMOVE.Visible Then Me.CTXMNU_IMPORTLICENCE_REMOVE.Enabled = False
            Case Else
                If Me.CTXMNU_IMPORTLICENCE_REMOVE.Visible Then Me.CTXMNU_IMPORTLICENCE_REMOVE.Enabled = True
        End Select


    End Sub
    ''' <summary>
    ''' Removes the selected licences in the same way as store removal. There is no owner queue
    ''' here, and Changement is set whenever the removal is confirmed.
    ''' </summary>
    Private Sub CTXMNU_IMPORTLICENCE_REMOVE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim MessageQuestion As String
        Dim NombreSelection As Integer = 0
        Dim i As Integer

        For i = 0 To FPS_IMPORTLICENCE_Sheet1.GetSelections.GetUpperBound(0)
            NombreSelection += FPS_IMPORTLICENCE_Sheet1.GetSelection(i).RowCount
        Next

        If NombreSelection > 1 Then
            MessageQuestion = ressource.GetString("Question_RemoveSelectedItems")
        Else
            MessageQuestion = ressource.GetString("Question_RemoveImportLicence") & " " & FPS_IMPORTLICENCE_Sheet1.Cells(FPS_IMPORTLICENCE_Sheet1.ActiveRowIndex, Constantes.FPS_COL_SITE_IMPORTLICENCE_LICENCE).Value & " ?"
        End If

        If MessageBox.Show(MessageQuestion, ressource.GetString("Title_ImportLicence"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            Dim ListeASupprimer As New ArrayList
            Dim iRow As Integer
            Dim iSelection As Integer

            For iSelection = 0 To FPS_IMPORTLICENCE_Sheet1.GetSelections.Length - 1

                For iRow = FPS_IMPORTLICENCE_Sheet1.GetSelection(iSelection).Row To FPS_IMPORTLICENCE_Sheet1.GetSelection(iSelection).Row + FPS_IMPORTLICENCE_Sheet1.GetSelection(iSelection).RowCount - 1
                    ' SupprimerLicence receives the licence key from the index column; the grid
                    ' rows are removed afterwards, from the highest down.
                    SupprimerLicence(FPS_IMPORTLICENCE_Sheet1.Cells(iRow, Constantes.FPS_COL_SITE_IMPORTLICENCE_INDEX).Value)
                    ListeASupprimer.Add(iRow)
                Next

            Next

            ListeASupprimer.Sort()

            For iRow = ListeASupprimer.Count - 1 To 0 Step -1
                FPS_IMPORTLICENCE_Sheet1.Rows.Remove(ListeASupprimer(iRow), 1)
            Next

            FPS_IMPORTLICENCE_Sheet1.ClearSelection()
            If CTXMNU_IMPORTLICENCE_REMOVE.Visible Then CTXMNU_IMPORTLICENCE_REMOVE.Enabled = False
            Changement = True
        End If

    End Sub

    ''' <summary>
    ''' Licence version of display-all. It checks ChangementLicence, saves or cancels, then clears
    ''' the filter and reloads every licence.
    ''' </summary>
    Private Sub CTXMNU_IMPORTLICENCE_DISPLAYALL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If ChangementLicence Then
            If MessageBox.Show(ressource.GetString("Question_SaveChanges"), ressource.GetString("Title_Vendor"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                Exit Sub
            Else
                If EnregistreSite(True) = False Then
                    Exit Sub
                End If
            End If
        End If

        VideSpreadFiltre(FPS_IMPORTLICENCE_FILTRE_Sheet1)

        AfficheInfosLicence(True)
    End Sub
    Private Sub FPS_IMPORTLICENCE_LeftChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeftChangeEventArgs)
        Me.FPS_IMPORTLICENCE_FILTRE.ShowColumn(0, e.NewLeft, FarPoint.Win.Spread.HorizontalPosition.Left)
    End Sub
    Private Sub FPS_IMPORTLICENCE_FILTRE_LeftChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeftChangeEventArgs)
        Me.FPS_IMPORTLICENCE.ShowColumn(0, e.NewLeft, FarPoint.Win.Spread.HorizontalPosition.Left)
    End Sub

#End Region

#Region "Gestion de la toolbar"

    ''' <summary>
    ''' Switches the form to read mode, then rebuilds the menus and control states so they reflect
    ''' the new mode.
    ''' </summary>
    Private Sub PCT_VIEW_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.ModeOuverture = SPM_Core.Module1.ModeOuverture.Lecture
        Me.InitMenus()
        InitModeOuverture()
    End Sub
    ''' <summary>
    ''' Switches the form to modification mode and refreshes the menus and controls in the same
    ''' order.
    ''' </summary>
    Private Sub PCT_MODIFY_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.ModeOuverture = SPM_Core.Module1.ModeOuverture.Modification
        Me.InitMenus()
        InitModeOuverture()
    End Sub
    ''' <summary>
    ''' Opens a separate site form in creation mode under the same MDI parent, with IDTiers set to
    ''' 0. The current form is left as it is.
    ''' </summary>
    Private Sub PCT_NEW_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim f As New FRM_Site
        f.Mode = ModeOuverture.Creation
        f.IDTiers = 0
        f.MdiParent = Me.MdiParent
        f.Show()
    End Sub
    ''' <summary>
    ''' Saves only when there are changes and the user answers Yes. The return value of
    ''' EnregistreSite is not checked here.
    ''' </summary>
    Private Sub PCT_SAVE_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.Changement Then
            If MessageBox.Show(ressource.GetString("Question_Save"), ressource.GetString("Title_Site"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                EnregistreSite(True)
            End If
        End If
    End Sub

#End Region

End Class
