' Edits the contacts, comments and line costs of the order held in PO, and keeps three things in
' step: the PO arrays, the parallel state arrays (EtatsContacts, EtatsCommentaires, EtatsLignes)
' and the spread rows. The spread rows point back into the arrays through their index cells.
' Adding an entry marks it Etat.Change. Removing an unsaved entry (ID 0) drops it from the arrays
' and renumbers the index cells, while a saved entry stays and is flagged so the next save carries
' it. EnregistrePO validates the order, snapshots the PO and its states, prunes every entry still
' Etat.Inchange, and sends the rest through webPO save or modify; a failed send restores the
' snapshot, and a provisional save resets the states and reloads the lines from the service.
Imports SPM.Constantes
Imports SPM.WebAccess
Imports SPM.Module1
Imports TalvoVia
Imports TalvoVia.Third
Imports SPM.Translation
Imports SPM_Core.Facade
Imports System.Web.Services.Protocols
Imports SPM_Core.Mediator

Partial Public Class CTabPO
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Etats des différents commentaires
    ''' </summary>

    'indexs for useful columns of the spread (not referenced in the component)

    Public WithEvents FPS_CONTACT_Sheet1 As FarPoint.Win.Spread.SheetView

    ''' <summary>
    ''' Totals the costs of one PO line and writes the total into the row's costs cell. Each cost
    ''' goes to ConversionDevise with its own currency ID, the currency ID of the line named by the
    ''' row's index cell, and TauxChange, and the results are added up. A line with no costs (Frais
    ''' Nothing) does nothing, and a zero total leaves the cell as it was. Example: costs of 10 and
    ''' 5 that ConversionDevise returns unchanged give 15.
    ''' </summary>
    Private Sub CalculMontantFrais(ByVal indexLignePO As Integer, ByVal indexLigneSpread As Integer, ByVal indexSheetView As Integer)
        If PO.Lignes(indexLignePO).Frais IsNot Nothing Then
            Dim montant As Decimal = 0
            For i As Integer = 0 To PO.Lignes(indexLignePO).Frais.GetUpperBound(0)
                montant += ConversionDevise(PO.Lignes(indexLignePO).Frais(i).Valeur, PO.Lignes(indexLignePO).Frais(i).IDDevise, PO.Lignes(FPS_PO.Sheets(indexSheetView).Cells(indexLigneSpread, SAVE_FPS_COL_PO_PN_INDEX).Value).IDDevise, TauxChange, True)
            Next i

            If montant <> 0 Then FPS_PO.Sheets(indexSheetView).Cells(indexLigneSpread, SAVE_FPS_COL_PO_PN_COSTS).Value = montant
        End If
    End Sub

    ''' <summary>
    ''' Removes contact index from PO.Contact and EtatsContacts, which keeps the two arrays the same
    ''' length. It also renumbers the contact spread's index cells so each later row still points at
    ''' its contact. The row of the removed contact is not deleted here. Example: with contacts 0 to
    ''' 3, removing 1 turns row indices 2 and 3 into 1 and 2.
    ''' </summary>
    Private Sub RetireContactTableau(ByVal index As Integer)
        For L As Integer = 0 To FPS_CONTACT_Sheet1.RowCount - 1
            If FPS_CONTACT_Sheet1.Cells(L, FPS_COL_PO_CONTACT_INDEX).Value > index Then
                With FPS_CONTACT_Sheet1.Cells(L, FPS_COL_PO_CONTACT_INDEX)
                    .Value = .Value - 1
                End With
            End If
        Next L

        ' Shifts each later entry down one slot. The last slot then holds a duplicate, which the
        ' ReDim below cuts off.
        For C As Integer = index + 1 To PO.Contact.GetUpperBound(0)
            PO.Contact(C - 1) = PO.Contact(C)
            EtatsContacts(C - 1) = EtatsContacts(C)
        Next C

        ' Removing the only remaining contact sets the array to Nothing rather than leaving an
        ' empty array. Nothing is the state that AjouterContact and RetireElementsInchanges test
        ' for.
        If PO.Contact.GetUpperBound(0) > 0 Then
            ReDim Preserve PO.Contact(PO.Contact.GetUpperBound(0) - 1)
        Else
            PO.Contact = Nothing
        End If

        If EtatsContacts.GetUpperBound(0) > 0 Then
            ReDim Preserve EtatsContacts(EtatsContacts.GetUpperBound(0) - 1)
        Else
            EtatsContacts = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Ajoute un contact à la liste
    ''' </summary>
    Private Sub AjouterContact(ByVal Contact As CContact, Optional ByVal Suppression As Boolean = False)
        ' With Suppression, every existing contact is deleted first, going from the highest index
        ' down so that dropping an unsaved contact does not shift the indices still to visit. The
        ' spread is then emptied before the new row is added.
        If Suppression Then
            AfficheInfosContact()
            If PO.Contact IsNot Nothing Then
                For L As Integer = PO.Contact.GetUpperBound(0) To 0 Step -1
                    SupprimerContact(L)
                Next L
            End If
            FPS_CONTACT_Sheet1.RowCount = 0
        End If

        ' Grows PO.Contact by one slot, or creates it when there are no contacts yet.
        If PO.Contact Is Nothing Then
            ReDim PO.Contact(0)
        Else
            ReDim Preserve PO.Contact(PO.Contact.GetUpperBound(0) + 1)
        End If

        ' The new slot gets a fresh CContact filled field by field, not the argument itself, so
        ' later changes to the caller's object do not reach PO. IDContact is not among the copied
        ' fields.
        PO.Contact(PO.Contact.GetUpperBound(0)) = New CContact
        PO.Contact(PO.Contact.GetUpperBound(0)).Adresse1 = Contact.Adresse1
        PO.Contact(PO.Contact.GetUpperBound(0)).Adresse2 = Contact.Adresse2
        PO.Contact(PO.Contact.GetUpperBound(0)).Adresse3 = Contact.Adresse3
        PO.Contact(PO.Contact.GetUpperBound(0)).Defaut = Contact.Defaut
        PO.Contact(PO.Contact.GetUpperBound(0)).Departement = Contact.Departement
        PO.Contact(PO.Contact.GetUpperBound(0)).Fax = Contact.Fax
        PO.Contact(PO.Contact.GetUpperBound(0)).Fonction = Contact.Fonction
        PO.Contact(PO.Contact.GetUpperBound(0)).IDDepartement = Contact.IDDepartement
        PO.Contact(PO.Contact.GetUpperBound(0)).IDPays = Contact.IDPays
        PO.Contact(PO.Contact.GetUpperBound(0)).IDSite = Contact.IDSite
        PO.Contact(PO.Contact.GetUpperBound(0)).IDTiers = Contact.IDTiers
        PO.Contact(PO.Contact.GetUpperBound(0)).Mail = Contact.Mail
        PO.Contact(PO.Contact.GetUpperBound(0)).Nom = Contact.Nom
        PO.Contact(PO.Contact.GetUpperBound(0)).Note = Contact.Note
        PO.Contact(PO.Contact.GetUpperBound(0)).Portable = Contact.Portable
        PO.Contact(PO.Contact.GetUpperBound(0)).Prenom = Contact.Prenom
        PO.Contact(PO.Contact.GetUpperBound(0)).SITA = Contact.SITA
        PO.Contact(PO.Contact.GetUpperBound(0)).Tel = Contact.Tel
        PO.Contact(PO.Contact.GetUpperBound(0)).Ville = Contact.Ville
        PO.Contact(PO.Contact.GetUpperBound(0)).ZC = Contact.ZC

        ' A contact with a site ID but no site name is shown under the localized main-site label.
        ' Both sides of And are always evaluated.
        If Contact.IDSite <> 0 And Contact.NomSite = "" Then
            PO.Contact(PO.Contact.GetUpperBound(0)).NomSite = ressource.GetString("Various_MainSite")
        Else
            PO.Contact(PO.Contact.GetUpperBound(0)).NomSite = Contact.NomSite
        End If

        Contact = Nothing

        ' EtatsContacts is resized to match PO.Contact, so the new contact's state sits at the
        ' same index. The state is set to Change, which keeps the contact through the pruning in
        ' RetireElementsInchanges.
        ReDim Preserve EtatsContacts(PO.Contact.GetUpperBound(0))
        EtatsContacts(PO.Contact.GetUpperBound(0)) = Etat.Change

        Dim indexNouveauContact As Integer = PO.Contact.GetUpperBound(0)
        ' The new row goes after the last row. Its index cell stores the array index, so later
        ' edits and removals can find the contact from the row.
        Dim indexLigneSpread As Integer = FPS_CONTACT_Sheet1.RowCount
        'Add a line to the spread
        FPS_CONTACT_Sheet1.RowCount += 1
        'We add the contact informations on the spread
        FPS_CONTACT_Sheet1.Cells(indexLigneSpread, FPS_COL_PO_CONTACT_INDEX).Value = indexNouveauContact
        FPS_CONTACT_Sheet1.Cells(indexLigneSpread, FPS_COL_PO_CONTACT_LASTNAME).Value = PO.Contact(indexNouveauContact).Nom
        FPS_CONTACT_Sheet1.Cells(indexLigneSpread, FPS_COL_PO_CONTACT_FIRSTNAME).Value = PO.Contact(indexNouveauContact).Prenom
        FPS_CONTACT_Sheet1.Cells(indexLigneSpread, FPS_COL_PO_CONTACT_PHONE).Value = PO.Contact(indexNouveauContact).Tel
        FPS_CONTACT_Sheet1.Cells(indexLigneSpread, FPS_COL_PO_CONTACT_MOBILE).Value = PO.Contact(indexNouveauContact).Portable
        FPS_CONTACT_Sheet1.Cells(indexLigneSpread, FPS_COL_PO_CONTACT_FAX).Value = PO.Contact(indexNouveauContact).Fax
        FPS_CONTACT_Sheet1.Cells(indexLigneSpread, FPS_COL_PO_CONTACT_MAIL).Value = PO.Contact(indexNouveauContact).Mail
        FPS_CONTACT_Sheet1.Cells(indexLigneSpread, FPS_COL_PO_CONTACT_SITE).Value = PO.Contact(indexNouveauContact).NomSite
        FPS_CONTACT_Sheet1.Cells(indexLigneSpread, FPS_COL_PO_CONTACT_FUNCTION).Value = PO.Contact(indexNouveauContact).Fonction
        FPS_CONTACT_Sheet1.Cells(indexLigneSpread, FPS_COL_PO_CONTACT_DEPARTMENT).Value = PO.Contact(indexNouveauContact).Departement
        FPS_CONTACT_Sheet1.Cells(indexLigneSpread, FPS_COL_PO_CONTACT_DEFAULT).Value = PO.Contact(indexNouveauContact).Defaut

        ChangementContact = True
        SetChangement(True)
    End Sub

    ''' <summary>
    ''' Refreshes the spread row of contact IndexContact from the values held in
    ''' PO.Contact(IndexContact) and marks the contact Change. It then saves provisionally through
    ''' EnregistrePO(True), which on success also resets the states and reloads the lines.
    ''' </summary>
    Private Sub ModifierContact(ByVal IndexContact As Integer, ByVal Contact As CContact)
        EtatsContacts(IndexContact) = Etat.Change
        Dim IndexCachée As Integer
        ' Finds the row whose index cell equals IndexContact. If several rows match, the last one
        ' wins; if none matches, IndexCachée stays 0 and row 0 is written.
        For L As Integer = 0 To FPS_CONTACT_Sheet1.RowCount - 1
            If FPS_CONTACT_Sheet1.Cells(L, FPS_COL_PO_CONTACT_INDEX).Value = IndexContact Then
                IndexCachée = L
            End If
        Next L

        FPS_CONTACT_Sheet1.Cells(IndexCachée, FPS_COL_PO_CONTACT_LASTNAME).Value = PO.Contact(IndexContact).Nom
        FPS_CONTACT_Sheet1.Cells(IndexCachée, FPS_COL_PO_CONTACT_FIRSTNAME).Value = PO.Contact(IndexContact).Prenom
        FPS_CONTACT_Sheet1.Cells(IndexCachée, FPS_COL_PO_CONTACT_PHONE).Value = PO.Contact(IndexContact).Tel
        FPS_CONTACT_Sheet1.Cells(IndexCachée, FPS_COL_PO_CONTACT_MOBILE).Value = PO.Contact(IndexContact).Portable
        FPS_CONTACT_Sheet1.Cells(IndexCachée, FPS_COL_PO_CONTACT_FAX).Value = PO.Contact(IndexContact).Fax
        FPS_CONTACT_Sheet1.Cells(IndexCachée, FPS_COL_PO_CONTACT_MAIL).Value = PO.Contact(IndexContact).Mail
        FPS_CONTACT_Sheet1.Cells(IndexCachée, FPS_COL_PO_CONTACT_SITE).Value = PO.Contact(IndexContact).NomSite
        FPS_CONTACT_Sheet1.Cells(IndexCachée, FPS_COL_PO_CONTACT_FUNCTION).Value = PO.Contact(IndexContact).Fonction
        FPS_CONTACT_Sheet1.Cells(IndexCachée, FPS_COL_PO_CONTACT_DEPARTMENT).Value = PO.Contact(IndexContact).Departement

        EnregistrePO(True)
        SetChangement(True)
    End Sub

    ''' <summary>
    ''' An unsaved contact (IDContact 0) simply leaves the arrays. A saved contact stays, with Nom
    ''' cleared and state Change, so it survives pruning and goes to the service in the next save.
    ''' Its spread row is not touched here.
    ''' </summary>
    Private Sub SupprimerContact(ByVal index As Integer)
        If PO.Contact(index).IDContact = 0 Then
            RetireContactTableau(index)
        Else
            PO.Contact(index).Nom = Nothing
            EtatsContacts(index) = Etat.Change
            ChangementContact = True
            SetChangement(True)
        End If
    End Sub

    ''' <summary>
    ''' Ajout d'un commentaire au PO
    ''' </summary>
    ''' <param name="ligne">Index de la ligne dans la spread (pas la ligne commentaire directement suivante)</param>
    ''' <remarks></remarks>
    Private Sub AjouterCommentaire(ByVal ligne As Integer)
        'recherche de l'index de la ligne précédente ayant une description
        Dim C As Integer = ligne
        ' Walks up from ligne to the nearest row whose line-index cell is filled, because comment
        ' rows leave that cell empty. That row's value is the index of the PO line the comment
        ' belongs to. At least one such row must exist at or above ligne.
        While FPS_PO_Sheet2.Cells(C, FPS_COL_PO_COMMENT_INDEXLIGNE).Text = ""
            C -= 1
        End While
        Dim indexLignePO_Commande As Integer = FPS_PO_Sheet2.Cells(C, FPS_COL_PO_COMMENT_INDEXLIGNE).Value

        If PO.Lignes(indexLignePO_Commande).Commentaires Is Nothing Then
            ReDim PO.Lignes(indexLignePO_Commande).Commentaires(0)
        Else
            ReDim Preserve PO.Lignes(indexLignePO_Commande).Commentaires(PO.Lignes(indexLignePO_Commande).Commentaires.GetUpperBound(0) + 1)
        End If

        ' The new comment ranks one above the row it is inserted after. Example: inserting below a
        ' comment of rank 2 gives rank 3, and the comments that follow are bumped further down.
        Dim rangCommentaireEnCours As Integer = FPS_PO_Sheet2.Cells(ligne, FPS_COL_PO_COMMENT_RANG).Value + 1
        PO.Lignes(indexLignePO_Commande).Commentaires(PO.Lignes(indexLignePO_Commande).Commentaires.GetUpperBound(0)) = New CLignePO.SCommentaire
        PO.Lignes(indexLignePO_Commande).Commentaires(PO.Lignes(indexLignePO_Commande).Commentaires.GetUpperBound(0)).Rang = rangCommentaireEnCours

        ' Grows this line's state array to match its comment array, so the new comment's state has
        ' the same index. ReDim Preserve also creates the array when it is Nothing.
        ReDim Preserve EtatsCommentaires(indexLignePO_Commande)(PO.Lignes(indexLignePO_Commande).Commentaires.GetUpperBound(0))
        EtatsCommentaires(indexLignePO_Commande)(PO.Lignes(indexLignePO_Commande).Commentaires.GetUpperBound(0)) = Etat.Change

        ' Inserts the comment row directly below ligne. The row becomes one wide, editable,
        ' multiline cell that starts at the PN column, spans the other columns and holds up to 500
        ' characters.
        FPS_PO_Sheet2.AddRows(ligne + 1, 1)
        'On change les propriétés du commentaire pour la présentation simplifiée
        FPS_PO_Sheet2.Rows(ligne + 1).Height = 36

        FPS_PO_Sheet2.Cells(ligne + 1, FPS_COL_PO_COMMENT_PN).ColumnSpan = FPS_PO_Sheet2.ColumnCount - 1
        FPS_PO_Sheet2.Cells(ligne + 1, FPS_COL_PO_COMMENT_PN).BackColor = K_COLOR_SPREAD_EVENROWBACKCOLOR
        FPS_PO_Sheet2.Cells(ligne + 1, FPS_COL_PO_COMMENT_PN).Locked = False

        Dim CellTypeLibelleComm As New FarPoint.Win.Spread.CellType.TextCellType
        CellTypeLibelleComm.MaxLength = 500
        CellTypeLibelleComm.Multiline = True
        CellTypeLibelleComm.WordWrap = True
        CellTypeLibelleComm.StringTrim = StringTrimming.EllipsisWord
        CellTypeLibelleComm.ScrollBars = ScrollBars.Vertical
        FPS_PO_Sheet2.Cells(ligne + 1, FPS_COL_PO_COMMENT_PN).CellType = CellTypeLibelleComm

        ' The row stores the comment's array index and its rank. RetireCommentaireTableau and the
        ' rank shifting below both rely on these two values.
        FPS_PO_Sheet2.Cells(ligne + 1, FPS_COL_PO_COMMENT_INDEXCOM).Value = PO.Lignes(indexLignePO_Commande).Commentaires.GetUpperBound(0)

        FPS_PO_Sheet2.Cells(ligne + 1, FPS_COL_PO_COMMENT_RANG).Value = rangCommentaireEnCours

        ' Marking the owning line Change keeps the line from being pruned at save.
        EtatsLignes(indexLignePO_Commande) = Etat.Change

        'Repositionnne commentaires suivants
        If ligne + 1 <> FPS_PO_Sheet2.RowCount - 1 Then
            Dim I As Integer = ligne + 2
            While FPS_PO_Sheet2.Cells(I, FPS_COL_PO_COMMENT_INDEXCOM).Text <> ""
                FPS_PO_Sheet2.Cells(I, FPS_COL_PO_COMMENT_RANG).Value += 1
                PO.Lignes(indexLignePO_Commande).Commentaires(FPS_PO_Sheet2.Cells(I, FPS_COL_PO_COMMENT_INDEXCOM).Value).Rang = PO.Lignes(indexLignePO_Commande).Commentaires(FPS_PO_Sheet2.Cells(I, FPS_COL_PO_COMMENT_INDEXCOM).Value).Rang + 1
                EtatsCommentaires(indexLignePO_Commande)(FPS_PO_Sheet2.Cells(I, FPS_COL_PO_COMMENT_INDEXCOM).Value) = Etat.Change

                If I <> FPS_PO_Sheet2.RowCount - 1 Then
                    I += 1
                Else
                    Exit While
                End If
            End While
        End If

        ChangementCommentaires = True
        SetChangement(True)
    End Sub

    ''' <summary>
    ''' With index -1, removes all comments of PO line ligne; otherwise it removes only comment
    ''' index. A comment with IDCommentaire 0 has never been saved and is dropped from the arrays. A
    ''' saved comment stays with Rang 0 and state Change, so the next save still sends it.
    ''' </summary>
    Private Sub SupprimerCommentaire(ByVal ligne As Integer, Optional ByVal index As Integer = -1)
        If index = -1 Then
            ' The whole set is judged by its first comment: if that one is unsaved, the entire
            ' array is discarded.
            If PO.Lignes(ligne).Commentaires(0).IDCommentaire = 0 Then
                PO.Lignes(ligne).Commentaires = Nothing
            Else
                For L As Integer = 0 To PO.Lignes(ligne).Commentaires.GetUpperBound(0)
                    PO.Lignes(ligne).Commentaires(L).Rang = 0
                    EtatsCommentaires(ligne)(L) = Etat.Change
                Next L
                EtatsLignes(ligne) = Etat.Change
                ChangementCommentaires = True
                SetChangement(True)
            End If

        Else
            If PO.Lignes(ligne).Commentaires(index).IDCommentaire = 0 Then
                RetireCommentaireTableau(ligne, index, False)
            Else
                PO.Lignes(ligne).Commentaires(index).Rang = 0
                EtatsCommentaires(ligne)(index) = Etat.Change
                EtatsLignes(ligne) = Etat.Change
                ChangementCommentaires = True
                SetChangement(True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Removes comment index of PO line indexLignePO from the comment array and its state array,
    ''' and renumbers the comment-index cells of that line's comment rows. When RefreshComment is
    ''' set, it first calls AfficheCommentaires(True), with the print settings saved before the call
    ''' and redisplayed after it.
    ''' </summary>
    Private Sub RetireCommentaireTableau(ByVal indexLignePO As Integer, ByVal index As Integer, Optional ByVal ModeEnregistrement As Boolean = False)
        If RefreshComment Then
            EnregistrementParametresImpression()
            AfficheCommentaires(True)
            AfficheParametresImpression()
        End If

        ' Outside a save, removing a comment marks its line changed. During pruning the line's
        ' state is left alone, so an unchanged line can still be pruned afterwards.
        If Not ModeEnregistrement Then EtatsLignes(indexLignePO) = Etat.Change

        Dim I As Integer = 0
        ' Finds the row of the PO line, which must have a row in the comments sheet. The rows
        ' after it with an empty line-index cell are its comments.
        While FPS_PO_Sheet2.Cells(I, FPS_COL_PO_COMMENT_INDEXLIGNE).Value <> indexLignePO
            I += 1
        End While
        I += 1
        While FPS_PO_Sheet2.Cells(I, FPS_COL_PO_COMMENT_INDEXLIGNE).Text = ""
            ' Example: with comments 0, 1 and 2 and comment 1 removed, the row holding 2 now holds
            ' 1, which matches the shifted array entry.
            If FPS_PO_Sheet2.Cells(I, FPS_COL_PO_COMMENT_INDEXCOM).Value > index Then
                With FPS_PO_Sheet2.Cells(I, FPS_COL_PO_COMMENT_INDEXCOM)
                    .Value = .Value - 1
                End With
            End If

            If I <> FPS_PO_Sheet2.RowCount - 1 Then
                I += 1
            Else
                Exit While
            End If
        End While

        ' Shifts later comments and their states down one slot and shrinks both arrays. Removing
        ' the last comment leaves both arrays Nothing, which the callers test for.
        For C As Integer = index + 1 To PO.Lignes(indexLignePO).Commentaires.GetUpperBound(0)
            PO.Lignes(indexLignePO).Commentaires(C - 1) = PO.Lignes(indexLignePO).Commentaires(C)
            EtatsCommentaires(indexLignePO)(C - 1) = EtatsCommentaires(indexLignePO)(C)
        Next C

        If PO.Lignes(indexLignePO).Commentaires.GetUpperBound(0) > 0 Then
            ReDim Preserve PO.Lignes(indexLignePO).Commentaires(PO.Lignes(indexLignePO).Commentaires.GetUpperBound(0) - 1)
        Else
            PO.Lignes(indexLignePO).Commentaires = Nothing
        End If

        If EtatsCommentaires(indexLignePO).GetUpperBound(0) > 0 Then
            ReDim Preserve EtatsCommentaires(indexLignePO)(EtatsCommentaires(indexLignePO).GetUpperBound(0) - 1)
        Else
            EtatsCommentaires(indexLignePO) = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Cuts PO down to what changed before it is sent. Delivery and billing details are dropped
    ''' unless their flags are set. Each comment, line and contact whose state is still
    ''' Etat.Inchange is removed through the matching Retire method. Comments go first and in save
    ''' mode, so removing them does not mark their lines changed before the lines are checked.
    ''' </summary>
    Private Sub RetireElementsInchanges()
        Dim Y As Integer = 0

        If Not ChangementCoordLiv Then PO.CoordLiv = Nothing

        If Not ChangementCoordFact Then PO.CoordFact = Nothing

        If PO.Lignes IsNot Nothing Then
            For L As Integer = 0 To PO.Lignes.GetUpperBound(0)
                Y = 0
                If EtatsCommentaires(L) IsNot Nothing Then
                    For C As Integer = 0 To EtatsCommentaires(L).GetUpperBound(0)
                        ' Y counts the removals made so far for this line. Each removal shifts the
                        ' rest down, so original entry C now sits at C - Y, while the For bound
                        ' stays at its starting value. Example: for states Inchange, Change,
                        ' Inchange, C=0 removes slot 0 (Y=1), C=1 checks slot 0 and keeps it, and
                        ' C=2 checks slot 1 and removes it.
                        If EtatsCommentaires(L)(C - Y) = Etat.Inchange Then
                            RetireCommentaireTableau(L, C - Y, True)
                            Y += 1
                        End If
                    Next C
                End If
            Next L
        End If

        Y = 0
        If PO.Lignes IsNot Nothing Then
            ' Uses the same offset scheme for lines and, below, for contacts, with Y restarted at
            ' 0 for each array.
            For L As Integer = 0 To EtatsLignes.GetUpperBound(0)
                If EtatsLignes(L - Y) = Etat.Inchange Then
                    RetireLignesTableau(FPS_PO_Sheet1, L - Y)
                    Y += 1
                End If
            Next L
        End If

        Y = 0
        If PO.Contact IsNot Nothing Then
            For L As Integer = 0 To EtatsContacts.GetUpperBound(0)
                If EtatsContacts(L - Y) = Etat.Inchange Then
                    RetireContactTableau(L - Y)
                    Y += 1
                End If
            Next L
        End If
    End Sub

    ''' <summary>
    ''' Enregistre un PO
    ''' </summary>
    ''' <param name="EnregistrementProvisoire">Indique si l'on veut et enregistrer le PO tout en le conservant modifiable</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function EnregistrePO(ByVal EnregistrementProvisoire As Boolean) As Boolean
        ' ChargementEnCours and the wait display frame the save, and both are reset at the end.
        ChargementEnCours = True
        DebutAttente()

        EnregistrePO = True
        CLastDocumentsManager.getInstance.addDocuments(PO.Numero, TypeDocument.PO)

        ' Before a provisional save, comments are displayed once if the comments sheet has no rows
        ' yet and RefreshComment is set.
        If EnregistrementProvisoire Then
            If FPS_PO_Sheet2.RowCount = 0 Then
                If RefreshComment Then
                    ChargementEnCours = True
                    AfficheCommentaires(False)
                    ChargementEnCours = False
                End If
            End If
        End If

        ' AndAlso means ValidatePO runs only after the mandatory fields pass. A failure returns
        ' False and leaves PO and its states untouched.
        If VerifChampsObligatoires() AndAlso ValidatePO() Then
            MiseAJourClassePO()
            ' The order matters. PO is first updated from the control, then copied, and its
            ' indices and states saved; only after that does RetireElementsInchanges prune it.
            ' This lets a failed send bring back the full PO through POSave, RestaurationEtats and
            ' RestaurationIndex.
            POSave = CopyObject(PO)
            SaveIndex()
            SaveEtats()
            RetireElementsInchanges()
            If EnregistreCommande() Then
                ModeOuverture = ModeOuverture.Modif

                ' A provisional save keeps the control open for editing. It resets the change
                ' flags and states, reloads the lines from the service, and cuts the sheet list
                ' back to its first two sheets. It then redisplays the lines and the status. A
                ' failure while reloading only shows an error, and the function still returns
                ' True.
                If EnregistrementProvisoire Then
                    ReinitBooleensChangement()
                    ReinitEtats()
                    ReinitEtatsOnglets()

                    TAB_GENERALINFOS_SelectedIndexChanged(Me, New System.EventArgs)
                    Try
                        PO.Lignes = webPO.getInfosLignes(PO.IDPO, "PO_PN", User.IDUser)
                        ChargementEnCours = True

                        FPS_PO_Sheet1.RowCount = 0

                        If FPS_PO.Sheets.Count > 2 Then
                            ' Sheets are removed from the last index down to 2, so each removal
                            ' leaves the indices still to remove unchanged.
                            For L As Integer = FPS_PO.Sheets.Count - 1 To 2 Step -1
                                FPS_PO.Sheets.RemoveAt(L)
                            Next L
                        End If

                        AfficheLignes(False, 0, Nothing)

                        TBX_STATUS.Text = ressource.GetString(ComboSpreadStatus.SearchValue(PO.InfosStatut.IDStatut))

                        ChargementEnCours = False
                    Catch ex As System.Exception
                        Dim FRM As New FRM_Erreur(ressource.GetString("Error_GettingPOInfo"), ex.Message + Microsoft.VisualBasic.ControlChars.Cr + ex.StackTrace, ressource.GetString("Title_PO"), FRM_Erreur.MessageErreurIcone.Error)
                        FRM.ShowDialog()
                        FRM.Dispose()
                    End Try

                    ' Sets RefreshComment and reruns the sheet tab click handler for the active
                    ' sheet.
                    RefreshComment = True
                    FPS_PO_SheetTabClick(Me, New FarPoint.Win.Spread.SheetTabClickEventArgs(FPS_PO.ActiveSheetIndex))
                End If
            Else
                ' The send failed, so the pre-pruning snapshot, the states and the indices are put
                ' back and the result is False.
                PO = POSave
                RestaurationEtats()
                RestaurationIndex()
                EnregistrePO = False
            End If
        Else
            EnregistrePO = False
        End If

        FinAttente(False)
        ChargementEnCours = False
    End Function

    ''' <summary>
    ''' Sends PO to the service. A new PO (IDPO 0) goes through webPO.save, whose return value
    ''' becomes IDPO; an existing PO goes through webPO.modify. A return of -1 from either brings up
    ''' the Error_NumDocUsed warning, sets the parent form's DialogResult to No and gives False. For
    ''' a new PO, IDPO is also set back to 0, so the next attempt calls save again. An exception
    ''' shows its message and stack trace and also gives False.
    ''' </summary>
    Private Function EnregistreCommande() As Boolean
        EnregistreCommande = True
        If PO.IDPO = 0 Then
            Try
                PO.IDPO = webPO.save(PO, PO.IDNumDoc, User.IDUser)
                ParentForm.DialogResult = Windows.Forms.DialogResult.Yes
            Catch ex As Exception
                Dim FRM As New FRM_Erreur(ressource.GetString("Error_SavingPO"), ex.Message + Microsoft.VisualBasic.ControlChars.Cr + ex.StackTrace, ressource.GetString("Title_PO"), FRM_Erreur.MessageErreurIcone.Error)
                FRM.ShowDialog()
                FRM.Dispose()
                EnregistreCommande = False
            End Try
            If PO.IDPO = -1 Then
                Dim FRM4 As New FRM_InfoErreur(ressource.GetString("Title_PO"), ressource.GetString("Error_NumDocUsed"), 0, FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.maj, False)
                FRM4.ShowDialog()
                FRM4.Dispose()
                PO.IDPO = 0
                ParentForm.DialogResult = Windows.Forms.DialogResult.No
                EnregistreCommande = False
            End If
        Else
            Dim IDPONUmDocIDChanged As Integer
            Try
                IDPONUmDocIDChanged = webPO.modify(PO, PO.IDNumDoc, User.IDUser)
                ParentForm.DialogResult = Windows.Forms.DialogResult.Yes
            Catch ex As Exception
                Dim FRM As New FRM_Erreur(ressource.GetString("Error_ModifyingPO"), ex.Message + Microsoft.VisualBasic.ControlChars.Cr + ex.StackTrace, ressource.GetString("Title_PO"), FRM_Erreur.MessageErreurIcone.Error)
                FRM.ShowDialog()
                FRM.Dispose()
                EnregistreCommande = False
            End Try
            If IDPONUmDocIDChanged = -1 Then
                Dim FRM4 As New FRM_InfoErreur(ressource.GetString("Title_PO"), ressource.GetString("Error_NumDocUsed"), 0, FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.maj, False)
                FRM4.ShowDialog()
                FRM4.Dispose()
                ParentForm.DialogResult = Windows.Forms.DialogResult.No
                EnregistreCommande = False
            End If
        End If
    End Function


    ''' <summary>
    ''' Called when a contact window opened from here closes (also directly by FRM_Contact). A
    ''' confirmed window adds its contact (index -1) or updates the contact it was opened with.
    ''' </summary>
    Public Sub FRM_CONTACT_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ' CType throws if sender is not an FRM_Contact.
        Dim frmContact As FRM_Contact = CType(sender, FRM_Contact)
        If frmContact.DialogResult <> Windows.Forms.DialogResult.Yes Then Exit Sub
        If frmContact.GetindexContact = -1 Then
            AjouterContact(frmContact.GetContact)
        Else
            ModifierContact(frmContact.GetindexContact, frmContact.GetContact)
        End If
    End Sub

    ''' <summary>
    ''' The cost window of a line closed. When confirmed (Yes), its costs go into the line shown
    ''' on the row and sheet it was opened from, the row shows their total and the line counts
    ''' as changed.
    ''' </summary>
    Private Sub FRM_Cost_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim frm As FRM_Cost = CType(sender, FRM_Cost)
        If frm.DialogResult <> Windows.Forms.DialogResult.Yes Then Exit Sub
        Dim sheet As FarPoint.Win.Spread.SheetView = FPS_PO.Sheets(frm.GetSetIndexSheetView)
        ' The row's index cell, not the row number, gives the index of the PO line that receives
        ' the costs.
        Dim indexLigne As Integer = CInt(sheet.Cells(frm.GetSetIndexLigne, SAVE_FPS_COL_PO_PN_INDEX).Value)
        PO.Lignes(indexLigne).Frais = frm.GetSetFrais
        sheet.Cells(frm.GetSetIndexLigne, SAVE_FPS_COL_PO_PN_COSTS).Value = frm.GetTotalFrais
        ' The state is set only when EtatsLignes exists and covers this line.
        If EtatsLignes IsNot Nothing AndAlso indexLigne <= EtatsLignes.GetUpperBound(0) Then EtatsLignes(indexLigne) = Etat.Change
        SetChangement(True)
    End Sub
End Class
