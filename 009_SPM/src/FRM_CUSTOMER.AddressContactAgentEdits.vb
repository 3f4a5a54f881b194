' Partial form code that keeps a customer's invoicing addresses, delivery addresses, contacts and
' forwarding agents in step with the grids that show them. Each kind of item lives in an array on
' Customer, paired with a parallel Etats array of the same length, and each grid row stores the
' array position of its item in an index column. Adding appends to both arrays and to the grid,
' then bumps the filter sheet counter. Deleting drops never-saved items (ID 0) from the arrays;
' saved items are blanked and flagged for later deletion. Editing rewrites the grid row from the
' array entry and sets the Changement flags.
Imports SPM.Module1
Imports TalvoVia.Third

Partial Public Class FRM_CUSTOMER
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument

    ''' <summary>
    ''' Refreshes the invoicing grid row for CoordFact(Index). The values are read from
    ''' Customer.CoordFact(Index), not from Coordonnee, so the caller must update the array entry
    ''' before calling.
    ''' </summary>
    Private Sub ModifierCoordFact(ByVal Index As Integer, ByVal Coordonnee As CCoordonnees)
        Dim i, RowUpdate As Integer
        Dim OldNomSite As String

        ' Flags the entry as changed before the grid is touched, so it is marked even if only the
        ' display changes below.
        EtatsCoordFact(Index) = Etat.Change

        ' Finds the grid row whose index column equals Index; if several rows match, the last one
        ' wins. OldNomSite captures the site name as it was shown before this edit, for the rename
        ' check below.
        For i = 0 To FPS_INVOICING_ADDRESS_Sheet1.RowCount - 1
            If FPS_INVOICING_ADDRESS_Sheet1.Cells(i, FPS_COL_CUSTOMER_INVOICING_INDEX).Value = Index Then
                'modif affichage
                RowUpdate = i
                OldNomSite = FPS_INVOICING_ADDRESS_Sheet1.Cells(i, FPS_COL_CUSTOMER_INVOICING_NAME).Value
            End If
        Next i

        ' Every displayed column is rewritten from the array entry, including default, currency
        ' and VAT, so the row ends up matching the model exactly.
        FPS_INVOICING_ADDRESS_Sheet1.Cells(RowUpdate, FPS_COL_CUSTOMER_INVOICING_NAME).Value = Customer.CoordFact(Index).NomSite
        FPS_INVOICING_ADDRESS_Sheet1.Cells(RowUpdate, FPS_COL_CUSTOMER_INVOICING_PHONE).Value = Customer.CoordFact(Index).Tel
        FPS_INVOICING_ADDRESS_Sheet1.Cells(RowUpdate, FPS_COL_CUSTOMER_INVOICING_FAX).Value = Customer.CoordFact(Index).Fax
        FPS_INVOICING_ADDRESS_Sheet1.Cells(RowUpdate, FPS_COL_CUSTOMER_INVOICING_MAIL).Value = Customer.CoordFact(Index).Mail
        FPS_INVOICING_ADDRESS_Sheet1.Cells(RowUpdate, FPS_COL_CUSTOMER_INVOICING_CITY).Value = Customer.CoordFact(Index).Ville
        FPS_INVOICING_ADDRESS_Sheet1.Cells(RowUpdate, FPS_COL_CUSTOMER_INVOICING_DEFAULT).Value = Customer.CoordFact(Index).Defaut
        FPS_INVOICING_ADDRESS_Sheet1.Cells(RowUpdate, FPS_COL_CUSTOMER_INVOICING_CURRENCY).Value = Customer.CoordFact(Index).IDDevise
        FPS_INVOICING_ADDRESS_Sheet1.Cells(RowUpdate, FPS_COL_CUSTOMER_INVOICING_VAT).Value = Customer.CoordFact(Index).IDTVA

        ' Contacts point at an address by site name text, not by index. When the name changes,
        ' each contact row showing the old name is relabelled; for example, renaming "Lyon" to
        ' "Lyon Nord" updates all contact rows showing "Lyon".
        If OldNomSite <> Customer.CoordFact(Index).NomSite Then
            'modification du site contact
            For i = 0 To FPS_CONTACT_Sheet1.RowCount - 1
                If FPS_CONTACT_Sheet1.Cells(i, FPS_COL_CUSTOMER_CONTACT_SITE).Value = OldNomSite Then
                    'modification de l'affichage
                    FPS_CONTACT_Sheet1.Cells(i, FPS_COL_CUSTOMER_CONTACT_SITE).Value = Customer.CoordFact(Index).NomSite
                End If
            Next i
        End If

        ' ChangementCoordFact narrows the pending change to invoicing addresses, while Changement
        ' marks the whole customer as modified.
        ChangementCoordFact = True
        Changement = True
    End Sub

    ''' <summary>
    ''' Deletes invoicing address index. The path depends on whether the address was ever saved.
    ''' </summary>
    Private Sub SupprimerCoordFact(ByVal index As Integer)

        ' An IDCoord of 0 means the address exists only in memory, so it is handed to
        ' RetireCoordFactTableau instead of being marked.
        If Customer.CoordFact(index).IDCoord = 0 Then
            'la coordonnee vient d'etre cree donc il faut la virer du tableau
            RetireCoordFactTableau(index)
        Else
            'sinon on met en changment auquel cas l'adresse sera supprimer de la bdd dans rempliCustomer
            Customer.CoordFact(index).NomSite = Nothing
            ' A saved address is kept in the array but has NomSite and Type cleared. These blank
            ' fields, together with the Change state, are what mark it for deletion at save time.
            Customer.CoordFact(index).Type = Nothing '=> ligne rempli pour la supression
            EtatsCoordFact(index) = Etat.Change
            ChangementCoordFact = True
            Changement = True
        End If
        ' The counter on the filter sheet drops by one in both branches, even though a saved
        ' address stays in the array.
        AjouteXElementsCompteur(FPS_INVOICING_ADDRESS_FILTRE_Sheet1, -1)
    End Sub


#Region "Gestion Coord Liv"
    'suppression d'une coordonnees de livraison à ne faire que s'il n'y a pas de donnees dans la bdd   
    Private Sub RetireCoordLivTableau(ByVal Index As Integer)
        'on vire la coord du tableau
        'du tableau
        Dim i As Integer
        ' Array positions above Index will shift down by one, so grid index values above Index are
        ' lowered to match. For example, with entries 0, 1 and 2, removing 1 turns the row holding
        ' 2 into 1. Rows whose value equals Index are not changed by this loop.
        For i = 0 To FPS_DELIVERY_ADDRESS_Sheet1.RowCount - 1
            'Recherche de la ligne de la coordonne à supprimer
            If FPS_DELIVERY_ADDRESS_Sheet1.Cells(i, FPS_COL_CUSTOMER_DELIVERY_INDEX).Value > Index Then FPS_DELIVERY_ADDRESS_Sheet1.Cells(i, FPS_COL_CUSTOMER_DELIVERY_INDEX).Value -= 1 'Repositionnement de l'index du tableau    
        Next i

        ' Moves each later entry down one slot, together with its state, so CoordLiv and
        ' EtatsCoordLiv stay aligned. When Index is the upper bound, the loop does not run.
        For i = Index + 1 To Customer.CoordLiv.GetUpperBound(0) 'On décale le tableau 
            Customer.CoordLiv(i - 1) = Customer.CoordLiv(i) 'sauf la dernière ligne
            EtatsCoordLiv(i - 1) = EtatsCoordLiv(i)
        Next i

        'Dimensionne le tableau 
        If Customer.CoordLiv.GetUpperBound(0) > 0 Then ReDim Preserve Customer.CoordLiv(Customer.CoordLiv.GetUpperBound(0) - 1) Else Customer.CoordLiv = Nothing
        ' Both arrays shrink by one. An array of a single element becomes Nothing instead of zero
        ' length, which is why AjouterCoordLiv tests for Nothing.
        If EtatsCoordLiv.GetUpperBound(0) > 0 Then ReDim Preserve EtatsCoordLiv(EtatsCoordLiv.GetUpperBound(0) - 1) Else EtatsCoordLiv = Nothing
    End Sub

    'ajout d'une coordonnees de livraison
    Private Sub AjouterCoordLiv(ByVal Coordonnee As CCoordonnees)
        Dim Index, RowAjoute As Integer

        ' Grows CoordLiv by one slot, or creates it when there are no delivery addresses yet
        ' (Nothing after the last removal).
        If Customer.CoordLiv Is Nothing Then
            'Premiere coordonnees de livraison
            ReDim Customer.CoordLiv(0)
        Else
            'ajout d'une coordonnees de livraison dans le tableau
            ReDim Preserve Customer.CoordLiv(Customer.CoordLiv.GetUpperBound(0) + 1)
        End If
        ' The new address always goes in the last slot, so its index is the new upper bound.
        Customer.CoordLiv(Customer.CoordLiv.GetUpperBound(0)) = Coordonnee

        ' This must follow the growth of CoordLiv, because the state array is sized from its upper
        ' bound. ReDim Preserve also creates EtatsCoordLiv when it is Nothing. New entries start
        ' as Change so they are written at save time.
        ReDim Preserve EtatsCoordLiv(Customer.CoordLiv.GetUpperBound(0))
        EtatsCoordLiv(Customer.CoordLiv.GetUpperBound(0)) = Etat.Change

        ' Index is the position the grid row will store, and the one Modifier and Supprimer later
        ' receive.
        Index = Customer.CoordLiv.GetUpperBound(0)

        'modif de l'affichage
        RowAjoute = FPS_DELIVERY_ADDRESS_Sheet1.RowCount
        ' The new row is appended at the bottom; RowAjoute is the old count, for example 3 when
        ' rows 0 to 2 already exist.
        FPS_DELIVERY_ADDRESS_Sheet1.RowCount += 1

        ' The index column links this grid row to CoordLiv(Index). Every later lookup by index
        ' depends on this value.
        FPS_DELIVERY_ADDRESS_Sheet1.Cells(RowAjoute, FPS_COL_CUSTOMER_DELIVERY_INDEX).Value = Index
        FPS_DELIVERY_ADDRESS_Sheet1.Cells(RowAjoute, FPS_COL_CUSTOMER_DELIVERY_NAME).Value = Customer.CoordLiv(Index).NomSite
        FPS_DELIVERY_ADDRESS_Sheet1.Cells(RowAjoute, FPS_COL_CUSTOMER_DELIVERY_PHONE).Value = Customer.CoordLiv(Index).Tel
        FPS_DELIVERY_ADDRESS_Sheet1.Cells(RowAjoute, FPS_COL_CUSTOMER_DELIVERY_FAX).Value = Customer.CoordLiv(Index).Fax
        FPS_DELIVERY_ADDRESS_Sheet1.Cells(RowAjoute, FPS_COL_CUSTOMER_DELIVERY_MAIL).Value = Customer.CoordLiv(Index).Mail
        FPS_DELIVERY_ADDRESS_Sheet1.Cells(RowAjoute, FPS_COL_CUSTOMER_DELIVERY_CITY).Value = Customer.CoordLiv(Index).Ville
        FPS_DELIVERY_ADDRESS_Sheet1.Cells(RowAjoute, FPS_COL_CUSTOMER_DELIVERY_DEFAULT).Value = Customer.CoordLiv(Index).Defaut

        ' Currency and VAT are taken from the form's combo boxes, not from Coordonnee. They are
        ' written both to the grid and to the array entry, replacing whatever the incoming address
        ' held.
        FPS_DELIVERY_ADDRESS_Sheet1.Cells(RowAjoute, FPS_COL_CUSTOMER_DELIVERY_CURRENCY).Value = CBX_CURRENCY.SelectedValue
        Customer.CoordLiv(Index).IDDevise = CBX_CURRENCY.SelectedValue

        FPS_DELIVERY_ADDRESS_Sheet1.Cells(RowAjoute, FPS_COL_CUSTOMER_DELIVERY_VAT).Value = CBX_VAT.SelectedValue
        Customer.CoordLiv(Index).IDTVA = CBX_VAT.SelectedValue

        'modification du total du nbr de coord de livraison
        AjouteXElementsCompteur(FPS_DELIVERY_ADDRESS_FILTRE_Sheet1, 1)

        'variables de changement soit On Change ou On Insert

        ChangementCoordLiv = True
        Changement = True
    End Sub

    ''' <summary>
    ''' Same as ModifierCoordFact but for delivery addresses. It reads from
    ''' Customer.CoordLiv(Index), so the array entry must already hold the new values.
    ''' </summary>
    Private Sub ModifierCoordLiv(ByVal Index As Integer, ByVal Coordonnee As CCoordonnees)
        Dim i, RowUpdate As Integer
        Dim OldNomSite As String

        ' Marks the entry changed, then finds its grid row; the last match wins and supplies the
        ' previous site name.
        EtatsCoordLiv(Index) = Etat.Change

        For i = 0 To FPS_DELIVERY_ADDRESS_Sheet1.RowCount - 1
            If FPS_DELIVERY_ADDRESS_Sheet1.Cells(i, Constantes.FPS_COL_CUSTOMER_DELIVERY_INDEX).Value = Index Then
                'modif affichage
                RowUpdate = i
                OldNomSite = FPS_DELIVERY_ADDRESS_Sheet1.Cells(i, Constantes.FPS_COL_CUSTOMER_DELIVERY_NAME).Value
            End If
        Next i

        FPS_DELIVERY_ADDRESS_Sheet1.Cells(RowUpdate, Constantes.FPS_COL_CUSTOMER_DELIVERY_NAME).Value = Customer.CoordLiv(Index).NomSite
        FPS_DELIVERY_ADDRESS_Sheet1.Cells(RowUpdate, Constantes.FPS_COL_CUSTOMER_DELIVERY_PHONE).Value = Customer.CoordLiv(Index).Tel
        FPS_DELIVERY_ADDRESS_Sheet1.Cells(RowUpdate, Constantes.FPS_COL_CUSTOMER_DELIVERY_FAX).Value = Customer.CoordLiv(Index).Fax
        FPS_DELIVERY_ADDRESS_Sheet1.Cells(RowUpdate, Constantes.FPS_COL_CUSTOMER_DELIVERY_MAIL).Value = Customer.CoordLiv(Index).Mail
        FPS_DELIVERY_ADDRESS_Sheet1.Cells(RowUpdate, Constantes.FPS_COL_CUSTOMER_DELIVERY_CITY).Value = Customer.CoordLiv(Index).Ville
        FPS_DELIVERY_ADDRESS_Sheet1.Cells(RowUpdate, Constantes.FPS_COL_CUSTOMER_DELIVERY_DEFAULT).Value = Customer.CoordLiv(Index).Defaut
        FPS_DELIVERY_ADDRESS_Sheet1.Cells(RowUpdate, Constantes.FPS_COL_CUSTOMER_DELIVERY_CURRENCY).Value = Customer.CoordLiv(Index).IDDevise
        FPS_DELIVERY_ADDRESS_Sheet1.Cells(RowUpdate, Constantes.FPS_COL_CUSTOMER_DELIVERY_VAT).Value = Customer.CoordLiv(Index).IDTVA

        ' Contacts linked by the old delivery site name are relabelled with the new name, in the
        ' same way as for invoicing addresses.
        If OldNomSite <> Customer.CoordLiv(Index).NomSite Then
            'modification du site contact
            For i = 0 To FPS_CONTACT_Sheet1.RowCount - 1
                If FPS_CONTACT_Sheet1.Cells(i, Constantes.FPS_COL_CUSTOMER_CONTACT_SITE).Value = OldNomSite Then
                    'modification de l'affichage
                    FPS_CONTACT_Sheet1.Cells(i, Constantes.FPS_COL_CUSTOMER_CONTACT_SITE).Value = Customer.CoordLiv(Index).NomSite
                End If
            Next i
        End If

        ' Raises the delivery-specific flag and the overall customer flag.
        ChangementCoordLiv = True
        Changement = True
    End Sub

    ''' <summary>
    ''' Deletes delivery address index: unsaved entries (IDCoord 0) are removed from the arrays, and
    ''' saved ones are blanked and left for the save step.
    ''' </summary>
    Private Sub SupprimerCoordLiv(ByVal index As Integer)

        ' RetireCoordLivTableau shifts later entries down and renumbers the grid index column.
        If Customer.CoordLiv(index).IDCoord = 0 Then
            'la coordonnee vient d'etre cree donc il faut la virer du tableau
            RetireCoordLivTableau(index)
        Else
            'sinon on met en changment auquel cas l'adresse sera supprimer de la bdd dans rempliCustomer
            Customer.CoordLiv(index).NomSite = Nothing
            Customer.CoordLiv(index).Type = Nothing '=> ligne rempli pour la supression
            EtatsCoordLiv(index) = Etat.Change
            ChangementCoordLiv = True
            Changement = True
        End If
        ' The delivery counter drops by one in either branch.
        AjouteXElementsCompteur(FPS_DELIVERY_ADDRESS_FILTRE_Sheet1, -1)
    End Sub
#End Region

#Region "Contact"
    'supression d'un contact  
    Private Sub RetireContactTableau(ByVal index As Integer)
        Dim i As Integer

        ' Grid index values above index are lowered by one to follow the array shift below; for
        ' example, removing contact 0 turns 1 into 0 and 2 into 1.
        For i = 0 To FPS_CONTACT_Sheet1.RowCount - 1
            If FPS_CONTACT_Sheet1.Cells(i, FPS_COL_CUSTOMER_CONTACT_INDEX).Value > index Then FPS_CONTACT_Sheet1.Cells(i, FPS_COL_CUSTOMER_CONTACT_INDEX).Value -= 1
        Next i

        ' Moves later contacts and their states down one slot, keeping Contact and EtatsContacts
        ' aligned.
        For i = index + 1 To Customer.Contact.GetUpperBound(0)
            Customer.Contact(i - 1) = Customer.Contact(i)
            EtatsContacts(i - 1) = EtatsContacts(i)
        Next i

        ' Shrinks the array by one, or sets it to Nothing when its only contact is removed, so
        ' AjouterContact must recreate it.
        If Customer.Contact.GetUpperBound(0) > 0 Then
            ReDim Preserve Customer.Contact(Customer.Contact.GetUpperBound(0) - 1)
        Else
            Customer.Contact = Nothing
        End If
        ' The state array is trimmed the same way so both keep the same length.
        If EtatsContacts.GetUpperBound(0) > 0 Then
            ReDim Preserve EtatsContacts(EtatsContacts.GetUpperBound(0) - 1)
        Else
            EtatsContacts = Nothing
        End If
    End Sub

    'ajout d'un contact
    Private Sub AjouterContact(ByVal Contact As CContact)
        ' Appends Contact as the last entry, marks it Change, and adds a grid row carrying its
        ' array index.
        Dim Index, RowAjout As Integer

        'ajout d'un contact
        If Customer.Contact Is Nothing Then
            'Premier contact
            ReDim Customer.Contact(0)
        Else
            'ajout d'un contact dans le tableau
            ReDim Preserve Customer.Contact(Customer.Contact.GetUpperBound(0) + 1)
        End If

        ' The contact object is stored as is in the new last slot, and its fields are then shown
        ' from the array entry.
        Customer.Contact(Customer.Contact.GetUpperBound(0)) = Contact

        ' Sized from Contact after its growth, which also creates EtatsContacts when it is
        ' Nothing.
        ReDim Preserve EtatsContacts(Customer.Contact.GetUpperBound(0))
        EtatsContacts(Customer.Contact.GetUpperBound(0)) = Etat.Change

        Index = Customer.Contact.GetUpperBound(0)

        'modification de l'affichage
        RowAjout = FPS_CONTACT_Sheet1.RowCount
        FPS_CONTACT_Sheet1.RowCount += 1

        ' Stores the array position in the grid so later edits and deletes can find this row.
        FPS_CONTACT_Sheet1.Cells(RowAjout, FPS_COL_CUSTOMER_CONTACT_INDEX).Value = Index
        FPS_CONTACT_Sheet1.Cells(RowAjout, FPS_COL_CUSTOMER_CONTACT_LASTNAME).Value = Customer.Contact(Index).Nom
        FPS_CONTACT_Sheet1.Cells(RowAjout, FPS_COL_CUSTOMER_CONTACT_FIRSTNAME).Value = Customer.Contact(Index).Prenom
        FPS_CONTACT_Sheet1.Cells(RowAjout, FPS_COL_CUSTOMER_CONTACT_PHONE).Value = Customer.Contact(Index).Tel
        FPS_CONTACT_Sheet1.Cells(RowAjout, FPS_COL_CUSTOMER_CONTACT_MOBILE).Value = Customer.Contact(Index).Portable
        FPS_CONTACT_Sheet1.Cells(RowAjout, FPS_COL_CUSTOMER_CONTACT_FAX).Value = Customer.Contact(Index).Fax
        FPS_CONTACT_Sheet1.Cells(RowAjout, FPS_COL_CUSTOMER_CONTACT_MAIL).Value = Customer.Contact(Index).Mail
        FPS_CONTACT_Sheet1.Cells(RowAjout, FPS_COL_CUSTOMER_CONTACT_DEFAULT).Value = Customer.Contact(Index).Defaut
        ' The site column holds the address site name as text; address renames update it by
        ' matching this value.
        FPS_CONTACT_Sheet1.Cells(RowAjout, FPS_COL_CUSTOMER_CONTACT_SITE).Value = Customer.Contact(Index).NomSite
        FPS_CONTACT_Sheet1.Cells(RowAjout, FPS_COL_CUSTOMER_CONTACT_FUNCTION).Value = Customer.Contact(Index).Fonction
        FPS_CONTACT_Sheet1.Cells(RowAjout, FPS_COL_CUSTOMER_CONTACT_DEPARTMENT).Value = Customer.Contact(Index).Departement
        'modification du total de contact
        AjouteXElementsCompteur(FPS_CONTACT_FILTRE_Sheet1, 1)

        'variables de changement soit On Change ou On Insert
        ChangementContact = True
        Changement = True
    End Sub

    ''' <summary>
    ''' Refreshes the contact's grid row from Customer.Contact(IndexContact), so the array entry
    ''' must already be updated. The row used is the last one whose index column matches.
    ''' </summary>
    Private Sub ModifierContact(ByVal IndexContact As Integer, ByVal Contact As CContact)
        Dim i, RowUpdate As Integer

        EtatsContacts(IndexContact) = Etat.Change

        For i = 0 To FPS_CONTACT_Sheet1.RowCount - 1
            If FPS_CONTACT_Sheet1.Cells(i, FPS_COL_CUSTOMER_CONTACT_INDEX).Value = IndexContact Then
                RowUpdate = i
            End If
        Next i

        FPS_CONTACT_Sheet1.Cells(RowUpdate, FPS_COL_CUSTOMER_CONTACT_LASTNAME).Value = Customer.Contact(IndexContact).Nom
        FPS_CONTACT_Sheet1.Cells(RowUpdate, FPS_COL_CUSTOMER_CONTACT_FIRSTNAME).Value = Customer.Contact(IndexContact).Prenom
        FPS_CONTACT_Sheet1.Cells(RowUpdate, FPS_COL_CUSTOMER_CONTACT_PHONE).Value = Customer.Contact(IndexContact).Tel
        FPS_CONTACT_Sheet1.Cells(RowUpdate, FPS_COL_CUSTOMER_CONTACT_MOBILE).Value = Customer.Contact(IndexContact).Portable
        FPS_CONTACT_Sheet1.Cells(RowUpdate, FPS_COL_CUSTOMER_CONTACT_FAX).Value = Customer.Contact(IndexContact).Fax
        FPS_CONTACT_Sheet1.Cells(RowUpdate, FPS_COL_CUSTOMER_CONTACT_MAIL).Value = Customer.Contact(IndexContact).Mail
        FPS_CONTACT_Sheet1.Cells(RowUpdate, FPS_COL_CUSTOMER_CONTACT_DEFAULT).Value = Customer.Contact(IndexContact).Defaut
        FPS_CONTACT_Sheet1.Cells(RowUpdate, FPS_COL_CUSTOMER_CONTACT_SITE).Value = Customer.Contact(IndexContact).NomSite
        FPS_CONTACT_Sheet1.Cells(RowUpdate, FPS_COL_CUSTOMER_CONTACT_FUNCTION).Value = Customer.Contact(IndexContact).Fonction
        FPS_CONTACT_Sheet1.Cells(RowUpdate, FPS_COL_CUSTOMER_CONTACT_DEPARTMENT).Value = Customer.Contact(IndexContact).Departement

        ' Unlike the address Modifier methods, this saves the customer right away through
        ' EnregistreCustomer(False) instead of only raising change flags.
        EnregistreCustomer(False)
    End Sub

    ''' <summary>
    ''' Deletes contact index; unsaved contacts (IDContact 0) leave the arrays, while saved ones
    ''' stay for the save step.
    ''' </summary>
    Private Sub SupprimerContact(ByVal index As Integer)

        If Customer.Contact(index).IDContact = 0 Then
            'le Contact vient d'etre cree donc il faut la virer du tableau
            RetireContactTableau(index)
        Else
            'sinon on met en changment auquel cas l'adresse sera supprimer de la bdd dans rempliCustomer
            Customer.Contact(index).Nom = Nothing
            ' For a saved contact, only Nom is cleared; that blank name with the Change state
            ' marks the deletion.
            EtatsContacts(index) = Etat.Change
            ChangementContact = True
            Changement = True
        End If
        ' The contact counter drops by one in both branches.
        AjouteXElementsCompteur(FPS_CONTACT_FILTRE_Sheet1, -1)
    End Sub

#End Region

#Region "Transitaire"

    ''' <summary>
    ''' Removes forwarding agent index from the arrays, keeping the grid index column in line with
    ''' the new positions.
    ''' </summary>
    Private Sub RetireTransitaireTableau(ByVal index As Integer)
        Dim i As Integer

        ' Lowers every grid index value above index by one, matching the shift below.
        For i = 0 To FPS_FORWARDAGENT_Sheet1.RowCount - 1
            If FPS_FORWARDAGENT_Sheet1.Cells(i, Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_INDEX).Value > index Then FPS_FORWARDAGENT_Sheet1.Cells(i, Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_INDEX).Value -= 1
        Next i

        ' Moves later agents and their states down one slot so both arrays stay the same length.
        For i = index + 1 To Customer.Transitaires.GetUpperBound(0)
            Customer.Transitaires(i - 1) = Customer.Transitaires(i)
            EtatsTransitaires(i - 1) = EtatsTransitaires(i)
        Next i

        ' Shrinks by one, or sets the array to Nothing when it held one agent; the state array
        ' follows.
        If Customer.Transitaires.GetUpperBound(0) > 0 Then
            ReDim Preserve Customer.Transitaires(Customer.Transitaires.GetUpperBound(0) - 1)
        Else
            Customer.Transitaires = Nothing
        End If
        If EtatsTransitaires.GetUpperBound(0) > 0 Then
            ReDim Preserve EtatsTransitaires(EtatsTransitaires.GetUpperBound(0) - 1)
        Else
            EtatsTransitaires = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Adds ForwardAgent as a new Transitaires entry. Only a summary is copied: IDTiers, Nom, and
    ''' contact fields from its first coordinate.
    ''' </summary>
    Private Sub AjouterTransitaire(ByVal ForwardAgent As CForwardAgent)

        'ajout d'un transitaire
        Dim RowAjoute As Integer

        ' Creates the array on the first agent, or grows it by one.
        If Customer.Transitaires Is Nothing Then
            'Premier transitaire
            ReDim Customer.Transitaires(0)
        Else
            'ajout d'un transitaire dans le tableau
            ReDim Preserve Customer.Transitaires(Customer.Transitaires.GetUpperBound(0) + 1)
        End If

        ' Nouveau is the new last position; a new STransitaire is built there instead of storing
        ' ForwardAgent itself.
        Dim Nouveau As Integer = Customer.Transitaires.GetUpperBound(0)
        Customer.Transitaires(Nouveau) = New CThird.STransitaire

        Customer.Transitaires(Nouveau).IDTiers = ForwardAgent.IDTiers
        Customer.Transitaires(Nouveau).Nom = ForwardAgent.Nom
        ' Phone, fax, mail and city come only from Coordonnees(0). When Coordonnees is Nothing,
        ' those fields keep their default values.
        If ForwardAgent.Coordonnees IsNot Nothing Then
            Customer.Transitaires(Nouveau).Tel = ForwardAgent.Coordonnees(0).Tel
            Customer.Transitaires(Nouveau).Fax = ForwardAgent.Coordonnees(0).Fax
            Customer.Transitaires(Nouveau).Mail = ForwardAgent.Coordonnees(0).Mail
            Customer.Transitaires(Nouveau).Ville = ForwardAgent.Coordonnees(0).Ville
        End If

        ' Sized from Nouveau, so it also creates EtatsTransitaires when it is Nothing; the new
        ' entry starts as Change.
        ReDim Preserve EtatsTransitaires(Nouveau)
        EtatsTransitaires(Nouveau) = Etat.Change

        'modif de l'affichage
        RowAjoute = FPS_FORWARDAGENT_Sheet1.RowCount
        FPS_FORWARDAGENT_Sheet1.RowCount += 1

        ' Alongside the position index, the agent's IDTiers is stored in its own grid column.
        FPS_FORWARDAGENT_Sheet1.Cells(RowAjoute, Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_INDEX).Value = Nouveau
        FPS_FORWARDAGENT_Sheet1.Cells(RowAjoute, Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_IDFORWARDAGENT).Value = Customer.Transitaires(Nouveau).IDTiers
        FPS_FORWARDAGENT_Sheet1.Cells(RowAjoute, Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_NAME).Value = Customer.Transitaires(Nouveau).Nom
        FPS_FORWARDAGENT_Sheet1.Cells(RowAjoute, Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_PHONE).Value = Customer.Transitaires(Nouveau).Tel
        FPS_FORWARDAGENT_Sheet1.Cells(RowAjoute, Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_FAX).Value = Customer.Transitaires(Nouveau).Fax
        FPS_FORWARDAGENT_Sheet1.Cells(RowAjoute, Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_MAIL).Value = Customer.Transitaires(Nouveau).Mail
        FPS_FORWARDAGENT_Sheet1.Cells(RowAjoute, Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_CITY).Value = Customer.Transitaires(Nouveau).Ville

        'modification du total du nbr de transitaires
        AjouteXElementsCompteur(FPS_FORWARDAGENT_FILTRE_Sheet1, 1)

        'variables de changement soit On Change ou On Insert

        ChangementTrans = True
        ' Setting the ByVal ForwardAgent parameter to Nothing below only clears this method's copy
        ' of the reference; the caller's variable still refers to the same object.
        Changement = True

        'A la fin de la procédure, libère  l'objet
        ForwardAgent = Nothing
    End Sub


#End Region
End Class
