' Keeps a site's invoicing addresses, delivery addresses and contacts in step across three stores:
' the arrays on CSite, parallel state arrays (EtatsCoordFact, EtatsCoordLiv, EtatsContacts) and
' three spreadsheet sheets. Each sheet row holds an index column that points into its array, so
' adding appends to the array, the state array and the sheet together. Removing an unsaved entry
' shifts the array down and renumbers every sheet index above it, while an entry that already has
' an ID is blanked and marked Etat.Change instead. Adding and deleting move a counter on the
' matching filter sheet by one, and renaming an address carries the new site name into the contact
' sheet. Option Strict Off lets the Object cell values be compared and decremented as numbers
' through late binding.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread.Model

Partial Public Class FRM_Site
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument
#Region "Variables"

#End Region

#Region "Fonctions CoordFact"
    ''' <summary>
    ''' Removes invoicing entry Index from both CSite.CoordFact and EtatsCoordFact.
    ''' SupprimerCoordFact calls it only for entries whose IDCoord is 0.
    ''' </summary>
    Private Sub RetireCoordFactTableau(ByVal Index As Integer)
        Dim i As Integer

        ' Sheet rows whose index is greater than Index are decremented so they follow their
        ' entries one slot down. For example, removing 1 from indices 0,1,2,3 turns 2 into 1 and 3
        ' into 2.
        For i = 0 To FPS_INVOICING_ADDRESS_Sheet1.RowCount - 1
            If FPS_INVOICING_ADDRESS_Sheet1.Cells(i, FPS_COL_SITE_INVOICING_INDEX).Value > Index Then
                FPS_INVOICING_ADDRESS_Sheet1.Cells(i, FPS_COL_SITE_INVOICING_INDEX).Value -= 1
            End If
        Next

        ' Shifts each later entry and its state down one slot. When Index is already the upper
        ' bound, this loop runs zero times.
        For i = Index + 1 To CSite.CoordFact.GetUpperBound(0)
            CSite.CoordFact(i - 1) = CSite.CoordFact(i)
            EtatsCoordFact(i - 1) = EtatsCoordFact(i)
        Next

        ' A one-element array becomes Nothing rather than an empty array. AjouterCoordFact tests
        ' Is Nothing to decide whether to start again with ReDim (0).
        If CSite.CoordFact.GetUpperBound(0) > 0 Then
            ReDim Preserve CSite.CoordFact(CSite.CoordFact.GetUpperBound(0) - 1)
        Else
            CSite.CoordFact = Nothing
        End If

        ' The state array is trimmed against its own bound, so it stays the same length as
        ' CoordFact only while both arrays grow together in AjouterCoordFact.
        If EtatsCoordFact.GetUpperBound(0) > 0 Then
            ReDim Preserve EtatsCoordFact(EtatsCoordFact.GetUpperBound(0) - 1)
        Else
            EtatsCoordFact = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Appends an invoicing address to CSite.CoordFact, adds a sheet row for it, increments the
    ''' filter counter and raises the change flags.
    ''' </summary>
    Private Sub AjouterCoordFact(ByVal Coordonnee As TalvoVia.Third.CCoordonnees)
        Dim Index As Integer
        Dim Row As Integer

        ' A Nothing array gets a single slot. Otherwise the array grows by one and keeps its
        ' contents.
        If CSite.CoordFact Is Nothing Then
            ReDim CSite.CoordFact(0)
        Else
            ReDim Preserve CSite.CoordFact(CSite.CoordFact.GetUpperBound(0) + 1)
        End If
        CSite.CoordFact(CSite.CoordFact.GetUpperBound(0)) = Coordonnee
        ' EtatsCoordFact is sized from CoordFact's bound so both arrays share indices, and the new
        ' slot is marked Etat.Change.
        ReDim Preserve EtatsCoordFact(CSite.CoordFact.GetUpperBound(0))
        EtatsCoordFact(CSite.CoordFact.GetUpperBound(0)) = Etat.Change

        ' The new entry sits in the last slot. With two entries (bound 1), Index is 2, and the row
        ' is appended at the old RowCount, so 5 rows give row 5. The index cell, not the row
        ' position, links that row to the entry.
        Index = CSite.CoordFact.GetUpperBound(0)
        Row = FPS_INVOICING_ADDRESS_Sheet1.RowCount
        FPS_INVOICING_ADDRESS_Sheet1.RowCount += 1
        FPS_INVOICING_ADDRESS_Sheet1.Cells(Row, FPS_COL_SITE_INVOICING_INDEX).Value = Index
        FPS_INVOICING_ADDRESS_Sheet1.Cells(Row, FPS_COL_SITE_INVOICING_NAME).Value = CSite.CoordFact(Index).NomSite
        FPS_INVOICING_ADDRESS_Sheet1.Cells(Row, FPS_COL_SITE_INVOICING_PHONE).Value = CSite.CoordFact(Index).Tel
        FPS_INVOICING_ADDRESS_Sheet1.Cells(Row, FPS_COL_SITE_INVOICING_FAX).Value = CSite.CoordFact(Index).Fax
        FPS_INVOICING_ADDRESS_Sheet1.Cells(Row, FPS_COL_SITE_INVOICING_MAIL).Value = CSite.CoordFact(Index).Mail
        FPS_INVOICING_ADDRESS_Sheet1.Cells(Row, FPS_COL_SITE_INVOICING_CITY).Value = CSite.CoordFact(Index).Ville
        FPS_INVOICING_ADDRESS_Sheet1.Cells(Row, FPS_COL_SITE_INVOICING_DEFAULT).Value = CSite.CoordFact(Index).Defaut
        ' Currency and VAT come from the form's combo boxes and are written to both the cell and
        ' the entry, replacing whatever the incoming address carried.
        FPS_INVOICING_ADDRESS_Sheet1.Cells(Row, FPS_COL_SITE_INVOICING_CURRENCY).Value = CBX_CURRENCY.SelectedValue
        CSite.CoordFact(Index).IDDevise = CBX_CURRENCY.SelectedValue
        FPS_INVOICING_ADDRESS_Sheet1.Cells(Row, FPS_COL_SITE_INVOICING_VAT).Value = CBX_VAT.SelectedValue
        CSite.CoordFact(Index).IDTVA = CBX_VAT.SelectedValue


        ' Increases the filter sheet's counter by one. SupprimerCoordFact passes -1 for the
        ' reverse.
        AjouteXElementsCompteur(FPS_INVOICING_ADDRESS_FILTRE_Sheet1, 1)

        ChangementCoordFact = True
        Changement = True
    End Sub
    ''' <summary>
    ''' Refreshes the sheet row for invoicing entry Index from the entry stored in CSite.CoordFact
    ''' and renames matching contact site cells when the site name changed.
    ''' </summary>
    Private Sub ModifierCoordFact(ByVal Index As Integer, ByVal Coordonnee As TalvoVia.Third.CCoordonnees)
        Dim i As Integer
        Dim Row As Integer
        Dim NomSite As String

        EtatsCoordFact(Index) = Etat.Change

        ' Finds the row whose index cell equals Index. If several rows match, the last one wins.
        ' If none matches, Row stays 0 and NomSite stays Nothing.
        For i = 0 To FPS_INVOICING_ADDRESS_Sheet1.RowCount - 1
            If FPS_INVOICING_ADDRESS_Sheet1.Cells(i, FPS_COL_SITE_INVOICING_INDEX).Value = Index Then
                Row = i
                ' The old name is captured before the cells are overwritten, because the rename
                ' step below compares against it.
                NomSite = CStr(FPS_INVOICING_ADDRESS_Sheet1.Cells(i, FPS_COL_SITE_INVOICING_NAME).Value)
            End If
        Next

        FPS_INVOICING_ADDRESS_Sheet1.Cells(Row, FPS_COL_SITE_INVOICING_NAME).Value = CSite.CoordFact(Index).NomSite
        FPS_INVOICING_ADDRESS_Sheet1.Cells(Row, FPS_COL_SITE_INVOICING_PHONE).Value = CSite.CoordFact(Index).Tel
        FPS_INVOICING_ADDRESS_Sheet1.Cells(Row, FPS_COL_SITE_INVOICING_FAX).Value = CSite.CoordFact(Index).Fax
        FPS_INVOICING_ADDRESS_Sheet1.Cells(Row, FPS_COL_SITE_INVOICING_MAIL).Value = CSite.CoordFact(Index).Mail
        FPS_INVOICING_ADDRESS_Sheet1.Cells(Row, FPS_COL_SITE_INVOICING_CITY).Value = CSite.CoordFact(Index).Ville
        FPS_INVOICING_ADDRESS_Sheet1.Cells(Row, FPS_COL_SITE_INVOICING_DEFAULT).Value = CSite.CoordFact(Index).Defaut
        ' Unlike AjouterCoordFact, currency and VAT here are taken from the stored entry, not from
        ' the combo boxes.
        FPS_INVOICING_ADDRESS_Sheet1.Cells(Row, FPS_COL_SITE_INVOICING_CURRENCY).Value = CSite.CoordFact(Index).IDDevise

        FPS_INVOICING_ADDRESS_Sheet1.Cells(Row, FPS_COL_SITE_INVOICING_VAT).Value = CSite.CoordFact(Index).IDTVA


        ' Contact rows whose site cell equals the old name get the new one. For example, "Lyon"
        ' becomes "Lyon Nord" in every such cell. Only the contact sheet cells change here, not
        ' the CSite.Contact entries.
        If NomSite <> CSite.CoordFact(Index).NomSite Then
            For i = 0 To FPS_CONTACT_Sheet1.RowCount - 1
                If FPS_CONTACT_Sheet1.Cells(i, FPS_COL_SITE_CONTACT_SITE).Value = NomSite Then
                    FPS_CONTACT_Sheet1.Cells(i, FPS_COL_SITE_CONTACT_SITE).Value = CSite.CoordFact(Index).NomSite
                End If
            Next
        End If
        ChangementCoordFact = True
        Changement = True
    End Sub
    ''' <summary>
    ''' Deletes invoicing entry index, either outright or by blanking it.
    ''' </summary>
    Private Sub SupprimerCoordFact(ByVal index As Integer)
        ' An entry with IDCoord 0 is dropped from the arrays. An entry with an ID stays in place
        ' with NomSite and Type cleared and its state set to Etat.Change.
        If CSite.CoordFact(index).IDCoord = 0 Then
            RetireCoordFactTableau(index)
        Else
            CSite.CoordFact(index).NomSite = Nothing
            CSite.CoordFact(index).Type = Nothing
            EtatsCoordFact(index) = Etat.Change
            ChangementCoordFact = True
            Changement = True
        End If
        ' The filter counter is decremented in both branches.
        AjouteXElementsCompteur(FPS_INVOICING_ADDRESS_FILTRE_Sheet1, -1)
    End Sub
#End Region

#Region "Fonctions CoordLiv"
    ''' <summary>
    ''' Mirrors RetireCoordFactTableau for the delivery array, its state array and the delivery
    ''' sheet, including the reset to Nothing when the last element goes.
    ''' </summary>
    Private Sub RetireCoordLivTableau(ByVal Index As Integer)
        Dim i As Integer

        For i = 0 To FPS_DELIVERY_ADDRESS_Sheet1.RowCount - 1
            If FPS_DELIVERY_ADDRESS_Sheet1.Cells(i, FPS_COL_SITE_DELIVERY_INDEX).Value > Index Then
                FPS_DELIVERY_ADDRESS_Sheet1.Cells(i, FPS_COL_SITE_DELIVERY_INDEX).Value -= 1
            End If
        Next

        For i = Index + 1 To CSite.CoordLiv.GetUpperBound(0)
            CSite.CoordLiv(i - 1) = CSite.CoordLiv(i)
            EtatsCoordLiv(i - 1) = EtatsCoordLiv(i)
        Next

        If CSite.CoordLiv.GetUpperBound(0) > 0 Then
            ReDim Preserve CSite.CoordLiv(CSite.CoordLiv.GetUpperBound(0) - 1)
        Else
            CSite.CoordLiv = Nothing
        End If

        If EtatsCoordLiv.GetUpperBound(0) > 0 Then
            ReDim Preserve EtatsCoordLiv(EtatsCoordLiv.GetUpperBound(0) - 1)
        Else
            EtatsCoordLiv = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Mirrors AjouterCoordFact for delivery addresses: it appends to CSite.CoordLiv and
    ''' EtatsCoordLiv, adds a sheet row whose index cell points at the new slot, and bumps the
    ''' delivery filter counter.
    ''' </summary>
    Private Sub AjouterCoordLiv(ByVal Coordonnee As TalvoVia.Third.CCoordonnees)
        Dim Index As Integer
        Dim Row As Integer

        If CSite.CoordLiv Is Nothing Then
            ReDim CSite.CoordLiv(0)
        Else
            ReDim Preserve CSite.CoordLiv(CSite.CoordLiv.GetUpperBound(0) + 1)
        End If
        CSite.CoordLiv(CSite.CoordLiv.GetUpperBound(0)) = Coordonnee
        ReDim Preserve EtatsCoordLiv(CSite.CoordLiv.GetUpperBound(0))
        EtatsCoordLiv(CSite.CoordLiv.GetUpperBound(0)) = Etat.Change

        Index = CSite.CoordLiv.GetUpperBound(0)
        Row = FPS_DELIVERY_ADDRESS_Sheet1.RowCount
        FPS_DELIVERY_ADDRESS_Sheet1.RowCount += 1
        FPS_DELIVERY_ADDRESS_Sheet1.Cells(Row, FPS_COL_SITE_DELIVERY_INDEX).Value = Index
        FPS_DELIVERY_ADDRESS_Sheet1.Cells(Row, FPS_COL_SITE_DELIVERY_NAME).Value = CSite.CoordLiv(Index).NomSite
        FPS_DELIVERY_ADDRESS_Sheet1.Cells(Row, FPS_COL_SITE_DELIVERY_PHONE).Value = CSite.CoordLiv(Index).Tel
        FPS_DELIVERY_ADDRESS_Sheet1.Cells(Row, FPS_COL_SITE_DELIVERY_FAX).Value = CSite.CoordLiv(Index).Fax
        FPS_DELIVERY_ADDRESS_Sheet1.Cells(Row, FPS_COL_SITE_DELIVERY_MAIL).Value = CSite.CoordLiv(Index).Mail
        FPS_DELIVERY_ADDRESS_Sheet1.Cells(Row, FPS_COL_SITE_DELIVERY_CITY).Value = CSite.CoordLiv(Index).Ville
        FPS_DELIVERY_ADDRESS_Sheet1.Cells(Row, FPS_COL_SITE_DELIVERY_DEFAULT).Value = CSite.CoordLiv(Index).Defaut
        ' As with invoicing, the new delivery address takes the currency and VAT currently
        ' selected on the form, stored in both the cell and the entry.
        FPS_DELIVERY_ADDRESS_Sheet1.Cells(Row, FPS_COL_SITE_DELIVERY_CURRENCY).Value = CBX_CURRENCY.SelectedValue
        CSite.CoordLiv(Index).IDDevise = CBX_CURRENCY.SelectedValue
        FPS_DELIVERY_ADDRESS_Sheet1.Cells(Row, FPS_COL_SITE_DELIVERY_VAT).Value = CBX_VAT.SelectedValue
        CSite.CoordLiv(Index).IDTVA = CBX_VAT.SelectedValue

        AjouteXElementsCompteur(FPS_DELIVERY_ADDRESS_FILTRE_Sheet1, 1)

        ChangementCoordLiv = True
        Changement = True
    End Sub
    ''' <summary>
    ''' Mirrors ModifierCoordFact. The row is located by its index cell, refilled from
    ''' CSite.CoordLiv(Index), and the old site name is kept for the contact rename.
    ''' </summary>
    Private Sub ModifierCoordLiv(ByVal Index As Integer, ByVal Coordonnee As TalvoVia.Third.CCoordonnees)
        Dim i As Integer
        Dim Row As Integer
        Dim NomSite As String

        EtatsCoordLiv(Index) = Etat.Change

        For i = 0 To FPS_DELIVERY_ADDRESS_Sheet1.RowCount - 1
            If FPS_DELIVERY_ADDRESS_Sheet1.Cells(i, FPS_COL_SITE_DELIVERY_INDEX).Value = Index Then
                Row = i
                NomSite = CStr(FPS_DELIVERY_ADDRESS_Sheet1.Cells(i, FPS_COL_SITE_DELIVERY_NAME).Value)
            End If
        Next

        FPS_DELIVERY_ADDRESS_Sheet1.Cells(Row, FPS_COL_SITE_DELIVERY_NAME).Value = CSite.CoordLiv(Index).NomSite
        FPS_DELIVERY_ADDRESS_Sheet1.Cells(Row, FPS_COL_SITE_DELIVERY_PHONE).Value = CSite.CoordLiv(Index).Tel
        FPS_DELIVERY_ADDRESS_Sheet1.Cells(Row, FPS_COL_SITE_DELIVERY_FAX).Value = CSite.CoordLiv(Index).Fax
        FPS_DELIVERY_ADDRESS_Sheet1.Cells(Row, FPS_COL_SITE_DELIVERY_MAIL).Value = CSite.CoordLiv(Index).Mail
        FPS_DELIVERY_ADDRESS_Sheet1.Cells(Row, FPS_COL_SITE_DELIVERY_CITY).Value = CSite.CoordLiv(Index).Ville
        FPS_DELIVERY_ADDRESS_Sheet1.Cells(Row, FPS_COL_SITE_DELIVERY_DEFAULT).Value = CSite.CoordLiv(Index).Defaut
        FPS_DELIVERY_ADDRESS_Sheet1.Cells(Row, FPS_COL_SITE_DELIVERY_CURRENCY).Value = CSite.CoordLiv(Index).IDDevise

        FPS_DELIVERY_ADDRESS_Sheet1.Cells(Row, FPS_COL_SITE_DELIVERY_VAT).Value = CSite.CoordLiv(Index).IDTVA

        ' A renamed delivery site is propagated to contact rows whose site cell held the old name,
        ' in the same way as for invoicing addresses.
        If NomSite <> CSite.CoordLiv(Index).NomSite Then
            For i = 0 To FPS_CONTACT_Sheet1.RowCount - 1
                If FPS_CONTACT_Sheet1.Cells(i, FPS_COL_SITE_CONTACT_SITE).Value = NomSite Then
                    FPS_CONTACT_Sheet1.Cells(i, FPS_COL_SITE_CONTACT_SITE).Value = CSite.CoordLiv(Index).NomSite
                End If
            Next
        End If
        ChangementCoordLiv = True
        Changement = True
    End Sub
    ''' <summary>
    ''' Mirrors SupprimerCoordFact: entries with IDCoord 0 are removed, others are blanked and
    ''' marked Etat.Change, and the counter drops by one either way.
    ''' </summary>
    Private Sub SupprimerCoordLiv(ByVal index As Integer)
        If CSite.CoordLiv(index).IDCoord = 0 Then
            RetireCoordLivTableau(index)
        Else
            CSite.CoordLiv(index).NomSite = Nothing
            CSite.CoordLiv(index).Type = Nothing
            EtatsCoordLiv(index) = Etat.Change
            ChangementCoordLiv = True
            Changement = True
        End If
        AjouteXElementsCompteur(FPS_DELIVERY_ADDRESS_FILTRE_Sheet1, -1)
    End Sub
#End Region

#Region "Fonctions Contact"
    ''' <summary>
    ''' Removes contact index from CSite.Contact and EtatsContacts and renumbers contact sheet
    ''' indices above it. A single remaining element leaves both arrays Nothing.
    ''' </summary>
    Private Sub RetireContactTableau(ByVal index As Integer)
        Dim i As Integer

        For i = 0 To FPS_CONTACT_Sheet1.RowCount - 1
            If FPS_CONTACT_Sheet1.Cells(i, FPS_COL_SITE_CONTACT_INDEX).Value > index Then
                FPS_CONTACT_Sheet1.Cells(i, FPS_COL_SITE_CONTACT_INDEX).Value -= 1
            End If
        Next

        For i = index + 1 To CSite.Contact.GetUpperBound(0)
            CSite.Contact(i - 1) = CSite.Contact(i)
            EtatsContacts(i - 1) = EtatsContacts(i)
        Next

        If CSite.Contact.GetUpperBound(0) > 0 Then
            ReDim Preserve CSite.Contact(CSite.Contact.GetUpperBound(0) - 1)
        Else
            CSite.Contact = Nothing
        End If

        If EtatsContacts.GetUpperBound(0) > 0 Then
            ReDim Preserve EtatsContacts(EtatsContacts.GetUpperBound(0) - 1)
        Else
            EtatsContacts = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Appends a contact to CSite.Contact and EtatsContacts, adds its sheet row with the new slot
    ''' number in the index cell, and bumps the contact filter counter.
    ''' </summary>
    Private Sub AjouterContact(ByVal Contact As TalvoVia.Third.CContact)
        Dim Index As Integer
        Dim Row As Integer

        If CSite.Contact Is Nothing Then
            ReDim CSite.Contact(0)
        Else
            ReDim Preserve CSite.Contact(CSite.Contact.GetUpperBound(0) + 1)
        End If
        CSite.Contact(CSite.Contact.GetUpperBound(0)) = Contact
        ReDim Preserve EtatsContacts(CSite.Contact.GetUpperBound(0))
        EtatsContacts(CSite.Contact.GetUpperBound(0)) = Etat.Change

        Index = CSite.Contact.GetUpperBound(0)
        Row = FPS_CONTACT_Sheet1.RowCount
        FPS_CONTACT_Sheet1.RowCount += 1
        FPS_CONTACT_Sheet1.Cells(Row, FPS_COL_SITE_CONTACT_INDEX).Value = Index
        FPS_CONTACT_Sheet1.Cells(Row, FPS_COL_SITE_CONTACT_LASTNAME).Value = CSite.Contact(Index).Nom
        FPS_CONTACT_Sheet1.Cells(Row, FPS_COL_SITE_CONTACT_FIRSTNAME).Value = CSite.Contact(Index).Prenom
        FPS_CONTACT_Sheet1.Cells(Row, FPS_COL_SITE_CONTACT_PHONE).Value = CSite.Contact(Index).Tel
        FPS_CONTACT_Sheet1.Cells(Row, FPS_COL_SITE_CONTACT_MOBILE).Value = CSite.Contact(Index).Portable
        FPS_CONTACT_Sheet1.Cells(Row, FPS_COL_SITE_CONTACT_FAX).Value = CSite.Contact(Index).Fax
        FPS_CONTACT_Sheet1.Cells(Row, FPS_COL_SITE_CONTACT_MAIL).Value = CSite.Contact(Index).Mail
        FPS_CONTACT_Sheet1.Cells(Row, FPS_COL_SITE_CONTACT_DEFAULT).Value = CSite.Contact(Index).Defaut
        ' This site name cell is the value that ModifierCoordFact and ModifierCoordLiv match when
        ' an address is renamed.
        FPS_CONTACT_Sheet1.Cells(Row, FPS_COL_SITE_CONTACT_SITE).Value = CSite.Contact(Index).NomSite
        FPS_CONTACT_Sheet1.Cells(Row, FPS_COL_SITE_CONTACT_FUNCTION).Value = CSite.Contact(Index).Fonction
        FPS_CONTACT_Sheet1.Cells(Row, FPS_COL_SITE_CONTACT_DEPARTMENT).Value = CSite.Contact(Index).Departement

        AjouteXElementsCompteur(FPS_CONTACT_FILTRE_Sheet1, 1)

        ChangementContact = True
        Changement = True
    End Sub
    ''' <summary>
    ''' Refreshes the contact sheet row whose index cell equals Index from CSite.Contact(Index). If
    ''' no row matches, Row stays 0.
    ''' </summary>
    Private Sub ModifierContact(ByVal Index As Integer, ByVal Contact As TalvoVia.Third.CContact)
        Dim i As Integer
        Dim Row As Integer

        EtatsContacts(Index) = Etat.Change

        For i = 0 To FPS_CONTACT_Sheet1.RowCount - 1
            If FPS_CONTACT_Sheet1.Cells(i, FPS_COL_SITE_CONTACT_INDEX).Value = Index Then
                Row = i
            End If
        Next
        FPS_CONTACT_Sheet1.Cells(Row, FPS_COL_SITE_CONTACT_LASTNAME).Value = CSite.Contact(Index).Nom
        FPS_CONTACT_Sheet1.Cells(Row, FPS_COL_SITE_CONTACT_FIRSTNAME).Value = CSite.Contact(Index).Prenom
        FPS_CONTACT_Sheet1.Cells(Row, FPS_COL_SITE_CONTACT_PHONE).Value = CSite.Contact(Index).Tel
        FPS_CONTACT_Sheet1.Cells(Row, FPS_COL_SITE_CONTACT_MOBILE).Value = CSite.Contact(Index).Portable
        FPS_CONTACT_Sheet1.Cells(Row, FPS_COL_SITE_CONTACT_FAX).Value = CSite.Contact(Index).Fax
        FPS_CONTACT_Sheet1.Cells(Row, FPS_COL_SITE_CONTACT_MAIL).Value = CSite.Contact(Index).Mail
        FPS_CONTACT_Sheet1.Cells(Row, FPS_COL_SITE_CONTACT_DEFAULT).Value = CSite.Contact(Index).Defaut
        FPS_CONTACT_Sheet1.Cells(Row, FPS_COL_SITE_CONTACT_SITE).Value = CSite.Contact(Index).NomSite
        FPS_CONTACT_Sheet1.Cells(Row, FPS_COL_SITE_CONTACT_FUNCTION).Value = CSite.Contact(Index).Fonction
        FPS_CONTACT_Sheet1.Cells(Row, FPS_COL_SITE_CONTACT_DEPARTMENT).Value = CSite.Contact(Index).Departement
        ' Unlike the address edits, this path calls EnregistreSite(False) rather than setting
        ' ChangementContact and Changement.
        EnregistreSite(False)

    End Sub
    ''' <summary>
    ''' Deletes contact index: a contact with IDContact 0 is removed from the arrays, while one with
    ''' an ID keeps its slot with only Nom cleared and its state set to Etat.Change.
    ''' </summary>
    Private Sub SupprimerContact(ByVal index As Integer)
        If CSite.Contact(index).IDContact = 0 Then
            RetireContactTableau(index)
        Else
            CSite.Contact(index).Nom = Nothing
            EtatsContacts(index) = Etat.Change
            ChangementContact = True
            Changement = True
        End If
        AjouteXElementsCompteur(FPS_CONTACT_FILTRE_Sheet1, -1)
    End Sub
#End Region


    ''' <summary>
    ''' Called when a contact window opened from here closes (also directly by FRM_Contact). A
    ''' confirmed window adds its contact (index -1) or updates the contact it was opened with.
    ''' </summary>
    Public Sub FRM_CONTACT_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ' CType throws InvalidCastException if sender is not an FRM_Contact.
        Dim frmContact As FRM_Contact = CType(sender, FRM_Contact)
        ' Any result other than Yes leaves the data untouched. e.Cancel is never set, so the
        ' window always closes.
        If frmContact.DialogResult <> Windows.Forms.DialogResult.Yes Then Exit Sub
        ' An index of -1 means a new contact. Any other value is taken as a slot in CSite.Contact
        ' to update.
        If frmContact.GetindexContact = -1 Then
            AjouterContact(frmContact.GetContact)
        Else
            ModifierContact(frmContact.GetindexContact, frmContact.GetContact)
        End If
    End Sub
End Class
