' Wires the vendor form's spread grids and their context menus for site addresses and contacts.
' Each main grid and its filter grid keep matching column widths and horizontal scroll positions.
' Site and contact actions open child address or contact forms; those that open are tracked in
' FenetresEnfants, and Closing handlers such as FRM_ADDRESS_Closing receive the edits. Inline grid
' edits write straight into Vendor.CoordSite, mark that entry Etat.Change in EtatsCoordonnees and
' set Changement. The "display all" actions offer to save pending changes through EnregistreVendor
' before clearing the filter grid and reloading.
Imports FarPoint.Win.Spread
Imports SPM.Constantes
Imports SPM_Core.Module1
Imports System.Windows.Forms
Imports SPMStatus_Library.Module1
Imports SPM_Core
Imports TalvoVia
Imports SPM_Core.TOOLS
Imports FarPoint.Win.Spread.CellType

Partial Public Class FRM_VENDOR
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument

#Region "Spread"
	''' <summary>
	''' Copies the new width from the RFQ data sheet to the filter sheet so filter cells stay
	''' aligned above their columns. Only FirstColumn of each extent is copied: resizing column 3
	''' copies the width of column 3 alone.
	''' </summary>
	Private Sub FPS_RFQ_ColumnWidthChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs) Handles FPS_RFQ.ColumnWidthChanged
		Dim coll As ColumnWidthChangeExtents

		For Each coll In e.ColumnList
			FPS_RFQ_FILTRE_Sheet1.Columns(coll.FirstColumn).Width = FPS_RFQ_Sheet1.Columns(coll.FirstColumn).Width
		Next

	End Sub

	''' <summary>
	''' Mirror of the handler above in the other direction, from the RFQ filter sheet to the data
	''' sheet, using FirstColumn of each extent.
	''' </summary>
	Private Sub FPS_RFQ_FILTRE_ColumnWidthChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs)

		Dim coll As ColumnWidthChangeExtents

		For Each coll In e.ColumnList
			FPS_RFQ_Sheet1.Columns(coll.FirstColumn).Width = FPS_RFQ_FILTRE_Sheet1.Columns(coll.FirstColumn).Width
		Next

	End Sub

	''' <summary>
	''' Copies each resized PO data column's width onto the PO filter sheet, column by FirstColumn.
	''' </summary>
	Private Sub FPS_PO_ColumnWidthChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs)
		Dim coll As ColumnWidthChangeExtents

		For Each coll In e.ColumnList
			FPS_PO_FILTRE_Sheet1.Columns(coll.FirstColumn).Width = FPS_PO_Sheet1.Columns(coll.FirstColumn).Width
		Next

	End Sub

	''' <summary>
	''' Copies each resized PO filter column's width back onto the PO data sheet.
	''' </summary>
	Private Sub FPS_PO_FILTRE_ColumnWidthChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs)
		Dim coll As ColumnWidthChangeExtents

		For Each coll In e.ColumnList
			FPS_PO_Sheet1.Columns(coll.FirstColumn).Width = FPS_PO_FILTRE_Sheet1.Columns(coll.FirstColumn).Width
		Next
	End Sub

	''' <summary>
	''' Copies each resized price-list data column's width onto the price-list filter sheet.
	''' </summary>
	Private Sub FPS_PRICELIST_ColumnWidthChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs) Handles FPS_PRICELIST.ColumnWidthChanged
		Dim coll As ColumnWidthChangeExtents

		For Each coll In e.ColumnList
			FPS_PRICELIST_FILTRE_Sheet1.Columns(coll.FirstColumn).Width = FPS_PRICELIST_Sheet1.Columns(coll.FirstColumn).Width
		Next
	End Sub

	''' <summary>
	''' Copies each resized price-list filter column's width back onto the price-list data sheet.
	''' </summary>
	Private Sub FPS_PRICELIST_FILTRE_ColumnWidthChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs)
		Dim coll As ColumnWidthChangeExtents

		For Each coll In e.ColumnList
			FPS_PRICELIST_Sheet1.Columns(coll.FirstColumn).Width = FPS_PRICELIST_FILTRE_Sheet1.Columns(coll.FirstColumn).Width
		Next
	End Sub

#End Region

#Region "Site"

#Region "Actions"

	''' <summary>
	''' Opens the active row's site in Etat.Inchange. The site-index cell serves both as the key
	''' into Vendor.CoordSite and as the index given to the form. No Closing handler is attached
	''' here, so nothing is written back. The child is tracked only when open returns True.
	''' </summary>
	Private Sub CTXMNU_SITE_VIEW_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_SITE_VIEW.Click

		Dim ADDRESS As New FRM_Address(Etat.Inchange, Vendor.CoordSite(FPS_SITE_ADDRESS_Sheet1.Cells(FPS_SITE_ADDRESS_Sheet1.ActiveRowIndex, FPS_COL_VENDOR_SITE_INDEX).Value), FPS_SITE_ADDRESS_Sheet1.Cells(FPS_SITE_ADDRESS_Sheet1.ActiveRowIndex, FPS_COL_VENDOR_SITE_INDEX).Value, TBX_CODE.Text & " - " & TBX_NAME.Text, False)
		ADDRESS.MdiParent = Me.MdiParent
		ADDRESS.FenetreParent = Me
		If ADDRESS.open Then
			FenetresEnfants.Add(ADDRESS)
		End If

	End Sub

	''' <summary>
	''' A new site needs the vendor's mandatory fields to pass first. It starts from an empty
	''' CCoordonnees typed "F"c with index -1. Show is non-modal, so the result arrives later
	''' through FRM_ADDRESS_Closing. Unlike view and modify, the form is always added to
	''' FenetresEnfants.
	''' </summary>
	Private Sub CTXMNU_SITE_NEW_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_SITE_NEW.Click
		Dim ADDRESS As FRM_Address

		InitErrorProvider()

		If VerifChampsObligatoires() Then

			Dim coord As New TalvoVia.Third.CCoordonnees

			coord.Type = "F"c

			ADDRESS = New FRM_Address(Etat.Nouveau, coord, -1, TBX_CODE.Text & " - " & TBX_NAME.Text, False)
			ADDRESS.MdiParent = Me.MdiParent
			ADDRESS.FenetreParent = Me
			AddHandler ADDRESS.Closing, AddressOf FRM_ADDRESS_Closing
			ADDRESS.Show()
			FenetresEnfants.Add(ADDRESS)
		End If

	End Sub

	''' <summary>
	''' Same lookup as the view action, but in Etat.Modifie and with FRM_ADDRESS_Closing attached so
	''' the edits come back. Mandatory vendor fields are checked before anything opens.
	''' </summary>
	Private Sub CTXMNU_SITE_MODIFY_Click(ByVal sender As Object, ByVal e As System.EventArgs)
		Dim FORM_ADDRESS As FRM_Address
		Dim bOK As Boolean
		InitErrorProvider()

		bOK = VerifChampsObligatoires()

		If bOK Then

			FORM_ADDRESS = New FRM_Address(Etat.Modifie, Vendor.CoordSite(FPS_SITE_ADDRESS_Sheet1.Cells(FPS_SITE_ADDRESS_Sheet1.ActiveRowIndex, FPS_COL_VENDOR_SITE_INDEX).Value), FPS_SITE_ADDRESS_Sheet1.Cells(FPS_SITE_ADDRESS_Sheet1.ActiveRowIndex, FPS_COL_VENDOR_SITE_INDEX).Value, TBX_CODE.Text & " - " & TBX_NAME.Text, False)
			FORM_ADDRESS.MdiParent = Me.MdiParent
			FORM_ADDRESS.FenetreParent = Me
			AddHandler FORM_ADDRESS.Closing, AddressOf FRM_ADDRESS_Closing

			bOK = FORM_ADDRESS.open

			If bOK Then
				FenetresEnfants.Add(FORM_ADDRESS)
			End If
		End If
	End Sub

	Private Sub CTXMNU_SITE_DEL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_SITE_DEL.Click
		Dim comp As Integer = 0
		Dim Message As String

		' Counts rows across every selection range. For example, ranges of 2 rows and 1 row give
		' 3, so the generic multi-item question is asked instead of one naming a site.
		For i As Integer = 0 To FPS_SITE_ADDRESS_Sheet1.GetSelections().GetUpperBound(0)
			comp += FPS_SITE_ADDRESS_Sheet1.GetSelection(i).RowCount
		Next

		If comp > 1 Then
			Message = ressource.GetString("Question_DeleteSelectedItems")
		Else
			Message = ressource.GetString("Question_DeleteAddress") & " " & FPS_SITE_ADDRESS_Sheet1.Cells(FPS_SITE_ADDRESS_Sheet1.ActiveRowIndex, FPS_COL_VENDOR_SITE_NAME).Value & " ?"
		End If

		' Button2 (No) is the default, so pressing Enter does not delete.
		If MessageBox.Show(Message, ressource.GetString("Title_Address"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then

			Dim _List As New ArrayList
			Dim Position As Integer
			Dim intLine1 As Integer
			Dim intLine2 As Integer
			For intcount As Integer = 0 To FPS_SITE_ADDRESS_Sheet1.GetSelections.Length - 1

				intLine1 = FPS_SITE_ADDRESS_Sheet1.GetSelection(intcount).Row
				intLine2 = FPS_SITE_ADDRESS_Sheet1.GetSelection(intcount).Row + FPS_SITE_ADDRESS_Sheet1.GetSelection(intcount).RowCount - 1

				For intRow As Integer = intLine1 To intLine2

					' Removes the site from the vendor data by its index cell. Any contact whose
					' site cell shows this site's name then has that cell blanked, because
					' contacts reference sites by displayed name.
					SupprimerCoordSite(FPS_SITE_ADDRESS_Sheet1.Cells(intRow, FPS_COL_VENDOR_SITE_INDEX).Value)
					_List.Add(intRow)

					For index As Integer = 0 To FPS_CONTACT_Sheet1.RowCount - 1
						If FPS_CONTACT_Sheet1.Cells(index, FPS_COL_VENDOR_CONTACT_SITE).Value = FPS_SITE_ADDRESS_Sheet1.Cells(intRow, FPS_COL_VENDOR_SITE_NAME).Value Then
							FPS_CONTACT_Sheet1.Cells(index, FPS_COL_VENDOR_CONTACT_SITE).Value = ""
						End If
					Next

				Next

			Next

			' Rows are removed from the highest index down, so earlier removals do not shift rows
			' still pending. With rows 2 and 5, removing 5 first leaves row 2 in place.
			_List.Sort()

			For Position = _List.Count - 1 To 0 Step -1
				FPS_SITE_ADDRESS_Sheet1.Rows(CInt(_List.Item(Position))).Remove()
			Next

			' With the selection cleared, view and delete are disabled. New is re-enabled only
			' when the sheet is left empty. Each change is skipped for hidden menu items.
			FPS_SITE_ADDRESS_Sheet1.ClearSelection()

			If CTXMNU_SITE_VIEW.Visible Then
				CTXMNU_SITE_VIEW.Enabled = False
			End If

			If CTXMNU_SITE_DEL.Visible Then
				CTXMNU_SITE_DEL.Enabled = False
			End If

			If FPS_SITE_ADDRESS_Sheet1.RowCount = 0 Then
				If CTXMNU_SITE_NEW.Visible Then
					CTXMNU_SITE_NEW.Enabled = True
				End If
			End If

			' The form is flagged as changed only when at least one row was actually removed.
			If _List.Count > 0 Then
				Changement = True
			End If

		End If

	End Sub

	''' <summary>
	''' If site edits are pending, the user must choose. No aborts without reloading, so the unsaved
	''' edits stay on screen. Yes saves through EnregistreVendor(True) and aborts if the save fails.
	''' Only then is the filter cleared and the site grid reloaded with AfficheInfosCoord(True).
	''' </summary>
	Private Sub CTXMNU_SITE_DISPLAYALL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

		If ChangementCoordSite Then
			If MessageBox.Show(ressource.GetString("Question_SaveChanges"), ressource.GetString("Title_Vendor"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
				Exit Sub
			Else
				If EnregistreVendor(True) = False Then
					Exit Sub
				End If
			End If
		End If

		VideSpreadFiltre(FPS_SITE_ADDRESS_FILTRE_Sheet1)

		AfficheInfosCoord(True)


	End Sub


#End Region


	''' <summary>
	''' Double-click reuses the view action on the active row.
	''' </summary>
	Private Sub FPS_SITE_ADDRESS_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_SITE_ADDRESS.CellDoubleClick
		CTXMNU_SITE_VIEW_Click(sender, e)
	End Sub

	Private Sub FPS_SITE_ADDRESS_CellClick(ByVal sender As Object, ByVal e As CellClickEventArgs) Handles FPS_SITE_ADDRESS.CellClick

		' On a right-click outside the column header, a row not already selected becomes the only
		' selection and the active row. The selection handler is then invoked directly, so the
		' menu's enabled states match that row before the context menu appears.
		If e.Button = MouseButtons.Right And e.ColumnHeader = False Then
			If Not FPS_SITE_ADDRESS_Sheet1.IsSelected(e.Row, -1) Then
				FPS_SITE_ADDRESS_Sheet1.ClearSelection()
				FPS_SITE_ADDRESS_Sheet1.ActiveRowIndex = e.Row
				FPS_SITE_ADDRESS_Sheet1.AddSelection(e.Row, -1, 1, -1)
				FPS_SITE_ADDRESS_SelectionChanged(sender, New FarPoint.Win.Spread.SelectionChangedEventArgs(e.View, FPS_SITE_ADDRESS_Sheet1.GetSelection(0)))
			End If
		End If

	End Sub

	''' <summary>
	''' In Lecture mode, only view can be enabled, and only when exactly one row is selected. In
	''' other modes, new, create-from and delete are enabled whatever the row count, even zero.
	''' Hidden items are never touched.
	''' </summary>
	Private Sub FPS_SITE_ADDRESS_SelectionChanged(ByVal sender As Object, ByVal e As SelectionChangedEventArgs) Handles FPS_SITE_ADDRESS.SelectionChanged

		'gestion du menu contextuel
		Dim i As Integer
		Dim Comp As Integer = 0

		For i = 0 To FPS_SITE_ADDRESS_Sheet1.GetSelections().GetUpperBound(0)
			Comp += FPS_SITE_ADDRESS_Sheet1.GetSelections()(i).RowCount
		Next

		Select Case ModeOuverture

			Case ModeOuverture.Lecture

				If Comp = 1 Then 'une seule ligne
					If CTXMNU_SITE_VIEW.Visible Then CTXMNU_SITE_VIEW.Enabled = True
				Else
					If CTXMNU_SITE_VIEW.Visible Then CTXMNU_SITE_VIEW.Enabled = False
				End If

				If CTXMNU_SITE_DEL.Visible Then CTXMNU_SITE_DEL.Enabled = False
				If CTXMNU_SITE_NEW.Visible Then CTXMNU_SITE_NEW.Enabled = False
				If CTXMNU_SITE_CREATEFROM.Visible Then CTXMNU_SITE_CREATEFROM.Enabled = False

			Case Else


				If Comp = 1 Then 'une seule ligne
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
	''' Treats a checkbox edit as the site's default flag. When a box becomes checked, the first
	''' other checked row is unchecked, its Defaut is cleared and the row is marked changed; Exit
	''' For stops after that one row. The clicked row's Defaut is then toggled rather than read from
	''' the cell, so model and cell must already agree. Ignored in Lecture mode.
	''' </summary>
	Private Sub FPS_SITE_ADDRESS_ButtonClicked(ByVal sender As Object, ByVal e As EditorNotifyEventArgs) Handles FPS_SITE_ADDRESS.ButtonClicked

		If TypeOf e.EditingControl Is FarPoint.Win.FpCheckBox Then

			If Not ModeOuverture = ModeOuverture.Lecture Then

				If FPS_SITE_ADDRESS_Sheet1.Cells(e.Row, e.Column).Value = True Then
					For i As Integer = 0 To FPS_SITE_ADDRESS_Sheet1.RowCount - 1
						If i <> e.Row Then
							If FPS_SITE_ADDRESS_Sheet1.Cells(i, e.Column).Value = True Then
								FPS_SITE_ADDRESS_Sheet1.Cells(i, e.Column).Value = False
								Vendor.CoordSite(FPS_SITE_ADDRESS_Sheet1.Cells(i, FPS_COL_VENDOR_SITE_INDEX).Value).Defaut = False
								EtatsCoordonnees(FPS_SITE_ADDRESS_Sheet1.Cells(i, FPS_COL_VENDOR_SITE_INDEX).Value) = Etat.Change
								Exit For
							End If
						End If
					Next
				End If

				Vendor.CoordSite(FPS_SITE_ADDRESS_Sheet1.Cells(e.Row, FPS_COL_VENDOR_SITE_INDEX).Value).Defaut = Not Vendor.CoordSite(FPS_SITE_ADDRESS_Sheet1.Cells(e.Row, FPS_COL_VENDOR_SITE_INDEX).Value).Defaut
				EtatsCoordonnees(FPS_SITE_ADDRESS_Sheet1.Cells(e.Row, FPS_COL_VENDOR_SITE_INDEX).Value) = Etat.Change
				Changement = True

			End If

		End If

	End Sub

	''' <summary>
	''' Reads the currency code chosen in the active row and stores it on that site. A -1 cell
	''' value, no item chosen, is stored as IDDevise 0.
	''' </summary>
	Private Sub ComboSpreadSiteCurrency_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboSpreadSiteCurrency.SelectedIndexChanged
		Dim iRow As Integer = FPS_SITE_ADDRESS_Sheet1.ActiveRowIndex
		Dim iCodeCurrency As Integer = FPS_SITE_ADDRESS_Sheet1.Cells(iRow, FPS_COL_VENDOR_SITE_CURRENCY).Value

		If iCodeCurrency = -1 Then
			iCodeCurrency = 0
		End If

		Vendor.CoordSite(FPS_SITE_ADDRESS_Sheet1.Cells(iRow, FPS_COL_VENDOR_SITE_INDEX).Value).IDDevise = iCodeCurrency
		EtatsCoordonnees(FPS_SITE_ADDRESS_Sheet1.Cells(iRow, FPS_COL_VENDOR_SITE_INDEX).Value) = Etat.Change
		Changement = True
	End Sub

	''' <summary>
	''' Same flow as the currency combo: the VAT code of the active row goes to IDTVA, with -1
	''' stored as 0.
	''' </summary>
	Private Sub ComboSpreadSiteVAT_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboSpreadSiteVAT.SelectedIndexChanged

		Dim iRow As Integer = FPS_SITE_ADDRESS_Sheet1.ActiveRowIndex
		Dim iVATCode As Integer = FPS_SITE_ADDRESS_Sheet1.Cells(iRow, FPS_COL_VENDOR_SITE_VAT).Value

		If iVATCode = -1 Then
			iVATCode = 0
		End If

		Vendor.CoordSite(FPS_SITE_ADDRESS_Sheet1.Cells(iRow, FPS_COL_VENDOR_SITE_INDEX).Value).IDTVA = iVATCode
		EtatsCoordonnees(FPS_SITE_ADDRESS_Sheet1.Cells(iRow, FPS_COL_VENDOR_SITE_INDEX).Value) = Etat.Change
		Changement = True

	End Sub

	''' <summary>
	''' Enter opens the active site, as a double-click does.
	''' </summary>
	Private Sub FPS_SITE_ADDRESS_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FPS_SITE_ADDRESS.KeyPress
		If e.KeyChar = Chr(Keys.Return) Then
			CTXMNU_SITE_VIEW_Click(sender, e)
		End If

	End Sub

	''' <summary>
	''' Scrolls the filter grid to the same first visible column as the site grid, and the next
	''' handler does the reverse, so the two stay aligned.
	''' </summary>
	Private Sub FPS_SITE_ADDRESS_LeftChange(ByVal sender As Object, ByVal e As LeftChangeEventArgs) Handles FPS_SITE_ADDRESS.LeftChange
		FPS_SITE_ADDRESS_FILTRE.ShowColumn(0, e.NewLeft, HorizontalPosition.Left)
	End Sub

	Private Sub FPS_SITE_ADDRESS_FILTRE_LeftChange(ByVal sender As Object, ByVal e As LeftChangeEventArgs) Handles FPS_SITE_ADDRESS_FILTRE.LeftChange
		FPS_SITE_ADDRESS.ShowColumn(0, e.NewLeft, HorizontalPosition.Left)
	End Sub

	''' <summary>
	''' Copying an existing address needs a saved vendor. If site or main-coordinate edits are
	''' pending, or IDTiers is 0, the user is asked to save first; No or a failed save aborts. The
	''' single-select list is restricted to this vendor's IDTiers, and DuplicateAddressToSite
	''' handles the pick when the list closes.
	''' </summary>
	Private Sub CTXMNU_SITE_CREATEFROM_Click(ByVal sender As Object, ByVal e As System.EventArgs)

		If ChangementCoordSite Or ChangementCoordPrinc Or Vendor.IDTiers = 0 Then
			If MessageBox.Show(ressource.GetString("Question_SaveChanges"), ressource.GetString("Title_Vendor"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
				Exit Sub
			Else
				If EnregistreVendor(True) = False Then
					Exit Sub
				End If
			End If
		End If

		Dim criteres As New FRM_Liste.ListeSitesTiers
		criteres.IDTiers = Vendor.IDTiers

		Dim FORM_SELECTADDRESS As New FRM_Liste(criteres, True, OperationMode.SingleSelect, True, Nothing, True, -1, True, False, False)
		FORM_SELECTADDRESS.MdiParent = Me.MdiParent
		FORM_SELECTADDRESS.FenetreParent = Me

		AddHandler FORM_SELECTADDRESS.Closing, AddressOf DuplicateAddressToSite

		If FORM_SELECTADDRESS.Open Then
			FenetresEnfants.Add(FORM_SELECTADDRESS)
		End If

	End Sub

#End Region

#Region "Contact"

#Region "Actions"

	''' <summary>
	''' Outside Lecture mode, viewing is redirected to modify. Otherwise the contact opens in
	''' ModeOuverture.Lecture with index -1 and no Closing handler, so nothing comes back.
	''' </summary>
	Private Sub CTXMNU_CONTACT_VIEW_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_CONTACT_VIEW.Click

		If ModeOuverture <> ModeOuverture.Lecture Then
			CTXMNU_CONTACT_MODIFY_Click(sender, e)
			Exit Sub
		End If

		Dim FORM_CONTACT As New FRM_Contact(ModeOuverture.Lecture, Vendor.Contact(FPS_CONTACT_Sheet1.Cells(FPS_CONTACT_Sheet1.ActiveRowIndex, FPS_COL_VENDOR_CONTACT_INDEX).Value), -1, TBX_CODE.Text & " - " & TBX_NAME.Text, False)
		FORM_CONTACT.MdiParent = Me.MdiParent
		FORM_CONTACT.FenetreParent = Me

		Dim bOK As Boolean
		bOK = FORM_CONTACT.open

		If bOK Then
			FenetresEnfants.Add(FORM_CONTACT)
		End If

	End Sub

	''' <summary>
	''' A new contact carries the vendor's IDTiers, which is 0 for a vendor not yet saved. Shown
	''' non-modally, it is always tracked, and its result arrives through FRM_CONTACT_Closing.
	''' </summary>
	Private Sub CTXMNU_CONTACT_NEW_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_CONTACT_NEW.Click

		InitErrorProvider()

		If VerifChampsObligatoires() Then

			Dim contact As New TalvoVia.Third.CContact

			contact.IDTiers = Vendor.IDTiers

			Dim FORM_CONTACT As New FRM_Contact(Etat.Nouveau, contact, -1, TBX_CODE.Text & " - " & TBX_NAME.Text, False)
			FORM_CONTACT.MdiParent = Me.MdiParent
			FORM_CONTACT.FenetreParent = Me
			AddHandler FORM_CONTACT.Closing, AddressOf FRM_CONTACT_Closing
			FORM_CONTACT.Show()
			FenetresEnfants.Add(FORM_CONTACT)

		End If

	End Sub

	''' <summary>
	''' In Lecture mode this redirects to view. View and modify redirect to each other only under
	''' opposite modes, so they cannot loop. The active row's index cell is both the Vendor.Contact
	''' key and the index given to the form.
	''' </summary>
	Private Sub CTXMNU_CONTACT_MODIFY_Click(ByVal sender As Object, ByVal e As System.EventArgs)
		Dim bOK As Boolean

		If ModeOuverture = ModeOuverture.Lecture Then
			CTXMNU_CONTACT_VIEW_Click(sender, e)
			Exit Sub
		End If

		InitErrorProvider()

		bOK = VerifChampsObligatoires()

		If bOK Then
			Dim FORM_CONTACT As New FRM_Contact(Etat.Modifie, Vendor.Contact(FPS_CONTACT_Sheet1.Cells(FPS_CONTACT_Sheet1.ActiveRowIndex, FPS_COL_VENDOR_CONTACT_INDEX).Value), FPS_CONTACT_Sheet1.Cells(FPS_CONTACT_Sheet1.ActiveRowIndex, FPS_COL_VENDOR_CONTACT_INDEX).Value, TBX_CODE.Text & " - " & TBX_NAME.Text, False)
			FORM_CONTACT.MdiParent = Me.MdiParent
			FORM_CONTACT.FenetreParent = Me
			AddHandler FORM_CONTACT.Closing, AddressOf FRM_CONTACT_Closing
			bOK = FORM_CONTACT.open
			If bOK Then
				FenetresEnfants.Add(FORM_CONTACT)
			End If
		End If
	End Sub

	''' <summary>
	''' Same selection counting, default-No confirmation and bottom-up row removal as the site
	''' delete. Each contact is removed through SupprimerContact, and no other grid is updated.
	''' </summary>
	Private Sub CTXMNU_CONTACT_DEL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_CONTACT_DEL.Click

		Dim comp As Integer = 0
		Dim Message As String

		For i As Integer = 0 To FPS_CONTACT_Sheet1.GetSelections().GetUpperBound(0)
			comp += FPS_CONTACT_Sheet1.GetSelection(i).RowCount
		Next

		If comp > 1 Then
			Message = ressource.GetString("Question_DeleteSelectedItems")
		Else
			Message = ressource.GetString("Question_DeleteContact") & " " & FPS_CONTACT_Sheet1.Cells(FPS_CONTACT_Sheet1.ActiveRowIndex, FPS_COL_VENDOR_CONTACT_FIRSTNAME).Value & " " & FPS_CONTACT_Sheet1.Cells(FPS_CONTACT_Sheet1.ActiveRowIndex, FPS_COL_VENDOR_CONTACT_LASTNAME).Value & " ?"
		End If

		If MessageBox.Show(Message, ressource.GetString("Title_Contact"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then

			Dim _List As New ArrayList
			Dim Position As Integer
			Dim intLine1 As Integer
			Dim intLine2 As Integer

			For intcount As Integer = 0 To FPS_CONTACT_Sheet1.GetSelections.Length - 1

				intLine1 = FPS_CONTACT_Sheet1.GetSelection(intcount).Row
				intLine2 = FPS_CONTACT_Sheet1.GetSelection(intcount).Row + FPS_CONTACT_Sheet1.GetSelection(intcount).RowCount - 1

				For intRow As Integer = intLine1 To intLine2

					SupprimerContact(FPS_CONTACT_Sheet1.Cells(intRow, FPS_COL_VENDOR_CONTACT_INDEX).Value)

					_List.Add(intRow)

				Next

			Next

			_List.Sort()

			For Position = _List.Count - 1 To 0 Step -1
				FPS_CONTACT_Sheet1.Rows(CInt(_List.Item(Position))).Remove()
			Next

			FPS_CONTACT_Sheet1.ClearSelection()

			If CTXMNU_CONTACT_VIEW.Visible Then CTXMNU_CONTACT_VIEW.Enabled = False
			If CTXMNU_CONTACT_DEL.Visible Then CTXMNU_CONTACT_DEL.Enabled = False
			If FPS_CONTACT_Sheet1.RowCount = 0 Then
				If CTXMNU_CONTACT_NEW.Visible Then CTXMNU_CONTACT_NEW.Enabled = True
			End If

			If _List.Count > 0 Then
				Changement = True
			End If

		End If

	End Sub

	''' <summary>
	''' Any pending contact, main-coordinate or site change triggers the save prompt. No or a failed
	''' EnregistreVendor(True) aborts before the contact filter is cleared and
	''' AfficheInfosContact(True) reloads the grid.
	''' </summary>
	Private Sub CTXMNU_CONTACT_DISPLAYALL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

		If ChangementContact Or ChangementCoordPrinc Or ChangementCoordSite Then
			If MessageBox.Show(ressource.GetString("Question_SaveChanges"), ressource.GetString("Title_Vendor"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
				Exit Sub
			Else
				If EnregistreVendor(True) = False Then
					Exit Sub
				End If
			End If
		End If

		VideSpreadFiltre(FPS_CONTACT_FILTRE_Sheet1)

		AfficheInfosContact(True)

	End Sub

#End Region


#End Region

End Class
