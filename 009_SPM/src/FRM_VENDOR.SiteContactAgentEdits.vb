' Keeps the vendor's in-memory lists of site coordinates, contacts, forwarding agents and
' certifications in step with their spreadsheet grids and with parallel arrays of edit states.
' Each grid row stores, in an index column, the position of its item in the vendor array. Adds
' append to both the array and the grid, and removing a never-saved item compacts the array and
' renumbers the grid. Items that already have a database ID are instead marked for deletion by
' clearing their name and setting their state to Change. Edit routines copy values from the vendor
' array into the grid, so callers must update the array first; the Changement flags record unsaved
' work.
Imports TalvoVia

Partial Public Class FRM_VENDOR
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument

    '-> Objets de connexion à la base de données
    '===========================================


    '-> Variables indiquant les changements effectués sur la fiche fournisseur
    '========================================================================
    
    '-> Variables
    '===========


#Region " Gestion Coordonnées Site "

    ''' <summary>
    ''' Refreshes the grid row of site coordinate Index from Vendor.CoordSite(Index), not from the
    ''' Coordonnee argument, so the array entry must already hold the new values; a changed site
    ''' name is then carried over to the contacts that refer to it.
    ''' </summary>
    Private Sub ModifierCoordSite(ByVal Index As Integer, ByVal Coordonnee As TalvoVia.Third.CCoordonnees)
        Dim IndexLigne As Integer
        Dim NomSiteCoordonneeAvant As String
        Dim i As Integer
        Dim IndexGrid As Integer

        '-> Positionnement de l'état
        i = Index
        ' Marking the entry Change is what lets a later save pick up this edit.
        EtatsCoordonnees(i) = Etat.Change

        '-> Retrouver la ligne correspondant à l'index
        For IndexGrid = 0 To FPS_SITE_ADDRESS_Sheet1.RowCount - 1
            ' The grid may be sorted or filtered, so the row is found by its stored array index
            ' rather than by position; if several rows match, the last one wins.
            If FPS_SITE_ADDRESS_Sheet1.Cells(IndexGrid, FPS_COL_VENDOR_SITE_INDEX).Value _
               = i Then
                IndexLigne = IndexGrid
                ' The old name must be read before the row is overwritten, because the contact
                ' cascade below compares against it.
                NomSiteCoordonneeAvant = CStr(FPS_SITE_ADDRESS_Sheet1.Cells(IndexGrid, FPS_COL_VENDOR_SITE_NAME).Value)
            End If
        Next

        '-> Recopie des informations
        FPS_SITE_ADDRESS_Sheet1.Cells(IndexLigne, FPS_COL_VENDOR_SITE_NAME).Value = Vendor.CoordSite(i).NomSite
        FPS_SITE_ADDRESS_Sheet1.Cells(IndexLigne, FPS_COL_VENDOR_SITE_PHONE).Value = Vendor.CoordSite(i).Tel
        FPS_SITE_ADDRESS_Sheet1.Cells(IndexLigne, FPS_COL_VENDOR_SITE_FAX).Value = Vendor.CoordSite(i).Fax
        FPS_SITE_ADDRESS_Sheet1.Cells(IndexLigne, FPS_COL_VENDOR_SITE_MAIL).Value = Vendor.CoordSite(i).Mail
        FPS_SITE_ADDRESS_Sheet1.Cells(IndexLigne, FPS_COL_VENDOR_SITE_CITY).Value = Vendor.CoordSite(i).Ville
        FPS_SITE_ADDRESS_Sheet1.Cells(IndexLigne, FPS_COL_VENDOR_SITE_DEFAULT).Value = Vendor.CoordSite(i).Defaut
        FPS_SITE_ADDRESS_Sheet1.Cells(IndexLigne, FPS_COL_VENDOR_SITE_CURRENCY).Value = Vendor.CoordSite(i).IDDevise
        FPS_SITE_ADDRESS_Sheet1.Cells(IndexLigne, FPS_COL_VENDOR_SITE_VAT).Value = Vendor.CoordSite(i).IDTVA
        '-> En cas de changement de nom de site de coordonnée
        '====================================================
        If NomSiteCoordonneeAvant <> Vendor.CoordSite(i).NomSite Then
            ' Contacts refer to their site by name text, not by index. If site "Lyon" is renamed
            ' "Lyon Est", every contact row whose site cell reads "Lyon" is rewritten to "Lyon
            ' Est", so contacts stay attached to the renamed site.
            For j As Integer = 0 To FPS_CONTACT_Sheet1.RowCount - 1
                If FPS_CONTACT_Sheet1.Cells(j, FPS_COL_VENDOR_CONTACT_SITE).Value = NomSiteCoordonneeAvant Then
                    FPS_CONTACT_Sheet1.Cells(j, FPS_COL_VENDOR_CONTACT_SITE).Value = _
                        Vendor.CoordSite(i).NomSite
                End If
            Next
        End If

        ' Both the section flag and the global flag are raised, marking the vendor as having
        ' unsaved changes.
        ChangementCoordSite = True
        Changement = True

    End Sub

    ''' <summary>
    ''' Removes a site coordinate and then calls AjouteXElementsCompteur on the site filter sheet
    ''' with -1, whichever branch runs.
    ''' </summary>
    Private Sub SupprimerCoordSite(ByVal index As Integer)
        ' An IDCoord of 0 means the coordinate was never stored, so it is dropped from the array
        ' outright. Otherwise it stays in place, and clearing NomSite and Type serves as the
        ' delete marker for the save.
        If Vendor.CoordSite(index).IDCoord = 0 Then
            RetireCoordSiteTableau(index)
        Else
            '-> Positionnement du flag de type delete
            Vendor.CoordSite(index).NomSite = Nothing
            Vendor.CoordSite(index).Type = Nothing
            '-> Positionnement de l'état
            EtatsCoordonnees(index) = Etat.Change

            ChangementCoordSite = True
            Changement = True
        End If

        '-> Ajout d'élément à traiter dans la table d'actions
        AjouteXElementsCompteur(FPS_SITE_ADDRESS_FILTRE_Sheet1, -1)
    End Sub

#End Region

#Region " Gestion Contact "

    ''' <summary>
    ''' Removes contact index from Vendor.Contact and EtatsContacts and renumbers the grid's index
    ''' column to match. With contacts 0..3 and index 1, grid indexes 2 and 3 become 1 and 2, array
    ''' items 2 and 3 move to 1 and 2, and the arrays shrink to upper bound 2.
    ''' </summary>
    Private Sub RetireContactTableau(ByVal index As Integer)
        For i = 0 To FPS_CONTACT_Sheet1.RowCount - 1
            ' Renumbering must cover every row greater than the removed index; otherwise rows
            ' would point one slot past their contact after the shift below.
            If FPS_CONTACT_Sheet1.Cells(i, FPS_COL_VENDOR_CONTACT_INDEX).Value > index Then
                FPS_CONTACT_Sheet1.Cells(i, FPS_COL_VENDOR_CONTACT_INDEX).Value -= 1
            End If
        Next i
        ' Each later element, with its state, moves down one slot, overwriting the removed one.
        For i = index + 1 To Vendor.Contact.GetUpperBound(0)
            Vendor.Contact(i - 1) = Vendor.Contact(i)
            EtatsContacts(i - 1) = EtatsContacts(i)
        Next
        ' An upper bound of 0 means this was the only contact. The array is set to Nothing rather
        ' than left empty, because AjouterContact tests for Nothing to recreate it.
        If Vendor.Contact.GetUpperBound(0) > 0 Then
            ReDim Preserve Vendor.Contact(Vendor.Contact.GetUpperBound(0) - 1)
        Else
            Vendor.Contact = Nothing
        End If
        ' The state array is shrunk separately but always to the same length as Vendor.Contact,
        ' keeping the two arrays parallel.
        If EtatsContacts.GetUpperBound(0) > 0 Then
            ReDim Preserve EtatsContacts(EtatsContacts.GetUpperBound(0) - 1)
        Else
            EtatsContacts = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Appends a contact to Vendor.Contact and to the grid, marks it Change, and calls
    ''' AjouteXElementsCompteur on the contact filter sheet with +1.
    ''' </summary>
    Private Sub AjouterContact(ByVal Contact As TalvoVia.Third.CContact)
        If Vendor.Contact Is Nothing Then
            ReDim Vendor.Contact(0)
        Else
            ReDim Preserve Vendor.Contact(Vendor.Contact.GetUpperBound(0) + 1)
        End If
        Vendor.Contact(Vendor.Contact.GetUpperBound(0)) = Contact
        ' EtatsContacts is resized to the new upper bound of Vendor.Contact, so each contact has a
        ' matching state slot.
        ReDim Preserve EtatsContacts(Vendor.Contact.GetUpperBound(0))
        EtatsContacts(Vendor.Contact.GetUpperBound(0)) = Etat.Change

        Dim index As Integer
        Dim IndexLigneGrid As Integer

        index = Vendor.Contact.GetUpperBound(0)


        ' The row count before the increment is the position of the new last row. With 4 rows, the
        ' new row is 4 and RowCount becomes 5.
        IndexLigneGrid = FPS_CONTACT_Sheet1.RowCount
        FPS_CONTACT_Sheet1.RowCount += 1
        ' This index column is the only link from the grid row back to Vendor.Contact; the edit
        ' and remove routines search on it.
        FPS_CONTACT_Sheet1.Cells(IndexLigneGrid, FPS_COL_VENDOR_CONTACT_INDEX).Value = index
        FPS_CONTACT_Sheet1.Cells(IndexLigneGrid, FPS_COL_VENDOR_CONTACT_LASTNAME).Value = Vendor.Contact(index).Nom
        FPS_CONTACT_Sheet1.Cells(IndexLigneGrid, FPS_COL_VENDOR_CONTACT_FIRSTNAME).Value = Vendor.Contact(index).Prenom
        FPS_CONTACT_Sheet1.Cells(IndexLigneGrid, FPS_COL_VENDOR_CONTACT_PHONE).Value = Vendor.Contact(index).Tel
        FPS_CONTACT_Sheet1.Cells(IndexLigneGrid, FPS_COL_VENDOR_CONTACT_MOBILE).Value = Vendor.Contact(index).Portable
        FPS_CONTACT_Sheet1.Cells(IndexLigneGrid, FPS_COL_VENDOR_CONTACT_FAX).Value = Vendor.Contact(index).Fax
        FPS_CONTACT_Sheet1.Cells(IndexLigneGrid, FPS_COL_VENDOR_CONTACT_MAIL).Value = Vendor.Contact(index).Mail
        FPS_CONTACT_Sheet1.Cells(IndexLigneGrid, FPS_COL_VENDOR_CONTACT_DEFAULT).Value = Vendor.Contact(index).Defaut
        FPS_CONTACT_Sheet1.Cells(IndexLigneGrid, FPS_COL_VENDOR_CONTACT_SITE).Value = Vendor.Contact(index).NomSite
        FPS_CONTACT_Sheet1.Cells(IndexLigneGrid, FPS_COL_VENDOR_CONTACT_FUNCTION).Value = Vendor.Contact(index).Fonction
        FPS_CONTACT_Sheet1.Cells(IndexLigneGrid, FPS_COL_VENDOR_CONTACT_DEPARTMENT).Value = Vendor.Contact(index).Departement

        '-> Ajout d'élément à traiter dans la table d'actions
        AjouteXElementsCompteur(FPS_CONTACT_FILTRE_Sheet1, 1)

        ChangementContact = True
        Changement = True

    End Sub

    ''' <summary>
    ''' Refreshes the grid row of contact IndexContact from Vendor.Contact(IndexContact); the
    ''' Contact argument is not read, so the array entry must be updated beforehand.
    ''' </summary>
    Private Sub ModifierContact(ByVal IndexContact As Integer, ByVal Contact As TalvoVia.Third.CContact)

        Dim i As Integer
        Dim j As Integer

        '-> Positionnement de l'état
        EtatsContacts(IndexContact) = Etat.Change

        '-> Retrouver la ligne correspondant à l'index
        For i = 0 To FPS_CONTACT_Sheet1.RowCount - 1
            ' The row is found by the stored array index; if no row matches, j keeps its default
            ' of 0.
            If FPS_CONTACT_Sheet1.Cells(i, FPS_COL_VENDOR_CONTACT_INDEX).Value _
               = IndexContact Then j = i
        Next
        '-> Recopie des informations
        FPS_CONTACT_Sheet1.Cells(j, FPS_COL_VENDOR_CONTACT_LASTNAME).Value = Vendor.Contact(IndexContact).Nom
        FPS_CONTACT_Sheet1.Cells(j, FPS_COL_VENDOR_CONTACT_FIRSTNAME).Value = Vendor.Contact(IndexContact).Prenom
        FPS_CONTACT_Sheet1.Cells(j, FPS_COL_VENDOR_CONTACT_PHONE).Value = Vendor.Contact(IndexContact).Tel
        FPS_CONTACT_Sheet1.Cells(j, FPS_COL_VENDOR_CONTACT_MOBILE).Value = Vendor.Contact(IndexContact).Portable
        FPS_CONTACT_Sheet1.Cells(j, FPS_COL_VENDOR_CONTACT_FAX).Value = Vendor.Contact(IndexContact).Fax
        FPS_CONTACT_Sheet1.Cells(j, FPS_COL_VENDOR_CONTACT_MAIL).Value = Vendor.Contact(IndexContact).Mail
        FPS_CONTACT_Sheet1.Cells(j, FPS_COL_VENDOR_CONTACT_DEFAULT).Value = Vendor.Contact(IndexContact).Defaut
        FPS_CONTACT_Sheet1.Cells(j, FPS_COL_VENDOR_CONTACT_SITE).Value = Vendor.Contact(IndexContact).NomSite
        FPS_CONTACT_Sheet1.Cells(j, FPS_COL_VENDOR_CONTACT_FUNCTION).Value = Vendor.Contact(IndexContact).Fonction
        FPS_CONTACT_Sheet1.Cells(j, FPS_COL_VENDOR_CONTACT_DEPARTMENT).Value = Vendor.Contact(IndexContact).Departement

        ' Unlike the other edit routines, this one does not raise ChangementContact or Changement:
        ' the edit is saved straight away and the vendor display is reloaded.
        EnregistreVendor(True)

    End Sub

    ''' <summary>
    ''' Deletes a contact: a never-saved one (IDContact 0) is compacted out of the arrays, while a
    ''' stored one keeps its slot with Nom cleared as the delete marker and its ID dropped from
    ''' m_IDContactFromIndex. Either way, AjouteXElementsCompteur is then called on the contact
    ''' filter sheet with -1.
    ''' </summary>
    Private Sub SupprimerContact(ByVal index As Integer)
        If Vendor.Contact(index).IDContact = 0 Then
            RetireContactTableau(index)
        Else
            '-> Positionnement du flag de type delete
            Vendor.Contact(index).Nom = Nothing

            '-> Positionnement de l'état
            EtatsContacts(index) = Etat.Change

            '-> Supprimer du tableau d'identifiants
            m_IDContactFromIndex.Remove(Vendor.Contact(index).IDContact)

            ChangementContact = True
            Changement = True
        End If

        '-> Ajout d'élément à traiter dans la table d'actions
        AjouteXElementsCompteur(FPS_CONTACT_FILTRE_Sheet1, -1)

    End Sub

#End Region

#Region " Gestion Transitaire "

    ''' <summary>
    ''' Same compaction as RetireContactTableau, applied to Vendor.Transitaires, EtatsTransitaires
    ''' and the forwarding-agent grid. When the last agent goes, both arrays become Nothing so the
    ''' next add recreates them.
    ''' </summary>
    Private Sub RetireTransitaireTableau(ByVal index As Integer)
        Dim i As Integer
        For i = 0 To FPS_FORWARDAGENT_Sheet1.RowCount - 1
            If FPS_FORWARDAGENT_Sheet1.Cells(i, FPS_COL_VENDOR_FORWARDAGENT_INDEX).Value > index Then
                FPS_FORWARDAGENT_Sheet1.Cells(i, FPS_COL_VENDOR_FORWARDAGENT_INDEX).Value -= 1
            End If
        Next i
        For i = index + 1 To Vendor.Transitaires.GetUpperBound(0)
            Vendor.Transitaires(i - 1) = Vendor.Transitaires(i)
            EtatsTransitaires(i - 1) = EtatsTransitaires(i)
        Next
        If Vendor.Transitaires.GetUpperBound(0) > 0 Then
            ReDim Preserve Vendor.Transitaires(Vendor.Transitaires.GetUpperBound(0) - 1)
        Else
            Vendor.Transitaires = Nothing
        End If
        If EtatsTransitaires.GetUpperBound(0) > 0 Then
            ReDim Preserve EtatsTransitaires(EtatsTransitaires.GetUpperBound(0) - 1)
        Else
            EtatsTransitaires = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Builds a new STransitaire from the agent's IDTiers and Nom, appends it with state Change,
    ''' adds a matching grid row and calls AjouteXElementsCompteur on the agent filter sheet with
    ''' +1.
    ''' </summary>
    Private Sub AjouterTransitaire(ByVal ForwardAgent As TalvoVia.Third.CForwardAgent)
        Dim index As Integer
        If Vendor.Transitaires Is Nothing Then
            ReDim Vendor.Transitaires(0)
        Else
            ReDim Preserve Vendor.Transitaires(Vendor.Transitaires.GetUpperBound(0) + 1)
        End If

        index = Vendor.Transitaires.GetUpperBound(0)
        Vendor.Transitaires(index) = New TalvoVia.Third.CThird.STransitaire
        Vendor.Transitaires(index).IDTiers = ForwardAgent.IDTiers
        Vendor.Transitaires(index).Nom = ForwardAgent.Nom
        ' Phone, fax, mail and city come from the agent's first coordinate, whatever its type. An
        ' agent with no coordinates gets a row with only ID and name.
        If Not ForwardAgent.Coordonnees Is Nothing Then
            Vendor.Transitaires(index).Tel = ForwardAgent.Coordonnees(0).Tel
            Vendor.Transitaires(index).Fax = ForwardAgent.Coordonnees(0).Fax
            Vendor.Transitaires(index).Mail = ForwardAgent.Coordonnees(0).Mail
            Vendor.Transitaires(index).Ville = ForwardAgent.Coordonnees(0).Ville
        End If
        ' Keeps EtatsTransitaires the same length as Vendor.Transitaires.
        ReDim Preserve EtatsTransitaires(index)
        EtatsTransitaires(index) = Etat.Change

        '-> Insertion de la nouvelle coordonnée dans la grille
        Dim IndexLigneGrid As Integer

        IndexLigneGrid = FPS_FORWARDAGENT_Sheet1.RowCount
        FPS_FORWARDAGENT_Sheet1.RowCount += 1

        ' Stores the array position so later lookups and renumbering can find this row.
        FPS_FORWARDAGENT_Sheet1.Cells(IndexLigneGrid, FPS_COL_VENDOR_FORWARDAGENT_INDEX).Value = index
        FPS_FORWARDAGENT_Sheet1.Cells(IndexLigneGrid, FPS_COL_VENDOR_FORWARDAGENT_IDFORWARDAGENT).Value = Vendor.Transitaires(index).IDTiers
        FPS_FORWARDAGENT_Sheet1.Cells(IndexLigneGrid, FPS_COL_VENDOR_FORWARDAGENT_NAME).Value = Vendor.Transitaires(index).Nom

        FPS_FORWARDAGENT_Sheet1.Cells(IndexLigneGrid, FPS_COL_VENDOR_FORWARDAGENT_PHONE).Value = Vendor.Transitaires(index).Tel
        FPS_FORWARDAGENT_Sheet1.Cells(IndexLigneGrid, FPS_COL_VENDOR_FORWARDAGENT_FAX).Value = Vendor.Transitaires(index).Fax
        FPS_FORWARDAGENT_Sheet1.Cells(IndexLigneGrid, FPS_COL_VENDOR_FORWARDAGENT_MAIL).Value = Vendor.Transitaires(index).Mail
        FPS_FORWARDAGENT_Sheet1.Cells(IndexLigneGrid, FPS_COL_VENDOR_FORWARDAGENT_CITY).Value = Vendor.Transitaires(index).Ville

        '-> Ajout d'élément à traiter dans la table d'actions
        AjouteXElementsCompteur(FPS_FORWARDAGENT_FILTRE_Sheet1, 1)

        ChangementTrans = True
        Changement = True

        ForwardAgent = Nothing
    End Sub

    ''' <summary>
    ''' Updates agent IndexTransitaire's name and contact details from ForwardAgent, then copies the
    ''' values to its grid row. Unlike the add routine, it takes the details from the coordinate of
    ''' type "P".
    ''' </summary>
    Private Sub ModifierTransitaire(ByVal IndexTransitaire As Integer, ByVal ForwardAgent As TalvoVia.Third.CForwardAgent)
        Dim i As Integer
        Dim j As Integer
        Vendor.Transitaires(IndexTransitaire).Nom = ForwardAgent.Nom

        If Not ForwardAgent.Coordonnees Is Nothing Then
            '-> Récupération de la coordonnée principale
            Dim IndexCoordonneePrincipale As Integer = -1
            ' If several coordinates have type "P", the last one found is used.
            For k As Integer = 0 To ForwardAgent.Coordonnees.GetUpperBound(0)
                If ForwardAgent.Coordonnees(k).Type = "P" Then
                    IndexCoordonneePrincipale = k
                End If
            Next
            ' With no "P" coordinate, the stored phone, fax, mail and city are left as they were;
            ' only the name changes.
            If IndexCoordonneePrincipale <> -1 Then
                Vendor.Transitaires(IndexTransitaire).Tel = ForwardAgent.Coordonnees(IndexCoordonneePrincipale).Tel
                Vendor.Transitaires(IndexTransitaire).Fax = ForwardAgent.Coordonnees(IndexCoordonneePrincipale).Fax
                Vendor.Transitaires(IndexTransitaire).Mail = ForwardAgent.Coordonnees(IndexCoordonneePrincipale).Mail
                Vendor.Transitaires(IndexTransitaire).Ville = ForwardAgent.Coordonnees(IndexCoordonneePrincipale).Ville
            End If
        End If

        '-> Retrouver la ligne correspondant à l'index
        For i = 0 To FPS_FORWARDAGENT_Sheet1.RowCount - 1
            ' The row is matched on the stored array index; j stays 0 when nothing matches.
            If FPS_FORWARDAGENT_Sheet1.Cells(i, FPS_COL_VENDOR_FORWARDAGENT_INDEX).Value _
               = IndexTransitaire Then j = i
        Next
        '-> Recopie des informations
        FPS_FORWARDAGENT_Sheet1.Cells(j, FPS_COL_VENDOR_FORWARDAGENT_NAME).Value = Vendor.Transitaires(IndexTransitaire).Nom

        FPS_FORWARDAGENT_Sheet1.Cells(j, FPS_COL_VENDOR_FORWARDAGENT_PHONE).Value = Vendor.Transitaires(IndexTransitaire).Tel
        FPS_FORWARDAGENT_Sheet1.Cells(j, FPS_COL_VENDOR_FORWARDAGENT_FAX).Value = Vendor.Transitaires(IndexTransitaire).Fax
        FPS_FORWARDAGENT_Sheet1.Cells(j, FPS_COL_VENDOR_FORWARDAGENT_MAIL).Value = Vendor.Transitaires(IndexTransitaire).Mail
        FPS_FORWARDAGENT_Sheet1.Cells(j, FPS_COL_VENDOR_FORWARDAGENT_CITY).Value = Vendor.Transitaires(IndexTransitaire).Ville

        ChangementTrans = True
        Changement = True
    End Sub

    ''' <summary>
    ''' Unlike the site and contact deletions, there is no check on an ID here: every agent keeps
    ''' its slot, and only its Nom is cleared to mark it deleted before AjouteXElementsCompteur is
    ''' called with -1.
    ''' </summary>
    Private Sub SupprimerTransitaire(ByVal index As Integer)

        Vendor.Transitaires(index).Nom = Nothing

        '-> Positionnement de l'état

        EtatsTransitaires(index) = Etat.Change

        ChangementTrans = True
        Changement = True

        '-> Ajout d'élément à traiter dans la table d'actions
        AjouteXElementsCompteur(FPS_FORWARDAGENT_FILTRE_Sheet1, -1)
    End Sub

#End Region

#Region " Certifications "

    ''' <summary>
    ''' Same compaction as RetireContactTableau for Vendor.Certifications, EtatsCertifications and
    ''' the certification grid. Grid indexes above index drop by one, later items shift down, and
    ''' both arrays become Nothing when the last one is removed.
    ''' </summary>
    Private Sub RetireCertificationTableau(ByVal index As Integer)
        For i = 0 To FPS_CERTIFICATION_Sheet1.RowCount - 1
            If FPS_CERTIFICATION_Sheet1.Cells(i, FPS_COL_VENDOR_CERTIFICATION_INDEX).Value > index Then
                FPS_CERTIFICATION_Sheet1.Cells(i, FPS_COL_VENDOR_CERTIFICATION_INDEX).Value -= 1
            End If
        Next i
        For i = index + 1 To Vendor.Certifications.GetUpperBound(0)
            Vendor.Certifications(i - 1) = Vendor.Certifications(i)
            EtatsCertifications(i - 1) = EtatsCertifications(i)
        Next
        If Vendor.Certifications.GetUpperBound(0) > 0 Then
            ReDim Preserve Vendor.Certifications(Vendor.Certifications.GetUpperBound(0) - 1)
        Else
            Vendor.Certifications = Nothing
        End If
        If EtatsCertifications.GetUpperBound(0) > 0 Then
            ReDim Preserve EtatsCertifications(EtatsCertifications.GetUpperBound(0) - 1)
        Else
            EtatsCertifications = Nothing
        End If
    End Sub

#End Region
End Class
