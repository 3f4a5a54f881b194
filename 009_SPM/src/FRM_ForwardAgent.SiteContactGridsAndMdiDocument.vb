' Backs the forwarding-agent window's site-address and contact grids, their context menus and
' view, new, modify and save commands, and its I_MdiDocument members. Each grid row carries a
' hidden index column that points into ForwardAgent.Coordonnees or ForwardAgent.Contact and into
' the matching EtatsCoordonnees or EtatsContacts slot, so every edit updates the record and marks
' that slot as Etat.Change. Right-clicks select the row under the pointer before the context
' menu's items are enabled for the selection count and the opening mode. Actions that need a
' stored record, such as creating sites from an address or reloading contacts, first offer to save
' through EnregistreForwardAgent and stop if the user declines or the save fails. Child windows
' opened here are kept in FenetresEnfants with this form as their FenetreParent.
Imports SPM.Third
Imports SPM.Divers
Imports SPM.Compta
Imports TalvoVia.Divers
Imports TalvoVia.Third
Imports TalvoVia.Third.CThird
Imports TalvoVia.Divers.CEnum
Imports SPM_Core.Module1
Imports VelveVik.DBLink
Imports VelveVik.CollectionsLink
Imports VelveVik.StringsLink
Imports VelveVik.SpreadLink
Imports VelveVik.CrpeLink

Partial Public Class FRM_ForwardAgent
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument

    ''' <summary>
    ''' The record the window edits, built in the constructor so that IDTiers can be read and set as
    ''' soon as the form exists.
    ''' </summary>
    Private ForwardAgent As CForwardAgent
	Private ModeOuverture As SPM_Core.Module1.ModeOuverture
    ''' <summary>
    ''' Overall dirty flag, set by every edit in this file and tested before the save prompts in
    ''' PCT_SAVE_Click and SaveDocument.
    ''' </summary>
    Private Changement As Boolean
	''' <summary>
	''' Finer dirty flags for the main and site coordinates and for the contacts. The create-from
	''' and display-all commands test them to decide whether a save must come first; none of them is
	''' set in this file.
	''' </summary>
	Private ChangementCoordPrinc As Boolean
	Private ChangementCoordSite As Boolean
	Private ChangementContact As Boolean
	''' <summary>
	''' Per-item edit states, indexed by the value in a grid row's hidden index column rather than
	''' by the row's position, so they stay valid after rows are removed or reordered.
	''' </summary>
	Private EtatsCoordonnees() As Etat
	Private EtatsContacts() As Etat
    ''' <summary>
    ''' Child windows this form opened successfully: contact editors and the site list.
    ''' </summary>
    Private FenetresEnfants As New ArrayList

    Friend WithEvents TBX_CODE As System.Windows.Forms.TextBox
    Friend WithEvents TBX_NAME As System.Windows.Forms.TextBox
    Friend WithEvents FPS_SITE_ADDRESS As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_SITE_ADDRESS_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FPS_CONTACT As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_CONTACT_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents CTXMNU_CONTACT_VIEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_CONTACT_NEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_CONTACT_DEL As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_SITE_VIEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_SITE_NEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_SITE_DEL As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Filter grids shown over the data grids; the LeftChange handlers keep their horizontal scroll
    ''' aligned with the grid below.
    ''' </summary>
    Friend WithEvents FPS_SITE_ADDRESS_FILTRE As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_SITE_ADDRESS_FILTRE_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FPS_CONTACT_FILTRE As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_CONTACT_FILTRE_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents CTXMNU_SITE_CREATEFROM As System.Windows.Forms.MenuItem

#Region "FPS_SITE_ADDRESS"

	''' <summary>
	''' On a right-click outside the header, moves the selection to the clicked row only if that row
	''' is not already selected, so the context menu acts on what was clicked and a multi-row
	''' selection survives a right-click inside it.
	''' </summary>
	Private Sub FPS_SITE_ADDRESS_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_SITE_ADDRESS.CellClick

		If e.Button = Windows.Forms.MouseButtons.Right And e.ColumnHeader = False Then
			If FPS_SITE_ADDRESS_Sheet1.IsSelected(e.Row, -1) = False Then
				FPS_SITE_ADDRESS_Sheet1.ClearSelection()
				FPS_SITE_ADDRESS_Sheet1.ActiveRowIndex = e.Row
				FPS_SITE_ADDRESS_Sheet1.AddSelection(e.Row, -1, 1, -1)
				' The selection handler is called directly so the menu items are enabled for the
				' new one-row selection before the context menu opens.
				FPS_SITE_ADDRESS_SelectionChanged(sender, New FarPoint.Win.Spread.SelectionChangedEventArgs(e.View, FPS_SITE_ADDRESS_Sheet1.GetSelection(0)))
			End If
		End If

	End Sub

	''' <summary>
	''' Counts selected rows by summing RowCount over all selection ranges. For example, ranges of 2
	''' rows and 1 row give 3, which disables View because it needs exactly one row.
	''' </summary>
	Private Sub FPS_SITE_ADDRESS_SelectionChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles FPS_SITE_ADDRESS.SelectionChanged

		Dim NbSelected As Integer = 0

		For i As Integer = 0 To FPS_SITE_ADDRESS_Sheet1.GetSelections.GetUpperBound(0)
			NbSelected += FPS_SITE_ADDRESS_Sheet1.GetSelections(i).RowCount
		Next

		' Items hidden by the user's rights are tested for Visible and left as they are. In
		' consultation mode only View can be enabled; in other modes New, Create-from and Delete
		' are always enabled.
		Select Case ModeOuverture
			Case SPM_Core.Module1.ModeOuverture.Consultation
				If NbSelected = 1 Then
					If CTXMNU_SITE_VIEW.Visible Then CTXMNU_SITE_VIEW.Enabled = True
				Else
					If CTXMNU_SITE_VIEW.Visible Then CTXMNU_SITE_VIEW.Enabled = False
				End If
				If CTXMNU_SITE_DEL.Visible Then CTXMNU_SITE_DEL.Enabled = False
				If CTXMNU_SITE_NEW.Visible Then CTXMNU_SITE_NEW.Enabled = False
				If CTXMNU_SITE_CREATEFROM.Visible Then CTXMNU_SITE_CREATEFROM.Enabled = False
			Case Else
				If NbSelected = 1 Then
					If CTXMNU_SITE_VIEW.Visible Then CTXMNU_SITE_VIEW.Enabled = True
				Else
					If CTXMNU_SITE_VIEW.Visible Then CTXMNU_SITE_VIEW.Enabled = False
				End If
				If CTXMNU_SITE_NEW.Visible Then CTXMNU_SITE_NEW.Enabled = True
				If CTXMNU_SITE_CREATEFROM.Visible Then CTXMNU_SITE_CREATEFROM.Enabled = True
				If CTXMNU_SITE_DEL.Visible Then CTXMNU_SITE_DEL.Enabled = True

		End Select
	End Sub

	''' <summary>
	''' Handles the default check box on a site row. The cell already holds its new value, so when
	''' it became True the first other checked row is unticked in both the grid and the record,
	''' which keeps at most one default site.
	''' </summary>
	Private Sub FPS_SITE_ADDRESS_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles FPS_SITE_ADDRESS.ButtonClicked

		If TypeOf e.EditingControl Is FarPoint.Win.FpCheckBox Then
			If ModeOuverture <> SPM_Core.Module1.ModeOuverture.Consultation Then
				If FPS_SITE_ADDRESS_Sheet1.Cells(e.Row, e.Column).Value = True Then
					For i As Integer = 0 To FPS_SITE_ADDRESS_Sheet1.RowCount - 1
						If i <> e.Row AndAlso FPS_SITE_ADDRESS_Sheet1.Cells(i, e.Column).Value = True Then
							FPS_SITE_ADDRESS_Sheet1.Cells(i, e.Column).Value = False
							ForwardAgent.Coordonnees(FPS_SITE_ADDRESS_Sheet1.Cells(i, Constantes.FPS_COL_FORWARDAGENT_SITE_INDEX).Value).Defaut = False
							EtatsCoordonnees(FPS_SITE_ADDRESS_Sheet1.Cells(i, Constantes.FPS_COL_FORWARDAGENT_SITE_INDEX).Value) = Etat.Change
							Exit For
						End If
					Next
				End If

				' Toggles rather than assigns, so the record's Defaut must match the box's state
				' before the click. A check box typed into a row without this handler would break
				' that pairing.
				ForwardAgent.Coordonnees(FPS_SITE_ADDRESS_Sheet1.Cells(e.Row, Constantes.FPS_COL_FORWARDAGENT_SITE_INDEX).Value).Defaut = Not ForwardAgent.Coordonnees(FPS_SITE_ADDRESS_Sheet1.Cells(e.Row, Constantes.FPS_COL_FORWARDAGENT_SITE_INDEX).Value).Defaut

				EtatsCoordonnees(FPS_SITE_ADDRESS_Sheet1.Cells(e.Row, Constantes.FPS_COL_FORWARDAGENT_SITE_INDEX).Value) = Etat.Change
				Changement = True
			End If
		End If

	End Sub

	''' <summary>
	''' Copies the currency chosen in the active row into its coordinate. A combo value of -1 means
	''' nothing is chosen and is stored as 0.
	''' </summary>
	Private Sub ComboSpreadSiteCurrency_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

		Dim Index As Integer = FPS_SITE_ADDRESS_Sheet1.ActiveRowIndex
		Dim IDDevise As Integer = FPS_SITE_ADDRESS_Sheet1.Cells(Index, Constantes.FPS_COL_FORWARDAGENT_SITE_CURRENCY).Value
		If IDDevise = -1 Then IDDevise = 0
		ForwardAgent.Coordonnees(FPS_SITE_ADDRESS_Sheet1.Cells(Index, Constantes.FPS_COL_FORWARDAGENT_SITE_INDEX).Value).IDDevise = IDDevise

		EtatsCoordonnees(FPS_SITE_ADDRESS_Sheet1.Cells(Index, Constantes.FPS_COL_FORWARDAGENT_SITE_INDEX).Value) = Etat.Change
		Changement = True

	End Sub
	''' <summary>
	''' Same as the currency handler for the VAT code: -1 from the combo becomes 0 before it is
	''' stored on the coordinate of the active row.
	''' </summary>
	Private Sub ComboSpreadSiteVAT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

		Dim Index As Integer = FPS_SITE_ADDRESS_Sheet1.ActiveRowIndex
		Dim IDTVA As Integer = FPS_SITE_ADDRESS_Sheet1.Cells(Index, Constantes.FPS_COL_FORWARDAGENT_SITE_VAT).Value
		If IDTVA = -1 Then IDTVA = 0
		ForwardAgent.Coordonnees(FPS_SITE_ADDRESS_Sheet1.Cells(Index, Constantes.FPS_COL_FORWARDAGENT_SITE_INDEX).Value).IDTVA = IDTVA

		EtatsCoordonnees(FPS_SITE_ADDRESS_Sheet1.Cells(Index, Constantes.FPS_COL_FORWARDAGENT_SITE_INDEX).Value) = Etat.Change
		Changement = True


	End Sub
	''' <summary>
	''' Enter in the site grid acts like the View menu item.
	''' </summary>
	Private Sub FPS_SITE_ADDRESS_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FPS_SITE_ADDRESS.KeyPress
		If e.KeyChar = Chr(13) Then CTXMNU_SITE_VIEW_Click(sender, e)
	End Sub

	''' <summary>
	''' Scrolls the filter grid to the same first visible column as the data grid; the filter grid's
	''' own handler does the reverse.
	''' </summary>
	Private Sub FPS_SITE_ADDRESS_LeftChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeftChangeEventArgs) Handles FPS_SITE_ADDRESS.LeftChange
		FPS_SITE_ADDRESS_FILTRE.ShowColumn(0, e.NewLeft, FarPoint.Win.Spread.HorizontalPosition.Left)
	End Sub
	Private Sub FPS_SITE_ADDRESS_FILTRE_LeftChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeftChangeEventArgs) Handles FPS_SITE_ADDRESS_FILTRE.LeftChange
		FPS_SITE_ADDRESS.ShowColumn(0, e.NewLeft, FarPoint.Win.Spread.HorizontalPosition.Left)
	End Sub
	''' <summary>
	''' Sites can only be listed for a stored record, so a new record (IDTiers 0) or unsaved
	''' coordinate changes must be saved first. Answering No, or a failed save, cancels the command.
	''' </summary>
	Private Sub CTXMNU_SITE_CREATEFROM_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_SITE_CREATEFROM.Click

		'référence
		If ChangementCoordSite Or ChangementCoordPrinc Or Me.ForwardAgent.IDTiers = 0 Then
			If System.Windows.Forms.MessageBox.Show(ressource.GetString("Question_SaveChanges"), ressource.GetString("Title_ForwardAgent"), Windows.Forms.MessageBoxButtons.YesNo, Windows.Forms.MessageBoxIcon.Question, Windows.Forms.MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then Exit Sub
			If EnregistreForwardAgent(True) = False Then Exit Sub
		End If

		'CREE LA FENETRE DE SELECTION DES SITES DESTINATIONS
		Dim Fenetre As FRM_Liste = New FRM_Liste(New FRM_Liste.ListeSitesTiers With {.IDTiers = Me.ForwardAgent.IDTiers}, True, FarPoint.Win.Spread.OperationMode.SingleSelect, True, Nothing, True, -1, True, False, False)
		Fenetre.MdiParent = MdiParent
		Fenetre.FenetreParent = Me
		AddHandler Fenetre.Closing, AddressOf DuplicateAddressToSite

		'MODE COPIE

		If Fenetre.Open() Then FenetresEnfants.Add(Fenetre)

	End Sub

#End Region

#Region "FPS_CONTACT"


    ''' <summary>
    ''' Outside consultation mode, viewing means editing, so the call goes to the modify handler;
    ''' that handler sends consultation mode back here, so the two never call each other in a loop.
    ''' </summary>
    Private Sub CTXMNU_CONTACT_VIEW_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_CONTACT_VIEW.Click
		If ModeOuverture <> SPM_Core.Module1.ModeOuverture.Consultation Then
			CTXMNU_CONTACT_MODIFY_Click(sender, e)
		Else
			' Opens the contact that the active row's hidden index points to, read-only, with a
			' title of code and name. No Closing handler is attached because nothing can change.
			Dim FenetreContact As FRM_Contact = New FRM_Contact(SPM_Core.Module1.ModeOuverture.Consultation, ForwardAgent.Contact(FPS_CONTACT_Sheet1.Cells(FPS_CONTACT_Sheet1.ActiveRowIndex, Constantes.FPS_COL_FORWARDAGENT_CONTACT_INDEX).Value), -1, TBX_CODE.Text & " - " & TBX_NAME.Text, False)
			FenetreContact.MdiParent = Me.MdiParent
			FenetreContact.FenetreParent = Me
			If FenetreContact.open Then FenetresEnfants.Add(FenetreContact)
		End If
	End Sub

    ''' <summary>
    ''' A contact can only be created once code and name are filled in. Errors from an earlier check
    ''' are cleared first so only the current gaps are flagged.
    ''' </summary>
    Private Sub CTXMNU_CONTACT_NEW_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_CONTACT_NEW.Click

        InitErrorProvider()

        If VerifChampsObligatoires() Then
            Dim Contact As CContact = New CContact
			Contact.IDTiers = ForwardAgent.IDTiers

			' The new contact gets the record's IDTiers and -1 as its position;
			' FRM_CONTACT_Closing takes the result when the window closes. Show is used instead of
			' Open, so the window is always tracked.
			Dim FenetreContact As FRM_Contact = New FRM_Contact(SPM_Core.Module1.ModeOuverture.Creation, Contact, -1, TBX_CODE.Text & " - " & TBX_NAME.Text, False)
			FenetreContact.MdiParent = Me.MdiParent
			FenetreContact.FenetreParent = Me
			AddHandler FenetreContact.Closing, AddressOf FRM_CONTACT_Closing
			FenetreContact.Show()
            FenetresEnfants.Add(FenetreContact)
        End If

    End Sub

	''' <summary>
	''' Not bound to a menu event; it is reached through the View handler and the double-click and
	''' Enter shortcuts. Passes both the contact and its index so FRM_Contact can report back which
	''' item changed.
	''' </summary>
	Private Sub CTXMNU_CONTACT_MODIFY_Click(ByVal sender As Object, ByVal e As System.EventArgs)
		If ModeOuverture = SPM_Core.Module1.ModeOuverture.Consultation Then
			CTXMNU_CONTACT_VIEW_Click(sender, e)
		Else
			InitErrorProvider()

            If VerifChampsObligatoires() Then

                Dim FenetreContact As FRM_Contact = New FRM_Contact(SPM_Core.Module1.ModeOuverture.Modification, ForwardAgent.Contact(FPS_CONTACT_Sheet1.Cells(FPS_CONTACT_Sheet1.ActiveRowIndex, Constantes.FPS_COL_FORWARDAGENT_CONTACT_INDEX).Value), FPS_CONTACT_Sheet1.Cells(FPS_CONTACT_Sheet1.ActiveRowIndex, Constantes.FPS_COL_FORWARDAGENT_CONTACT_INDEX).Value, TBX_CODE.Text & " - " & TBX_NAME.Text, False)
				FenetreContact.MdiParent = Me.MdiParent
				FenetreContact.FenetreParent = Me
				AddHandler FenetreContact.Closing, AddressOf FRM_CONTACT_Closing
				If FenetreContact.open Then FenetresEnfants.Add(FenetreContact)
			End If
		End If
	End Sub
	''' <summary>
	''' Deletes every selected contact after one confirmation. No is the default answer, so Enter
	''' alone deletes nothing.
	''' </summary>
	Private Sub CTXMNU_CONTACT_DEL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_CONTACT_DEL.Click
		Dim Count As Integer = 0
		' With no selection the active cell is selected first, so its row is named and deleted.
		If FPS_CONTACT_Sheet1.GetSelections.Length = 0 Then
			FPS_CONTACT_Sheet1.AddSelection(FPS_CONTACT_Sheet1.ActiveRowIndex, FPS_CONTACT_Sheet1.ActiveColumnIndex, 1, 1)
		End If
		For i As Integer = 0 To FPS_CONTACT_Sheet1.GetSelections.GetUpperBound(0)
			Count += FPS_CONTACT_Sheet1.GetSelection(i).RowCount
		Next


		Dim DisplayMessage As String
		If Count > 1 Then
			DisplayMessage = ressource.GetString("Question_DeleteSelectedItems")
		Else
			' A single row is named by the active row's first and last name, which assumes the
			' active row is the selected one, as the right-click handler ensures.
			DisplayMessage = ressource.GetString("Question_DeleteContact") & " " & FPS_CONTACT_Sheet1.Cells(FPS_CONTACT_Sheet1.ActiveRowIndex, Constantes.FPS_COL_FORWARDAGENT_CONTACT_FIRSTNAME).Value & " " & FPS_CONTACT_Sheet1.Cells(FPS_CONTACT_Sheet1.ActiveRowIndex, Constantes.FPS_COL_FORWARDAGENT_CONTACT_LASTNAME).Value & " ?"
		End If
		If System.Windows.Forms.MessageBox.Show(DisplayMessage, ressource.GetString("Title_Contact"), Windows.Forms.MessageBoxButtons.YesNo, Windows.Forms.MessageBoxIcon.Question, Windows.Forms.MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then

			Dim ListIndex As New ArrayList

			' Each selected row's contact is removed from the record through its hidden index
			' while the row numbers are gathered, before any grid row is removed.
			For i As Integer = 0 To FPS_CONTACT_Sheet1.GetSelections.Length - 1
				For j As Integer = FPS_CONTACT_Sheet1.GetSelection(i).Row To FPS_CONTACT_Sheet1.GetSelection(i).Row + FPS_CONTACT_Sheet1.GetSelection(i).RowCount - 1
					SupprimerContact(FPS_CONTACT_Sheet1.Cells(j, Constantes.FPS_COL_FORWARDAGENT_CONTACT_INDEX).Value)
					ListIndex.Add(j)
				Next
			Next

			' Rows are removed from the highest number down so earlier removals cannot shift the
			' rows still pending. For example, with rows 2 and 5 selected, removing 2 first would
			' move row 5 to 4 and delete the wrong contact.
			ListIndex.Sort()

			For i As Integer = ListIndex.Count - 1 To 0 Step -1
				FPS_CONTACT_Sheet1.Rows(ListIndex.Item(i)).Remove()
			Next
			FPS_CONTACT_Sheet1.ClearSelection()

			' With the selection cleared, View and Delete have nothing to act on. New is
			' re-enabled once the grid is empty.
			If CTXMNU_CONTACT_VIEW.Visible Then CTXMNU_CONTACT_VIEW.Enabled = False

			If CTXMNU_CONTACT_DEL.Visible Then CTXMNU_CONTACT_DEL.Enabled = False
			If FPS_CONTACT_Sheet1.RowCount = 0 Then
				If CTXMNU_CONTACT_NEW.Visible Then CTXMNU_CONTACT_NEW.Enabled = True
			End If
			If ListIndex.Count > 0 Then Changement = True

		End If

	End Sub

	''' <summary>
	''' Reloads the full contact list with the filter row emptied. Unsaved contact or coordinate
	''' changes must be saved first, because the reload rebuilds the grid from the record; No or a
	''' failed save cancels.
	''' </summary>
	Private Sub CTXMNU_CONTACT_DISPLAYALL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_CONTACT_DISPLAYALL.Click


		If ChangementContact Or ChangementCoordSite Or ChangementCoordPrinc Then
			If System.Windows.Forms.MessageBox.Show(ressource.GetString("Question_SaveChanges"), ressource.GetString("Title_ForwardAgent"), Windows.Forms.MessageBoxButtons.YesNo, Windows.Forms.MessageBoxIcon.Question, Windows.Forms.MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then Exit Sub
			If EnregistreForwardAgent(True) = False Then Exit Sub
		End If

		VideSpreadFiltre(FPS_CONTACT_FILTRE_Sheet1)
		AfficheInfosContact(True)
	End Sub

	''' <summary>
	''' A double-click acts like the View menu item.
	''' </summary>
	Private Sub FPS_CONTACT_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_CONTACT.CellDoubleClick
        CTXMNU_CONTACT_VIEW_Click(sender, e)
	End Sub
	''' <summary>
	''' Same right-click selection rule as the site grid: the clicked row is selected only if it is
	''' not already part of the selection.
	''' </summary>
	Private Sub FPS_CONTACT_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_CONTACT.CellClick

		If e.Button = Windows.Forms.MouseButtons.Right And e.ColumnHeader = False Then
			If FPS_CONTACT_Sheet1.IsSelected(e.Row, -1) = False Then
				FPS_CONTACT_Sheet1.ClearSelection()
				FPS_CONTACT_Sheet1.ActiveRowIndex = e.Row
				FPS_CONTACT_Sheet1.AddSelection(e.Row, -1, 1, -1)
				FPS_CONTACT_SelectionChanged(sender, New FarPoint.Win.Spread.SelectionChangedEventArgs(e.View, FPS_CONTACT_Sheet1.GetSelection(0)))
			End If
		End If


	End Sub
	''' <summary>
	''' Row count and mode decide the items as in the site grid: View needs exactly one row, and New
	''' and Delete are off in consultation mode.
	''' </summary>
	Private Sub FPS_CONTACT_SelectionChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles FPS_CONTACT.SelectionChanged

		Dim NbSelected As Integer = 0

		For i As Integer = 0 To FPS_CONTACT_Sheet1.GetSelections.GetUpperBound(0)
			NbSelected += FPS_CONTACT_Sheet1.GetSelections(i).RowCount
		Next

		Select Case ModeOuverture
			Case SPM_Core.Module1.ModeOuverture.Consultation
				If NbSelected = 1 Then
					If CTXMNU_CONTACT_VIEW.Visible Then CTXMNU_CONTACT_VIEW.Enabled = True
				Else
					If CTXMNU_CONTACT_VIEW.Visible Then CTXMNU_CONTACT_VIEW.Enabled = False
				End If
				If CTXMNU_CONTACT_DEL.Visible Then CTXMNU_CONTACT_DEL.Enabled = False
				If CTXMNU_CONTACT_NEW.Visible Then CTXMNU_CONTACT_NEW.Enabled = False
			Case Else
				If NbSelected = 1 Then
					If CTXMNU_CONTACT_VIEW.Visible Then CTXMNU_CONTACT_VIEW.Enabled = True
				Else
					If CTXMNU_CONTACT_VIEW.Visible Then CTXMNU_CONTACT_VIEW.Enabled = False
				End If
				If CTXMNU_CONTACT_NEW.Visible Then CTXMNU_CONTACT_NEW.Enabled = True
				If CTXMNU_CONTACT_DEL.Visible Then CTXMNU_CONTACT_DEL.Enabled = True
		End Select
	End Sub
	''' <summary>
	''' Same single-default rule as the site grid: when a box becomes checked, the first other
	''' checked contact is unticked and marked changed before the clicked contact's Defaut is
	''' toggled.
	''' </summary>
	Private Sub FPS_CONTACT_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles FPS_CONTACT.ButtonClicked
		If TypeOf e.EditingControl Is FarPoint.Win.FpCheckBox Then
			If ModeOuverture <> SPM_Core.Module1.ModeOuverture.Consultation Then
				If FPS_CONTACT_Sheet1.Cells(e.Row, e.Column).Value = True Then
					For i As Integer = 0 To FPS_CONTACT_Sheet1.RowCount - 1
						If i <> e.Row AndAlso FPS_CONTACT_Sheet1.Cells(i, e.Column).Value = True Then
							FPS_CONTACT_Sheet1.Cells(i, e.Column).Value = False
							ForwardAgent.Contact(FPS_CONTACT_Sheet1.Cells(i, Constantes.FPS_COL_FORWARDAGENT_CONTACT_INDEX).Value).Defaut = False
							EtatsContacts(FPS_CONTACT_Sheet1.Cells(i, Constantes.FPS_COL_FORWARDAGENT_CONTACT_INDEX).Value) = Etat.Change
							Exit For
						End If
					Next
				End If

				ForwardAgent.Contact(FPS_CONTACT_Sheet1.Cells(e.Row, Constantes.FPS_COL_FORWARDAGENT_CONTACT_INDEX).Value).Defaut = Not ForwardAgent.Contact(FPS_CONTACT_Sheet1.Cells(e.Row, Constantes.FPS_COL_FORWARDAGENT_CONTACT_INDEX).Value).Defaut
				EtatsContacts(FPS_CONTACT_Sheet1.Cells(e.Row, Constantes.FPS_COL_FORWARDAGENT_CONTACT_INDEX).Value) = Etat.Change
				Changement = True
			End If
		End If
	End Sub
	''' <summary>
	''' Enter in the contact grid acts like the View menu item.
	''' </summary>
	Private Sub FPS_CONTACT_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FPS_CONTACT.KeyPress
		If e.KeyChar = Chr(13) Then CTXMNU_CONTACT_VIEW_Click(sender, e)

	End Sub

	''' <summary>
	''' Keeps the contact filter grid scrolled to the same first column as the contact grid, and the
	''' reverse in the next handler.
	''' </summary>
	Private Sub FPS_CONTACT_LeftChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeftChangeEventArgs) Handles FPS_CONTACT.LeftChange
		FPS_CONTACT_FILTRE.ShowColumn(0, e.NewLeft, FarPoint.Win.Spread.HorizontalPosition.Left)
	End Sub

	Private Sub FPS_CONTACT_FILTRE_LeftChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeftChangeEventArgs) Handles FPS_CONTACT_FILTRE.LeftChange
		FPS_CONTACT.ShowColumn(0, e.NewLeft, FarPoint.Win.Spread.HorizontalPosition.Left)
	End Sub

#End Region

	''' <summary>
	''' Switches the open window to read-only. Rights are applied to the menus before the mode is
	''' applied to fields and menus.
	''' </summary>
	Private Sub PCT_VIEW_Click(ByVal sender As Object, ByVal e As System.EventArgs)

		ModeOuverture = SPM_Core.Module1.ModeOuverture.Consultation
		InitMenus()
		InitModeOuverture()

	End Sub

	''' <summary>
	''' Switches the window to editing, applying rights and then the mode in the same order as the
	''' view command.
	''' </summary>
	Private Sub PCT_MODIFY_Click(ByVal sender As Object, ByVal e As System.EventArgs)

		ModeOuverture = SPM_Core.Module1.ModeOuverture.Modification
		InitMenus()
		InitModeOuverture()

	End Sub

	''' <summary>
	''' Opens a second, blank window in creation mode under the same MDI parent. IDTiers 0 is
	''' written into the new window's own record.
	''' </summary>
	Private Sub PCT_NEW_Click(ByVal sender As Object, ByVal e As System.EventArgs)
		Dim FRM_ForwardAgent As FRM_ForwardAgent = New FRM_ForwardAgent
		FRM_ForwardAgent.Mode = SPM_Core.Module1.ModeOuverture.Creation
		FRM_ForwardAgent.IDTiers = 0
		FRM_ForwardAgent.MdiParent = Me.MdiParent
		FRM_ForwardAgent.Show()

	End Sub

	''' <summary>
	''' Asks only when something changed. The result of EnregistreForwardAgent is not checked, so a
	''' failed save leaves Changement for the next prompt.
	''' </summary>
	Private Sub PCT_SAVE_Click(ByVal sender As Object, ByVal e As System.EventArgs)

		If Changement Then
			If (System.Windows.Forms.MessageBox.Show(ressource.GetString("Question_Save"), ressource.GetString("Title_ForwardAgent"), Windows.Forms.MessageBoxButtons.YesNo, Windows.Forms.MessageBoxIcon.Question, Windows.Forms.MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes) Then
				EnregistreForwardAgent(True)
			End If
		End If


	End Sub

#Region "Implémente I_MdiDocument"

    ''' <summary>
    ''' The window offers neither printing nor refreshing; PrintDocument and RefreshDocument below
    ''' do nothing.
    ''' </summary>
    Public ReadOnly Property CanBePrint() As Object Implements I_MdiDocument.CanBePrint
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property CanBeRefresh() As Object Implements I_MdiDocument.CanBeRefresh
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' The MDI container's menu stays enabled while this window is active.
    ''' </summary>
    Public ReadOnly Property MenuEnable() As Object Implements I_MdiDocument.MenuEnable
        Get
            Return True
        End Get
    End Property

    Public Sub PrintDocument() Implements I_MdiDocument.PrintDocument
    End Sub

    Public Sub RefreshDocument() Implements I_MdiDocument.RefreshDocument
    End Sub

    ''' <summary>
    ''' Cancelling has no effect here; pending changes stay in memory.
    ''' </summary>
    Public Sub CancelDocument() Implements I_MdiDocument.CancelDocument
    End Sub

    ''' <summary>
    ''' Same prompt and save as the toolbar Save command, for saves started by the MDI container.
    ''' </summary>
    Public Sub SaveDocument() Implements I_MdiDocument.SaveDocument
        If Changement Then
            If MessageBox.Show(ressource.GetString("Question_Save"), ressource.GetString("Title_ForwardAgent"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                EnregistreForwardAgent(True)
            End If
        End If
    End Sub

    Public Sub CloseDocument() Implements I_MdiDocument.CloseDocument
        Me.Close()
    End Sub

#End Region

#Region "Propriétés"

    Private FenParent As Form
    ''' <summary>
    ''' Starts at K_CONTACT_NEW until the opening window assigns a position.
    ''' </summary>
    Private m_IndexTransitaire As Integer = K_CONTACT_NEW

    ''' <summary>
    ''' Exposes the opening mode as an Integer. Setting it only stores the value; fields and menus
    ''' change only when InitModeOuverture runs.
    ''' </summary>
    Public Property Mode() As Integer
        Get
            Return ModeOuverture
        End Get
        Set(ByVal value As Integer)
            ModeOuverture = value
        End Set
    End Property

    ''' <summary>
    ''' Read-only twin of Mode that returns the same field.
    ''' </summary>
    Public ReadOnly Property GetModeOuverture() As Integer
        Get
            Return ModeOuverture
        End Get
    End Property

    ''' <summary>
    ''' Reads and writes the record's IDTiers directly, which is why the constructor must create
    ''' ForwardAgent before the property is used.
    ''' </summary>
    Public Property IDTiers() As Integer
        Get
            Return ForwardAgent.IDTiers
        End Get
        Set(ByVal value As Integer)
            ForwardAgent.IDTiers = value
        End Set
    End Property

    ''' <summary>
    ''' The position of this forwarding agent in the list of the window that opened it.
    ''' </summary>
    Public Property IndexTransitaire() As Integer
        Get
            Return m_IndexTransitaire
        End Get
        Set(ByVal value As Integer)
            m_IndexTransitaire = value
        End Set
    End Property

    ''' <summary>
    ''' Write-only; the window that opened this one is stored in FenParent.
    ''' </summary>
    Public WriteOnly Property FenetreParent() As Form
        Set(ByVal value As Form)
            FenParent = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Builds the controls and the empty record the window works on.
    ''' </summary>
    Public Sub New()
        ' InitializeComponent runs before the record is created, so the grids and fields exist
        ' before anything can read ForwardAgent.
        MyBase.New()
        InitializeComponent()
        ForwardAgent = New CForwardAgent
    End Sub


    ''' <summary>
    ''' Fields, colour and context menus of the window in its opening mode.
    ''' </summary>
    Private Sub InitModeOuverture()
        AppliqueModeOuverture(Me, ModeOuverture)
    End Sub


#Region "Champs obligatoires"

    ''' <summary>
    ''' Clears the error marks on code and name so that a new check shows only the fields still
    ''' missing.
    ''' </summary>
    Private Sub InitErrorProvider()
        ErrorProvider.SetError(TBX_CODE, "")
        ErrorProvider.SetError(TBX_NAME, "")
    End Sub

    ''' <summary>
    ''' The code and the name are compulsory; every missing one is flagged.
    ''' </summary>
    Private Function VerifChampsObligatoires() As Boolean
        ' Text made only of spaces counts as missing. Both fields are checked even when the first
        ' fails, so one attempt flags both.
        Dim ChampsValides As Boolean = True
        If TBX_CODE.Text.Trim = "" Then
            ErrorProvider.SetError(TBX_CODE, ressource.GetString("Various_FieldCompulsory"))
            ChampsValides = False
        End If
        If TBX_NAME.Text.Trim = "" Then
            ErrorProvider.SetError(TBX_NAME, ressource.GetString("Various_FieldCompulsory"))
            ChampsValides = False
        End If
        Return ChampsValides
    End Function

#End Region


    ''' <summary>
    ''' The context menus as the user's rights on this kind of document allow.
    ''' </summary>
    Private Sub InitMenus()
        AppliqueDroitsMenus(Me, eCategories.Category_ForwardAgent)
    End Sub


    ''' <summary>
    ''' Adds the window's icons through MenuExtender1.
    ''' </summary>
    Private Sub AfficheIcones()
        AjouteIconesFenetre(Me, MenuExtender1)
    End Sub

End Class
