Imports TalvoVia
Imports SPM_Core.Module1
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Partial Public Class FRM_QUOTATION
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument, I_Document_InfosAble

    ' Variables d'état primordiales à la sauvegarde

    ''' <summary>
    ''' Modifie un contact dynamiquement
    ''' </summary>
    ''' <param name="IndexContact">index le plus bas du contact dans le tableau de contact</param>
    ''' <param name="Contact">nouvelles données du contact</param>
    Private Sub ModifierContact(ByVal IndexContact As Integer, ByVal Contact As TalvoVia.Third.CContact)
        Dim IndexAffichage As Integer

        ' Modification de l'état
        EtatsContacts(IndexContact) = Etat.Change

        ' Recherche de la ligne de SPREAD correspondante à l'index
        For i As Integer = 0 To FPS_CONTACT_Sheet1.RowCount - 1
            ' This matches the display row through the hidden INDEX column, because display order
            ' can differ from array order.
            If FPS_CONTACT_Sheet1.Cells(i, FPS_COL_QUOTATION_CONTACT_INDEX).Value = IndexContact Then _
                IndexAffichage = i
        Next

        ' Changement dans SPREAD
        FPS_CONTACT_Sheet1.Cells(IndexAffichage, FPS_COL_QUOTATION_CONTACT_LASTNAME).Value = Quotation.Contact(IndexContact).Nom
        FPS_CONTACT_Sheet1.Cells(IndexAffichage, FPS_COL_QUOTATION_CONTACT_FIRSTNAME).Value = Quotation.Contact(IndexContact).Prenom
        FPS_CONTACT_Sheet1.Cells(IndexAffichage, FPS_COL_QUOTATION_CONTACT_PHONE).Value = Quotation.Contact(IndexContact).Tel
        FPS_CONTACT_Sheet1.Cells(IndexAffichage, FPS_COL_QUOTATION_CONTACT_MOBILE).Value = Quotation.Contact(IndexContact).Portable
        FPS_CONTACT_Sheet1.Cells(IndexAffichage, FPS_COL_QUOTATION_CONTACT_FAX).Value = Quotation.Contact(IndexContact).Fax
        FPS_CONTACT_Sheet1.Cells(IndexAffichage, FPS_COL_QUOTATION_CONTACT_MAIL).Value = Quotation.Contact(IndexContact).Mail
        FPS_CONTACT_Sheet1.Cells(IndexAffichage, FPS_COL_QUOTATION_CONTACT_SITE).Value = Quotation.Contact(IndexContact).NomSite
        FPS_CONTACT_Sheet1.Cells(IndexAffichage, FPS_COL_QUOTATION_CONTACT_FUNCTION).Value = Quotation.Contact(IndexContact).Fonction
        FPS_CONTACT_Sheet1.Cells(IndexAffichage, FPS_COL_QUOTATION_CONTACT_DEPARTMENT).Value = Quotation.Contact(IndexContact).Departement

        ' Every contact edit triggers an immediate provisional save.
        EnregistreQuotation(True)
    End Sub

    ''' <summary>
    ''' Cas de suppression d'un contact
    ''' </summary>
    Private Sub SupprimerContact(ByVal index As Integer)
        ' A contact with no ID was never saved, so it is removed from the array. A saved one is
        ' marked deleted by a Nothing name and kept with state Change.
        If Quotation.Contact(index).IDContact = 0 Then
            RetireContactTableau(index)
        Else
            ' Etat de suppression logique
            Quotation.Contact(index).Nom = Nothing

            ' Modification de l'etat
            EtatsContacts(index) = Etat.Change

            ' Modification des booleens de changement
            ChangementContact = True
            SetChangement()
        End If
    End Sub

    ''' <summary>
    ''' Supprime l'élément dans la structure de donnée (gère le cas de suppression définitive)
    ''' </summary>
    ''' <param name="indexLigneQuotation">Index de la ligne à supprimer</param>
    ''' <param name="index">Index du commentaire à supprimer dans le tableau de ligne</param>
    Private Sub RetireCommentaireTableau(ByVal indexLigneQuotation As Integer, ByVal index As Integer, Optional ByVal ModeEnregistrement As Boolean = False)
        Dim IndexCommentaire As Integer
        Dim Cell As Cell

        ' When flagged, the comment sheet is redrawn first, so the search below runs on current
        ' rows.
        If RefreshComment Then
            EnregistrementParametresImpression()
            AfficheCommentaires(True)
            AfficheParametresImpression()
        End If

        ' A user deletion marks the line as changed. During save stripping it is left alone.
        If ModeEnregistrement = False Then
            EtatsLignes(indexLigneQuotation) = Etat.Change
        End If

        ' Recherche de la position sur Spread
        While (FPS_PN_Sheet2.Cells(IndexCommentaire, FPS_COL_QUOTATION_COMMENT_PN_INDEXLIGNE).Value <> indexLigneQuotation)
            IndexCommentaire += 1
        End While

        ' This steps through the comment rows of that line. Any comment index above the removed
        ' one is lowered by one, so the spread stays aligned with the shrunk array.
        IndexCommentaire += 1
        While (FPS_PN_Sheet2.Cells(IndexCommentaire, FPS_COL_QUOTATION_COMMENT_PN_INDEXLIGNE).Text = "")
            If FPS_PN_Sheet2.Cells(IndexCommentaire, FPS_COL_QUOTATION_COMMENT_PN_INDEXCOM).Value > index Then
                Cell = FPS_PN_Sheet2.Cells(IndexCommentaire, FPS_COL_QUOTATION_COMMENT_PN_INDEXCOM)
                Cell.Value -= 1
            End If
            ' This stops at the last row instead of reading past the sheet.
            If IndexCommentaire <> FPS_PN_Sheet2.RowCount - 1 Then
                IndexCommentaire += 1
            Else
                Exit While
            End If
        End While

        ' Retrait du commentaire
        For k As Integer = index + 1 To Quotation.Lignes(indexLigneQuotation).Commentaires.GetUpperBound(0)
            Quotation.Lignes(indexLigneQuotation).Commentaires(k - 1) = Quotation.Lignes(indexLigneQuotation).Commentaires(k)
            EtatsCommentaires(indexLigneQuotation)(k - 1) = EtatsCommentaires(indexLigneQuotation)(k)
        Next

        If Quotation.Lignes(indexLigneQuotation).Commentaires.GetUpperBound(0) > 0 Then
            ReDim Preserve Quotation.Lignes(indexLigneQuotation).Commentaires(Quotation.Lignes(indexLigneQuotation).Commentaires.GetUpperBound(0) - 1)
        Else
            Quotation.Lignes(indexLigneQuotation).Commentaires = Nothing
        End If

        If EtatsCommentaires(indexLigneQuotation).GetUpperBound(0) > 0 Then
            ReDim Preserve EtatsCommentaires(indexLigneQuotation)(EtatsCommentaires(indexLigneQuotation).GetUpperBound(0) - 1)
        Else
            EtatsCommentaires(indexLigneQuotation) = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Ajoute un commentaire
    ''' </summary>
    ''' <param name="ligne">Index de la ligne auquel on ajoute un commentaire</param>
    Private Sub AjouterCommentaire(ByVal ligne As Integer)
        Dim Rang As Integer
        Dim CellType As TextCellType
        Dim IndexLigneQuotation As Integer

        ' Recherche en arrière de la ligne de spread associée à la ligne devis
        Dim ind As Integer = ligne
        While FPS_PN_Sheet2.Cells(ind, FPS_COL_QUOTATION_COMMENT_PN_INDEXLIGNE).Text = ""
            ind -= 1
        End While
        IndexLigneQuotation = FPS_PN_Sheet2.Cells(ind, FPS_COL_QUOTATION_COMMENT_PN_INDEXLIGNE).Value

        If Quotation.Lignes(IndexLigneQuotation).Commentaires Is Nothing Then
            ReDim Quotation.Lignes(IndexLigneQuotation).Commentaires(0)
        Else
            ReDim Preserve Quotation.Lignes(IndexLigneQuotation).Commentaires(Quotation.Lignes(IndexLigneQuotation).Commentaires.GetUpperBound(0) + 1)
        End If

        ' Unicité du rang
        Rang = FPS_PN_Sheet2.Cells(ligne, FPS_COL_QUOTATION_COMMENT_PN_RANG).Value + 1

        ' Initialisation du commentaire
        Quotation.Lignes(IndexLigneQuotation).Commentaires(Quotation.Lignes(IndexLigneQuotation).Commentaires.GetUpperBound(0)) = New TalvoVia.CLigneDevisClient.SCommentaire()
        Quotation.Lignes(IndexLigneQuotation).Commentaires(Quotation.Lignes(IndexLigneQuotation).Commentaires.GetUpperBound(0)).Rang = Rang

        ' Modification de l'état
        ReDim Preserve EtatsCommentaires(IndexLigneQuotation)(Quotation.Lignes(IndexLigneQuotation).Commentaires.GetUpperBound(0))
        EtatsCommentaires(IndexLigneQuotation)(Quotation.Lignes(IndexLigneQuotation).Commentaires.GetUpperBound(0)) = Etat.Change

        ' Affichage du commentaire
        ' Ajout de commentaire
        FPS_PN_Sheet2.AddRows(ligne + 1, 1)
        FPS_PN_Sheet2.Rows(ligne + 1).Height = 36


        ' Mise en forme de la cellule Number
        FPS_PN_Sheet2.Cells(ligne + 1, FPS_COL_QUOTATION_COMMENT_PN_PN).ColumnSpan = FPS_PN_Sheet2.ColumnCount - 1
        FPS_PN_Sheet2.Cells(ligne + 1, FPS_COL_QUOTATION_COMMENT_PN_PN).BackColor = K_COLOR_SPREAD_EVENROWBACKCOLOR
        FPS_PN_Sheet2.Cells(ligne + 1, FPS_COL_QUOTATION_COMMENT_PN_PN).Locked = False
        CellType = New TextCellType
        ' Comment text is capped at 500 characters.
        CellType.MaxLength = 500
        CellType.Multiline = True
        CellType.WordWrap = True
        CellType.StringTrim = StringTrimming.EllipsisWord
        CellType.ScrollBars = ScrollBars.Vertical
        FPS_PN_Sheet2.Cells(ligne + 1, FPS_COL_QUOTATION_COMMENT_PN_PN).CellType = CellType

        FPS_PN_Sheet2.Cells(ligne + 1, FPS_COL_QUOTATION_COMMENT_PN_INDEXCOM).Value = Quotation.Lignes(IndexLigneQuotation).Commentaires.GetUpperBound(0)
        FPS_PN_Sheet2.Cells(ligne + 1, FPS_COL_QUOTATION_COMMENT_PN_RANG).Value = Rang

        EtatsLignes(IndexLigneQuotation) = Etat.Change


        ' Incrémentation successive des rangs 
        If ligne + 1 <> FPS_PN_Sheet2.RowCount - 1 Then
            ind = ligne + 2
            ' Only rows that carry a comment index are bumped. Both the spread cell and the class
            ' rank change, and each bumped comment is marked Change so that it is saved.
            While FPS_PN_Sheet2.Cells(ind, FPS_COL_QUOTATION_COMMENT_PN_INDEXCOM).Text <> ""
                FPS_PN_Sheet2.Cells(ind, FPS_COL_QUOTATION_COMMENT_PN_RANG).Value += 1
                Quotation.Lignes(IndexLigneQuotation).Commentaires(FPS_PN_Sheet2.Cells(ind, FPS_COL_QUOTATION_COMMENT_PN_INDEXCOM).Value).Rang += 1
                EtatsCommentaires(IndexLigneQuotation)(FPS_PN_Sheet2.Cells(ind, FPS_COL_QUOTATION_COMMENT_PN_INDEXCOM).Value) = Etat.Change

                If ind <> FPS_PN_Sheet2.RowCount - 1 Then
                    ind += 1
                Else
                    Exit While
                End If
            End While
        End If

        ChangementCommentaires = True
        SetChangement()
    End Sub

    ''' <summary>
    ''' Gère le cas de suppression d'un commentaire
    ''' </summary>
    ''' <param name="ligne">Index dans Quotation.Lignes de la ligne à laquelle le commentaire est supprimé</param>
    ''' <param name="index">Index dans Quotation.Lignes(ligne).Commentaires du commentaire à supprimer</param>
    Private Sub SupprimerCommentaire(ByVal ligne As Integer, ByVal index As Integer)
        ' A comment with no ID was never saved, so it is removed outright. A saved one gets rank 0
        ' as a logical deletion and stays marked Change, so the save sends the deletion.
        If Quotation.Lignes(ligne).Commentaires(index).IDCommentaire = 0 Then
            RetireCommentaireTableau(ligne, index)
        Else
            ' Etat de suppression logique
            Quotation.Lignes(ligne).Commentaires(index).Rang = 0

            ' Modification de l'etat
            EtatsCommentaires(ligne)(index) = Etat.Change
            EtatsLignes(ligne) = Etat.Change

            ' Modification des booleens de changement
            ChangementCommentaires = True
            SetChangement()
        End If
    End Sub

    ''' <summary>
    ''' Supprime de spread et de la classe systeme les elements inchanges
    ''' </summary>
    Private Sub RetireElementsInchanges()
        Dim decalage As Integer = 0

        ' Retrait Addresses
        If Not ChangementCoordLiv Then
            Quotation.CoordLiv = Nothing
        End If
        If Not ChangementCoordFact Then
            Quotation.CoordFact = Nothing
        End If

        ' Retrait commentaires
        If Quotation.Lignes IsNot Nothing Then
            For i As Integer = 0 To Quotation.Lignes.GetUpperBound(0)
                decalage = 0
                If EtatsCommentaires(i) IsNot Nothing Then
                    For j As Integer = 0 To EtatsCommentaires(i).GetUpperBound(0)
                        ' Each removal shifts later entries down by one, so j - decalage still
                        ' points at the original j-th comment. Example: states [Inchange, Change,
                        ' Inchange] remove index 0, then at j = 2 index 1 is checked.
                        If EtatsCommentaires(i)(j - decalage) = Etat.Inchange Then
                            ' Passing True keeps the parent line's state unchanged. Otherwise
                            ' stripping an unchanged comment would mark its line as changed, and
                            ' the line would be kept.
                            RetireCommentaireTableau(i, j - decalage, True)
                            decalage += 1
                        End If
                    Next
                End If
            Next
        End If

        ' Retrait Lignes
        decalage = 0
        If Quotation.Lignes IsNot Nothing Then
            For i As Integer = 0 To EtatsLignes.GetUpperBound(0)
                ' UOM is cleared on every line, changed or not, before the line's state is tested.
                Quotation.Lignes(i - decalage).UOM = Nothing
                If EtatsLignes(i - decalage) = Etat.Inchange Then
                    RetireLignesTableau(FPS_PN_Sheet1, i - decalage)
                    decalage += 1
                End If
            Next
        End If

        ' Retrait Contact
        decalage = 0
        If Quotation.Contact IsNot Nothing Then
            For i As Integer = 0 To EtatsContacts.GetUpperBound(0)
                If EtatsContacts(i - decalage) = Etat.Inchange Then
                    RetireContactTableau(i - decalage)
                    decalage += 1
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Affiche la liste des avertissements
    ''' </summary>
    Private Sub afficheAvertissements()
        ' Change fonctionnement
        ValidateQuotation()
    End Sub

    ''' <summary>
    ''' Enregistrer la commande et de PN associés
    ''' </summary>
    ''' <returns>True si pas d'erreur False sinon</returns>
    Private Function EnregistreQuotation(ByVal EnregistrementProvisoire As Boolean) As Boolean
        ' De toute facon c'est différent 
        ChargementEnCours = True
        Dim Sauvegarde As Boolean = True

        'Sauvegarde de la quotation dans la session avant l'enregistrement
        SPM.CLastDocumentsManager.getInstance.addDocuments(Quotation.Numero, TypeDocument.QUOTATION)


        InitErrorProvider()
        If EnregistrementProvisoire Then
            ' An empty comment sheet is redrawn before validation when RefreshComment is set.
            If FPS_PN_Sheet2.RowCount = 0 Then
                ' Si l'utilisateur sauve alors qu'il vient d'effacer la description du PN
                If RefreshComment Then
                    AfficheCommentaires(False)
                End If
            End If
        End If


        ' The method returns False when required fields are missing, validation fails, errors are
        ' not accepted or the server save fails. Only the server failure restores saved state.
        If VerifChampsObligatoires() And ValidateQuotation(True) Then
            If AcceptErrors() Then
                DebutAttente()

                ' Mise à jour de la quotation à enregistrer
                MiseAJourClasseQuotation()

                ' Copie de sauvegarde (experience utilisateur)
                QuotationSave = CopyObject(Quotation)

                ' Copie des Index et Etats
                SaveIndex()
                SaveEtats()

                ' Retrait des elements inchanges
                RetireElementsInchanges()

                If EnregistreDevis() Then
                    ' The field is set directly here, so ModeOuvertureChanged is not raised. Only
                    ' the Mode property setter raises it.
                    ModeOuverture = SPM_Core.Module1.ModeOuverture.EDIT
                    flagtrysave = True

                    If EnregistrementProvisoire Then
                        ModeOuverture = SPM_Core.Module1.ModeOuverture.EDIT

                        InitMenus()

                        ' Réinitialisation des booleens de changement
                        ReinitBooleensChangement()
                        UpdateBtnSendQTN()
                        UpdateTBXStatut()

                        InitModeOuverture()

                        ' Mise à jour de la monnaie affichée
                        updateCbxCurrency()

                        ' Réactualisation des états
                        ReinitEtats()
                        ReinitEtatsOnglets()
                        TAB_GENERALINFOS_SelectedIndexChanged(Me, New System.EventArgs)


                        ' Un envoi provisoire ne peut etre sauvé
                        If Not Quotation.InfosEnvoi Is Nothing Then
                            Quotation.InfosEnvoi.DateEnvoi = Nothing
                            Quotation.InfosEnvoi.IDOperateur = Nothing
                            Quotation.InfosEnvoi.Methode = Nothing
                            Quotation.InfosEnvoi.Remarque = Nothing
                        Else
                            Quotation.InfosEnvoi = New TalvoVia.CDevisClient.SEnvoi
                        End If

                        Try
                            ' Extraction des données 
                            Quotation.Lignes = webQuotation.getInfosLignes(Quotation.IDDevis, "QUOTATION_PN", User.IDUser)
                            ChargementEnCours = True

                            ' Suppression des PN trop anciens
                            FPS_PN_Sheet1.RowCount = 0
                            ' Only the first two sheets are kept. The extra sheets are removed
                            ' from the last one down, so the indexes still to be removed stay
                            ' valid.
                            If FPS_PN.Sheets.Count > 2 Then
                                For i As Integer = FPS_PN.Sheets.Count - 1 To 2 Step -1
                                    FPS_PN.Sheets.RemoveAt(i)
                                Next
                            End If

                            ' Rafraichissement de l'affichage des PN
                            AfficheLignes(False, 0, Nothing, True)
                            ChargementEnCours = False
                        Catch ex As Exception
                            Dim ferreur As New FRM_Erreur(ressource.GetString("Error_GettingQuotationInfo"), ex.Message & Chr(13) & ex.StackTrace, ressource.GetString("Title_Quotation"), FRM_Erreur.MessageErreurIcone.Error)
                            ferreur.ShowDialog()
                            ferreur.Dispose()
                        End Try


                        ' Rafraichissement des commentaires ( si ce n'est pas déjà fait )
                        RefreshComment = True
                        FPS_PN_SheetTabClick(Me, New FarPoint.Win.Spread.SheetTabClickEventArgs(FPS_PN.ActiveSheetIndex))

                    End If
                Else
                    Quotation = QuotationSave

                    RestaurationEtats()
                    RestaurationIndex()

                    Sauvegarde = False
                End If


                FinAttente(False)
            Else
                Sauvegarde = False
            End If
        Else
            Sauvegarde = False
        End If

        ChargementEnCours = False

        Return Sauvegarde
    End Function

    Private Sub ReinitBooleensChangement()
        Changement = False
        ChangementCoordLiv = False
        ChangementCoordFact = False
        ChangementContact = False
        ChangementQuotation = False
        ChangementCommentaires = False
    End Sub

    Private Sub ReinitEtatsOnglets()
        TABCONTACTDejaActive = False
        TABDELIVERYDejaActive = False
        TABINVOICINGDejaActive = False
    End Sub

    Private Sub ReinitEtats()
        ' EtatsLignes is reset to Nothing. Contact and comment states are rebuilt as Inchange only
        ' where an array already existed.
        EtatsLignes = Nothing

        If EtatsContacts IsNot Nothing Then
            ReDim EtatsContacts(Quotation.Contact.GetUpperBound(0))
            For i As Integer = 0 To Quotation.Contact.GetUpperBound(0)
                EtatsContacts(i) = Etat.Inchange
            Next
        End If

        If EtatsCommentaires IsNot Nothing Then
            ReDim EtatsCommentaires(Quotation.Lignes.GetUpperBound(0))
            For i As Integer = 0 To Quotation.Lignes.GetUpperBound(0)
                If EtatsCommentaires(i) IsNot Nothing Then
                    ReDim EtatsCommentaires(i)(Quotation.Lignes(i).Commentaires.GetUpperBound(0))
                    For j As Integer = 0 To Quotation.Lignes(i).Commentaires.GetUpperBound(0)
                        EtatsCommentaires(i)(j) = Etat.Inchange
                    Next
                End If
            Next
        End If
    End Sub

    Private Sub SaveIndex()
        Dim IndexCommentairesLigneRenvoyee As Integer
        Dim IndexCommentairesIndexRenvoye As Integer

        ReDim IndexLigne(FPS_PN_Sheet1.RowCount - 1)
        For i As Integer = 0 To FPS_PN_Sheet1.RowCount - 1
            IndexLigne(i) = FPS_PN_Sheet1.Cells(i, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value
        Next

        ReDim IndexContact(FPS_CONTACT_Sheet1.RowCount - 1)
        For i As Integer = 0 To FPS_CONTACT_Sheet1.RowCount - 1
            IndexContact(i) = FPS_CONTACT_Sheet1.Cells(i, FPS_COL_QUOTATION_CONTACT_INDEX).Value
        Next

        IndexCommentairesLigneRenvoyee = -1
        IndexCommentairesIndexRenvoye = -1
        ' This builds a jagged array from Sheet2. Each line row opens a new entry, and each
        ' following comment row appends its INDEXCOM value, so RestaurationIndex can write the
        ' values back in the same row order.
        For i As Integer = 0 To FPS_PN_Sheet2.RowCount - 1
            If FPS_PN_Sheet2.Cells(i, FPS_COL_QUOTATION_COMMENT_PN_INDEXLIGNE).Text <> "" Then
                IndexCommentairesLigneRenvoyee += 1
                ReDim Preserve IndexCommentaires(IndexCommentairesLigneRenvoyee)
            Else
                IndexCommentairesIndexRenvoye += 1

                ' Redim
                ReDim Preserve IndexCommentaires(IndexCommentairesLigneRenvoyee)(IndexCommentairesIndexRenvoye)

                IndexCommentaires(IndexCommentairesLigneRenvoyee)(IndexCommentairesIndexRenvoye) = FPS_PN_Sheet2.Cells(i, FPS_COL_QUOTATION_COMMENT_PN_INDEXCOM).Value
            End If
        Next
    End Sub

    Private Sub SaveEtats()
        ' Clone copies only the outer array. For the jagged EtatsCommentaires, the inner arrays
        ' are cloned one by one as well.
        If EtatsLignes IsNot Nothing Then
            EtatsLignesSave = EtatsLignes.Clone
        End If
        If EtatsContacts IsNot Nothing Then
            EtatsContactsSave = EtatsContacts.Clone
        End If
        If EtatsCommentaires IsNot Nothing Then
            EtatsCommentairesSave = CopieEtatsCommentaires(EtatsCommentaires)
        End If
    End Sub

    Private Sub RestaurationEtats()
        If EtatsLignesSave IsNot Nothing Then
            EtatsLignes = EtatsLignesSave.Clone
        End If
        If EtatsContactsSave IsNot Nothing Then
            EtatsContacts = EtatsContactsSave.Clone
        End If
        If EtatsCommentairesSave IsNot Nothing Then
            EtatsCommentaires = EtatsCommentairesSave.Clone
        End If
    End Sub

    Private Sub RestaurationIndex()
        Dim IndexCommentairesLigneRenvoyee As Integer
        Dim IndexCommentairesIndexRenvoye As Integer

        For i As Integer = 0 To FPS_PN_Sheet1.RowCount - 1
            FPS_PN_Sheet1.Cells(i, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value = IndexLigne(i)
        Next

        For i As Integer = 0 To FPS_CONTACT_Sheet1.RowCount - 1
            FPS_CONTACT_Sheet1.Cells(i, FPS_COL_QUOTATION_CONTACT_INDEX).Value = IndexContact(i)
        Next

        IndexCommentairesLigneRenvoyee = -1
        IndexCommentairesIndexRenvoye = -1
        ' Rows are walked in the same order as in SaveIndex. Only comment rows are rewritten.
        For i As Integer = 0 To FPS_PN_Sheet2.RowCount - 1
            If FPS_PN_Sheet2.Cells(i, FPS_COL_QUOTATION_COMMENT_PN_INDEXLIGNE).Text <> "" Then
                IndexCommentairesLigneRenvoyee += 1
            Else
                IndexCommentairesIndexRenvoye += 1
                FPS_PN_Sheet2.Cells(i, FPS_COL_QUOTATION_COMMENT_PN_INDEXCOM).Value = IndexCommentaires(IndexCommentairesLigneRenvoyee)(IndexCommentairesIndexRenvoye)
            End If
        Next
    End Sub


    ''' <summary>
    ''' Représente l'état de la fenêtre. Elle peut être soit en lecture seule, soit en modification, soit en création
    ''' </summary>
    ''' <value>Identifiant du mode :  0 - Création / 1 - Modification / 2 - Lecture seule</value>
    ''' <remarks>Mode d'ouverture de la fenetre. 
    '''                    Déclenche un évènement en cas de modification</remarks>
    Public Property Mode() As Integer
        Get
            Return ModeOuverture
        End Get
        Set(ByVal value As Integer)
            ModeOuverture = value
            RaiseEvent ModeOuvertureChanged()
        End Set
    End Property

    ''' <summary>
    ''' Permet à la fenetre de se mettre d'elle même en mode modification ou lecture seule, 
    ''' et de se brancher à la bonne quotation
    ''' </summary>
    Public WriteOnly Property IDQuotation() As Integer
        Set(ByVal value As Integer)
            Quotation.IDDevis = value
        End Set
    End Property

    ''' <summary>
    ''' Permet de connaitre la fenetre parent
    ''' </summary>
    Public WriteOnly Property FenetreParent() As Form
        Set(ByVal value As Form)
            FenParent = value
        End Set
    End Property

    Private Function getIDSite() As Integer
        Return CBX_SITE.SelectedValue
    End Function

    Private Sub OuvreFenetreVendor(ByVal modeouverture As ModeOuverture, ByVal id As Integer, ByVal WndParent As Form)
        Dim FRMVENDOR As FRM_VENDOR
        ' Vérifie si  une fenetre pour le PN existe
        FRMVENDOR = FRM_VENDOR.CreateForm(modeouverture, id, WndParent)
        ' Only forms actually returned by CreateForm are tracked as child windows.
        If FRMVENDOR IsNot Nothing Then
            FenetresEnfants.Add(FRMVENDOR)
        End If
    End Sub

    Private Sub OuvreFenetreStore(ByVal modeouverture As ModeOuverture, ByVal id As Integer, ByVal WndParent As Form)
        Dim FRMSTORE As FRM_Store
        ' Vérifie si  une fenetre pour le PN existe
        FRMSTORE = FRM_Store.CreateForm(modeouverture, id, WndParent)
        If FRMSTORE IsNot Nothing Then
            FenetresEnfants.Add(FRMSTORE)
        End If
    End Sub
End Class
