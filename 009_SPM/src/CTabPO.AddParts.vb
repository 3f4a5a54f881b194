' Adds part lines to the purchase order whose lines are held in PO.Lignes and shown in the FPS_PO
' sheets. The context-menu handler opens a part list limited to the selected site, and that list's
' select event runs FRM_LISTE_PN_Select, which fetches each picked part with its interchangeable
' parts through webPO, ranks them from the shared RangNouvelleLigne counter and appends them.
' AjouteInfosPN is run with an information window as sender and applies the first offer of that
' window to the sheet row it was opened for. It fills the row's line if the line has no condition
' yet, and otherwise appends a line next to an equivalent one or starts a new block. Each sheet
' row maps back to its PO line through the INDEX column, and ChargementEnCours stays True while
' rows are redrawn.
Imports TalvoVia
Imports FarPoint.Win.Spread

Partial Public Class CTabPO
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Adds parts from the part list of the PO's site, as CTabGlobalPO does; each line then takes its
    ''' vendor, condition and price from its information window (AjouteInfosPN).
    ''' </summary>
    Private Sub CTXMNU_PO_ADD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_PO_ADD.Click
        Dim Liste As FRM_Liste.Liste
        Liste.TypeListe = FRM_Liste.TypeListe.ListePN
        ' The site id comes from CBX_SITE, so only parts of the PO's current site are offered;
        ' extended selection lets several parts be picked at once.
        Dim Frm As New FRM_Liste(Liste, True, FarPoint.Win.Spread.OperationMode.ExtendedSelect, True, Nothing, True, CInt(CBX_SITE.SelectedValue), True, False, False)
        Frm.MdiParent = Me.ParentForm.MdiParent
        Frm.FenetreParent = Me.ParentForm
        ' The selection is not read here: it reaches FRM_LISTE_PN_Select when the list's select
        ' button is clicked.
        AddHandler Frm.BoutonSelectClick, AddressOf FRM_LISTE_PN_Select
        ' The window is tracked as a child of the parent form only when Open reports success.
        If Frm.Open Then FenParent.FenEnfants.Add(Frm)
    End Sub

    ''' <summary>
    ''' The picked parts and their interchangeable parts become new lines, ranked as CTabGlobalPO
    ''' ranks them (a child line takes the rank of the parent line before it).
    ''' </summary>
    Private Sub FRM_LISTE_PN_Select(ByVal sender As Object)
        ' A Nothing result means there is nothing to add, so the PO is left untouched.
        Dim Choix As ArrayList = CType(sender, FRM_Liste).GetSelectedID
        If Choix Is Nothing Then Exit Sub
        Dim IDPN(Choix.Count - 1) As Integer
        For i As Integer = 0 To Choix.Count - 1
            ' The first column of each selected entry is taken as the part id.
            IDPN(i) = Choix(i)(0)
        Next
        ' One call returns, for every picked part, its own line followed by its interchangeable
        ' lines; those are marked by a non-zero RangParent.
        Dim NewLignes() As CLignePO = webPO.getInterchangePN(IDPN, CBX_SITE.SelectedValue)
        If NewLignes Is Nothing Then Exit Sub
        ' With no lines yet the rank counter restarts at 1; otherwise numbering continues from
        ' where earlier additions left it.
        If PO.Lignes Is Nothing Then RangNouvelleLigne = 1
        Dim RangParent As Integer
        For Each Ligne As CLignePO In NewLignes
            Ligne.Rang = RangNouvelleLigne
            ' A parent line stores its own rank for the children that follow it. Example with the
            ' counter at 5 and lines parent, child, child: the ranks become 5, 6 and 7, and both
            ' children get RangParent 5.
            If Ligne.RangParent <> 0 Then Ligne.RangParent = RangParent Else RangParent = RangNouvelleLigne
            RangNouvelleLigne += 1
        Next
        ' j is the index of the first appended line: 0 for an empty PO, or else the old length, so
        ' the CopyTo below lands right after the existing lines.
        Dim j As Integer = If(PO.Lignes Is Nothing, 0, PO.Lignes.GetUpperBound(0) + 1)
        ReDim Preserve PO.Lignes(j + NewLignes.GetUpperBound(0))
        NewLignes.CopyTo(PO.Lignes, j)
        ' Defaults are set from index j onward, so lines already in the PO keep their values.
        InitDefautLignePO(j)
        ' The flag is raised only around the redraw and lowered before SetChangement marks the PO
        ' as modified.
        ChargementEnCours = True
        AfficheLignes(True, j, Nothing)
        ChargementEnCours = False
        SetChangement(True)
    End Sub

    ''' <summary>
    ''' Applies the offer chosen in a FRM_POInfos window to the sheet row given by its
    ''' IndexSheetView and IndexLigneSpread. Only the first entry of GetInfosPN is read. Its fields
    ''' are vendor id and name, condition id and name, UOM id and name, unit price, currency id and
    ''' name, delay, MOQ, MOV, MLV and certificate, at positions 0 to 13.
    ''' </summary>
    Public Sub AjouteInfosPN(ByVal sender As Object)

        ' Raised for the whole method; every exit path, including the error path, lowers it again.
        ChargementEnCours = True

        Dim InfosPN As ArrayList = CType(sender, FRM_POInfos).GetInfosPN
        ' A PO without a vendor takes the vendor of the first offer applied to it.
        If PO.IDFournisseur = 0 Then
            ' Only the first offer applied to an empty-vendor PO sets the header vendor; later
            ' offers leave it as it is.
            PO.IDFournisseur = InfosPN(0)(0)
            PO.Fournisseur = InfosPN(0)(1)
            TBX_VENDOR.Text = PO.Fournisseur
        End If
        Dim IDLigneGrp As Integer
        Dim PN As String
        Dim DescPN As String
        Dim TypeAlt As String
        Dim IdxLigneSpread As Integer = CType(sender, FRM_POInfos).IndexLigneSpread
        Dim ShVw As FarPoint.Win.Spread.SheetView
        Dim LignePrinc As Boolean

        ShVw = FPS_PO.Sheets(CType(sender, FRM_POInfos).IndexSheetView)
        ' Récupération des infos
        IDLigneGrp = CInt(ShVw.Cells(IdxLigneSpread, SAVE_FPS_COL_PO_PN_IDPN).Value)

        ' On regarde si on est dans une ligne "Split", dans une ligne interchange ou si la ligne est déjà peuplée
        If LigneSplit(IdxLigneSpread, ShVw) Then
            Dim IdxLigneSplit As Integer = IdxLigneSpread

            ' Walks upward over the run of split rows; the loop stops on the first non-split row
            ' above it.
            Do While LigneSplit(IdxLigneSplit, ShVw)
                IdxLigneSplit -= 1
            Loop

            ' IdxLigneSplit + 1 is the top row of the split run, so part number, description and
            ' interchange type come from that row and not from the clicked split row.
            PN = LTrim(CStr(ShVw.Cells(IdxLigneSplit + 1, SAVE_FPS_COL_PO_PN_PN).Value))
            DescPN = CStr(ShVw.Cells(IdxLigneSplit + 1, SAVE_FPS_COL_PO_PN_DESCRIPTION).Value)
            TypeAlt = CStr(ShVw.Cells(IdxLigneSplit + 1, SAVE_FPS_COL_PO_PN_TYPEALTERNATE).Value)
        Else
            PN = LTrim(CStr(ShVw.Cells(IdxLigneSpread, SAVE_FPS_COL_PO_PN_PN).Value))
            DescPN = CStr(ShVw.Cells(IdxLigneSpread, SAVE_FPS_COL_PO_PN_DESCRIPTION).Value)
            TypeAlt = CStr(ShVw.Cells(IdxLigneSpread, SAVE_FPS_COL_PO_PN_TYPEALTERNATE).Value)
        End If

        Dim j As Integer
        Dim k As Integer
        Dim IdxParent As Integer = -1

        ' on regarde jusqu'où va le groupe.

        If LigneGroupe(IdxLigneSpread, ShVw) Then
            ' A group row is not a line row itself, so the work moves to the row just under it.
            IdxLigneSpread += 1
        End If

        ' The INDEX cell holds the position of the row's line in PO.Lignes; that position decides
        ' whether the line is a main line.
        LignePrinc = LignePrincipale(CInt(ShVw.Cells(IdxLigneSpread, SAVE_FPS_COL_PO_PN_INDEX).Value))

        Dim IdxNouvelItem As Integer = -1

        ' Le else pour : SI ligne differente condition ou UOM ou pas de NUM cert
        If LignePrinc Then
            ' Recherche s'il existe une ligne avec les mêmes infos
            For j = 0 To ShVw.RowCount - 1
                If Not LigneGroupe(j, ShVw) Then
                    If LignePrincipale(CInt(ShVw.Cells(j, SAVE_FPS_COL_PO_PN_INDEX).Value)) Then
                        ' Two lines are equivalent when part, condition, UOM and certificate type
                        ' all match. The loop does not stop early, so the last matching row in the
                        ' sheet wins.
                        If ShVw.Cells(j, SAVE_FPS_COL_PO_PN_IDPN).Value = IDLigneGrp AndAlso ShVw.Cells(j, SAVE_FPS_COL_PO_PN_IDCOND).Value = InfosPN(0)(2) AndAlso ShVw.Cells(j, SAVE_FPS_COL_PO_PN_IDUOM).Value = InfosPN(0)(4) AndAlso CCert.TypeEquals(PO.Lignes(CInt(ShVw.Cells(j, SAVE_FPS_COL_PO_PN_INDEX).Value)).Certif, InfosPN(0)(13)) Then
                            IdxNouvelItem = j
                        End If
                    End If
                End If
            Next
        Else
            ' Recherche d'une ligne TP equivalent : si pas de condition ou de UOM. Parent = ligne principale.
            ' Recuperation de la première ligne qui est en fait une ligne Interchange
            j = IdxLigneSpread
            ' Moves up to the row just above the interchange run; j then goes back down to the
            ' first interchange row of that run.
            Do While LigneInterchange(j, ShVw)
                j -= 1
            Loop

            j += 1
            ' The row above the interchange run is the parent candidate. Split rows above it are
            ' skipped, and a group row is replaced by the row under it.
            IdxParent = j - 1

            ' Recuperation de la première ligne du Groupe
            Do While LigneSplit(IdxParent, ShVw)
                IdxParent -= 1
            Loop

            If LigneGroupe(IdxParent, ShVw) Then IdxParent += 1

            k = j
            ' Scans the rows of the same interchange run, using the same equivalence test as for
            ' main lines; again the last match is kept.
            Do While LigneGroupe(k, ShVw) OrElse LigneInterchange(CInt(ShVw.Cells(k, SAVE_FPS_COL_PO_PN_INDEX).Value))
                If (ShVw.Cells(k, SAVE_FPS_COL_PO_PN_IDPN).Value = IDLigneGrp) AndAlso (ShVw.Cells(k, SAVE_FPS_COL_PO_PN_IDCOND).Value = InfosPN(0)(2)) AndAlso (ShVw.Cells(k, SAVE_FPS_COL_PO_PN_IDUOM).Value = InfosPN(0)(4)) AndAlso CCert.TypeEquals(PO.Lignes(CInt(ShVw.Cells(k, SAVE_FPS_COL_PO_PN_INDEX).Value)).Certif, InfosPN(0)(13)) Then
                    IdxNouvelItem = k
                End If
                ' Stops on the last sheet row so the loop never reads past RowCount - 1.
                If k < ShVw.RowCount - 1 Then
                    k += 1
                Else
                    Exit Do
                End If
            Loop
        End If

        ' An empty condition cell means the row's line has never been given an offer, so it is
        ' filled in place rather than a new line being added.
        If ShVw.Cells(IdxLigneSpread, SAVE_FPS_COL_PO_PN_IDCOND).Value = Nothing Then
            ' Ligne vide >> on la remplit
            Dim IdxLigneOrigine As Integer = CInt(ShVw.Cells(IdxLigneSpread, SAVE_FPS_COL_PO_PN_INDEX).Value)

            ' Rank, parent rank and priority of the existing line are left unchanged; only part
            ' and offer data are written.
            PO.Lignes(IdxLigneOrigine).Selection = True
            PO.Lignes(IdxLigneOrigine).IDPN = IDLigneGrp
            PO.Lignes(IdxLigneOrigine).PN = PN
            PO.Lignes(IdxLigneOrigine).Description = DescPN
            PO.Lignes(IdxLigneOrigine).IDFournisseur = InfosPN(0)(0)
            PO.Lignes(IdxLigneOrigine).Origine = InfosPN(0)(1)
            PO.Lignes(IdxLigneOrigine).IDCond = InfosPN(0)(2)
            PO.Lignes(IdxLigneOrigine).Condition = InfosPN(0)(3)
            PO.Lignes(IdxLigneOrigine).IDUOM = InfosPN(0)(4)
            PO.Lignes(IdxLigneOrigine).IDStockUOM = InfosPN(0)(4)
            PO.Lignes(IdxLigneOrigine).UOM = InfosPN(0)(5)
            PO.Lignes(IdxLigneOrigine).PrixUnitaire = InfosPN(0)(6)
            PO.Lignes(IdxLigneOrigine).IDDevise = InfosPN(0)(7)
            PO.Lignes(IdxLigneOrigine).Devise = InfosPN(0)(8)
            PO.Lignes(IdxLigneOrigine).Delais = InfosPN(0)(9)
            PO.Lignes(IdxLigneOrigine).MOQ = InfosPN(0)(10)
            PO.Lignes(IdxLigneOrigine).MOV = InfosPN(0)(11)
            PO.Lignes(IdxLigneOrigine).MLV = InfosPN(0)(12)
            PO.Lignes(IdxLigneOrigine).Certif = InfosPN(0)(13)

            ' Affichage
            AfficheInfosCommunesLigne(IdxLigneOrigine, IdxLigneSpread, ShVw)

            ' Mise à jour de l'état
            EtatsLignes(IdxLigneOrigine) = Etat.Change
        Else
            ' Ligne(s) contenant des infos >> on doit faire un ajout
            If IdxNouvelItem <> -1 Then
                ' Il existe une ligne équivalente, on incrémente
                Dim IdxNvlLigneAjoutee As Integer = PO.Lignes.GetUpperBound(0) + 1

                ' The new line goes at the end of PO.Lignes; its place on screen comes from Rang,
                ' not from its array index.
                ReDim Preserve PO.Lignes(IdxNvlLigneAjoutee)
                PO.Lignes(IdxNvlLigneAjoutee) = New CLignePO
                ' IDLigne 0 marks a line that is not yet stored.
                PO.Lignes(IdxNvlLigneAjoutee).IDLigne = 0
                ' For an interchange row, the new line is tied to the rank of the group's parent
                ' line found above; main lines keep the default parent rank.
                If IdxParent <> -1 Then PO.Lignes(IdxNvlLigneAjoutee).RangParent = PO.Lignes(CInt(ShVw.Cells(IdxParent, SAVE_FPS_COL_PO_PN_INDEX).Value)).Rang
                PO.Lignes(IdxNvlLigneAjoutee).Selection = True
                PO.Lignes(IdxNvlLigneAjoutee).IDPN = IDLigneGrp
                PO.Lignes(IdxNvlLigneAjoutee).PN = PN
                PO.Lignes(IdxNvlLigneAjoutee).Description = DescPN
                PO.Lignes(IdxNvlLigneAjoutee).TypeInterchange = TypeAlt
                PO.Lignes(IdxNvlLigneAjoutee).IDFournisseur = InfosPN(0)(0)
                PO.Lignes(IdxNvlLigneAjoutee).Origine = InfosPN(0)(1)
                PO.Lignes(IdxNvlLigneAjoutee).IDCond = InfosPN(0)(2)
                PO.Lignes(IdxNvlLigneAjoutee).Condition = InfosPN(0)(3)
                PO.Lignes(IdxNvlLigneAjoutee).IDUOM = InfosPN(0)(4)
                PO.Lignes(IdxNvlLigneAjoutee).IDStockUOM = InfosPN(0)(4)
                PO.Lignes(IdxNvlLigneAjoutee).UOM = InfosPN(0)(5)
                PO.Lignes(IdxNvlLigneAjoutee).PrixUnitaire = InfosPN(0)(6)
                PO.Lignes(IdxNvlLigneAjoutee).IDDevise = InfosPN(0)(7)
                PO.Lignes(IdxNvlLigneAjoutee).Devise = InfosPN(0)(8)
                PO.Lignes(IdxNvlLigneAjoutee).Delais = InfosPN(0)(9)
                PO.Lignes(IdxNvlLigneAjoutee).MOQ = InfosPN(0)(10)
                PO.Lignes(IdxNvlLigneAjoutee).MOV = InfosPN(0)(11)
                PO.Lignes(IdxNvlLigneAjoutee).MLV = InfosPN(0)(12)
                PO.Lignes(IdxNvlLigneAjoutee).Certif = InfosPN(0)(13)
                ' The new line ranks right after the equivalent line, and its stock UOM and
                ' characteristics are taken from that line.
                PO.Lignes(IdxNvlLigneAjoutee).Rang = PO.Lignes(CInt(ShVw.Cells(IdxNouvelItem, SAVE_FPS_COL_PO_PN_INDEX).Value)).Rang + 1
                PO.Lignes(IdxNvlLigneAjoutee).StockUOM = PO.Lignes(CInt(ShVw.Cells(IdxNouvelItem, SAVE_FPS_COL_PO_PN_INDEX).Value)).StockUOM

                PO.Lignes(IdxNvlLigneAjoutee).Caracteristiques = CType(CopyObject(PO.Lignes(CInt(ShVw.Cells(IdxNouvelItem, SAVE_FPS_COL_PO_PN_INDEX).Value)).Caracteristiques), CLignePO.SCaracteristique())
                ' The shared counter still advances, even though this line's rank came from the
                ' equivalent line.
                RangNouvelleLigne += 1

                ' Détermination de la priorité
                ' Si ID PN identique, si id cond identique et si UOM identique
                ' Alors parcours des priorités deja existantes :
                ' Si une priorité = à la plus grande
                ' Priorite = PrioriteMax + 1
                ' Latitude pour poser des lignes ayant la même priorité ex: Une ligne A1 P1, une ligne A2 P2, une ligne B1 P1 et une ligne B2 P2

                Dim PrioriteMax As Integer = 0
                ' Priority counts lines that share part, condition, UOM, parent rank and
                ' certificate type. Example: if such lines have priorities 1 and 2, the new line
                ' gets 3; if none exist, it gets 1.
                For i As Integer = 0 To PO.Lignes.GetUpperBound(0)
                    If i <> IdxNvlLigneAjoutee AndAlso PO.Lignes(i).IDPN = PO.Lignes(IdxNvlLigneAjoutee).IDPN AndAlso PO.Lignes(i).IDCond = PO.Lignes(IdxNvlLigneAjoutee).IDCond AndAlso PO.Lignes(i).IDUOM = PO.Lignes(IdxNvlLigneAjoutee).IDUOM AndAlso PO.Lignes(i).RangParent = PO.Lignes(IdxNvlLigneAjoutee).RangParent AndAlso CCert.TypeEquals(PO.Lignes(i).Certif, PO.Lignes(IdxNvlLigneAjoutee).Certif) Then
                        If PrioriteMax < PO.Lignes(i).Priorite Then PrioriteMax = PO.Lignes(i).Priorite
                    End If
                Next

                ' Insertion de la ligne
                PO.Lignes(IdxNvlLigneAjoutee).Priorite = PrioriteMax + 1

                ' EtatsLignes is read by the same index as PO.Lignes (EtatsLignes(IdxLigneOrigine)
                ' above), so it grows by one slot with the new line, and that slot is marked
                ' changed.
                ReDim Preserve EtatsLignes(EtatsLignes.GetUpperBound(0) + 1)
                EtatsLignes(EtatsLignes.GetUpperBound(0)) = Etat.Change
                ' Idem pour le tableau de commentaire
                ReDim Preserve EtatsCommentaires(EtatsCommentaires.GetUpperBound(0) + 1)
                ' Affichage
                If LignePrinc Then
                    ' The drawing routine follows the kind of the row the offer was applied to.
                    AfficheLignePrincipale(True, IdxNvlLigneAjoutee, ShVw)
                Else
                    AfficheLigneInterchange(True, IdxNvlLigneAjoutee, ShVw)
                End If
                AfficheNumeroItem(ShVw)
            Else
                ' Pas de ligne équivalente >> Creation de tout un bloc
                Dim TabLignePO() As CLignePO
                Dim RangParent As Integer

                If LignePrinc Then
                    ' Chargement des infos sur les alternates
                    Try
                        ' Fetches the part again with its interchangeable lines, so a new main
                        ' block has the same shape as one added from the part list.
                        TabLignePO = webPO.getInterchangePN(New Integer() {IDLigneGrp}, CBX_SITE.SelectedValue)
                    Catch ex As Exception
                        ' On failure the message and stack trace are shown, the loading flag is
                        ' cleared and the PO is left unchanged.
                        Dim erreur As New FRM_Erreur(ressource.GetString("Error_GettingPNInfo"), ex.Message + vbCr + ex.StackTrace, ressource.GetString("Title_PO"), FRM_Erreur.MessageErreurIcone.Error)
                        erreur.ShowDialog()
                        erreur.Dispose()
                        ChargementEnCours = False
                        Exit Sub
                    End Try

                    ' Calcul du rang
                    For i As Integer = 0 To TabLignePO.GetUpperBound(0)
                        TabLignePO(i).Rang = RangNouvelleLigne

                        ' A non-zero RangParent counts as True here, so this is the same parent
                        ' and child ranking as in FRM_LISTE_PN_Select.
                        If TabLignePO(i).RangParent Then
                            TabLignePO(i).RangParent = RangParent
                        Else
                            RangParent = RangNouvelleLigne
                        End If

                        RangNouvelleLigne += 1
                    Next

                    Dim IdxPremiereLigneAjoutee As Integer
                    ' The first appended index is 0 for an empty PO, and otherwise the old length.
                    If PO.Lignes Is Nothing Then
                        IdxPremiereLigneAjoutee = 0
                    Else
                        IdxPremiereLigneAjoutee = PO.Lignes.GetUpperBound(0) + 1
                    End If

                    ReDim Preserve PO.Lignes(IdxPremiereLigneAjoutee + TabLignePO.GetUpperBound(0))
                    TabLignePO.CopyTo(PO.Lignes, IdxPremiereLigneAjoutee)
                    TabLignePO = Nothing

                    ' Only the first line of the block, the part itself, receives the offer and
                    ' priority 1; its interchangeable lines keep the values the service returned.
                    PO.Lignes(IdxPremiereLigneAjoutee).IDLigne = 0
                    PO.Lignes(IdxPremiereLigneAjoutee).Selection = True
                    PO.Lignes(IdxPremiereLigneAjoutee).IDFournisseur = InfosPN(0)(0)
                    PO.Lignes(IdxPremiereLigneAjoutee).Origine = InfosPN(0)(1)
                    PO.Lignes(IdxPremiereLigneAjoutee).IDCond = InfosPN(0)(2)
                    PO.Lignes(IdxPremiereLigneAjoutee).Condition = InfosPN(0)(3)
                    PO.Lignes(IdxPremiereLigneAjoutee).IDUOM = InfosPN(0)(4)
                    PO.Lignes(IdxPremiereLigneAjoutee).IDStockUOM = InfosPN(0)(4)
                    PO.Lignes(IdxPremiereLigneAjoutee).UOM = InfosPN(0)(5)
                    PO.Lignes(IdxPremiereLigneAjoutee).PrixUnitaire = InfosPN(0)(6)
                    PO.Lignes(IdxPremiereLigneAjoutee).IDDevise = InfosPN(0)(7)
                    PO.Lignes(IdxPremiereLigneAjoutee).Devise = InfosPN(0)(8)
                    PO.Lignes(IdxPremiereLigneAjoutee).Delais = InfosPN(0)(9)
                    PO.Lignes(IdxPremiereLigneAjoutee).MOQ = InfosPN(0)(10)
                    PO.Lignes(IdxPremiereLigneAjoutee).MOV = InfosPN(0)(11)
                    PO.Lignes(IdxPremiereLigneAjoutee).MLV = InfosPN(0)(12)
                    PO.Lignes(IdxPremiereLigneAjoutee).Certif = InfosPN(0)(13)
                    PO.Lignes(IdxPremiereLigneAjoutee).Priorite = 1
                    ' The whole block is drawn from its first index in the sheet that was clicked.
                    AfficheLignes(True, IdxPremiereLigneAjoutee, ShVw)
                Else
                    ' Creation d'un bloc d' Interchange
                    Dim IdxNouvelleLigneSpread As Integer

                    ' The new interchange line is appended at the end of PO.Lignes, and its parent
                    ' rank is taken as in the equivalent-line case.
                    IdxNouvelleLigneSpread = PO.Lignes.GetUpperBound(0) + 1
                    ReDim Preserve PO.Lignes(IdxNouvelleLigneSpread)
                    PO.Lignes(IdxNouvelleLigneSpread) = New CLignePO
                    PO.Lignes(IdxNouvelleLigneSpread).IDLigne = 0
                    If IdxParent <> -1 Then PO.Lignes(IdxNouvelleLigneSpread).RangParent = PO.Lignes(CInt(ShVw.Cells(IdxParent, SAVE_FPS_COL_PO_PN_INDEX).Value)).Rang
                    PO.Lignes(IdxNouvelleLigneSpread).Selection = True
                    PO.Lignes(IdxNouvelleLigneSpread).IDPN = IDLigneGrp
                    PO.Lignes(IdxNouvelleLigneSpread).PN = PN
                    PO.Lignes(IdxNouvelleLigneSpread).Description = DescPN
                    PO.Lignes(IdxNouvelleLigneSpread).TypeInterchange = TypeAlt
                    PO.Lignes(IdxNouvelleLigneSpread).IDFournisseur = InfosPN(0)(0)
                    PO.Lignes(IdxNouvelleLigneSpread).Origine = InfosPN(0)(1)
                    PO.Lignes(IdxNouvelleLigneSpread).IDCond = InfosPN(0)(2)
                    PO.Lignes(IdxNouvelleLigneSpread).Condition = InfosPN(0)(3)
                    PO.Lignes(IdxNouvelleLigneSpread).IDUOM = InfosPN(0)(4)
                    PO.Lignes(IdxNouvelleLigneSpread).IDStockUOM = InfosPN(0)(4)
                    PO.Lignes(IdxNouvelleLigneSpread).UOM = InfosPN(0)(5)
                    PO.Lignes(IdxNouvelleLigneSpread).PrixUnitaire = InfosPN(0)(6)
                    PO.Lignes(IdxNouvelleLigneSpread).IDDevise = InfosPN(0)(7)
                    PO.Lignes(IdxNouvelleLigneSpread).Devise = InfosPN(0)(8)
                    PO.Lignes(IdxNouvelleLigneSpread).Delais = InfosPN(0)(9)
                    PO.Lignes(IdxNouvelleLigneSpread).MOQ = InfosPN(0)(10)
                    PO.Lignes(IdxNouvelleLigneSpread).MOV = InfosPN(0)(11)
                    PO.Lignes(IdxNouvelleLigneSpread).MLV = InfosPN(0)(12)
                    PO.Lignes(IdxNouvelleLigneSpread).Certif = InfosPN(0)(13)
                    PO.Lignes(IdxNouvelleLigneSpread).Priorite = 1

                    ' On vérifie qu'il ne s'agit pas d'une ligne split juste au dessus de la ligne courante
                    IdxNouvelItem = IdxLigneSpread
                    ' When the clicked row starts a split run, the row index moves down to the
                    ' last split row of that run, and the loop never goes past the last sheet row.
                    If IdxNouvelItem <> ShVw.RowCount - 1 AndAlso LigneSplit(IdxNouvelItem, ShVw) Then
                        Do While LigneSplit(IdxNouvelItem, ShVw)
                            If IdxNouvelItem <> ShVw.RowCount - 1 Then
                                IdxNouvelItem += 1
                            Else
                                Exit Do
                            End If
                        Loop
                        ' The loop stops on the first non-split row, so the index steps back one
                        ' to stay on the last split row.
                        If LigneSplit(IdxNouvelItem - 1, ShVw) And Not LigneSplit(IdxNouvelItem, ShVw) Then IdxNouvelItem -= 1
                    End If

                    ' The new line ranks just after the row found above, so it sits below any
                    ' split rows tied to the clicked row.
                    PO.Lignes(IdxNouvelleLigneSpread).Rang = PO.Lignes(CInt(ShVw.Cells(IdxNouvelItem, SAVE_FPS_COL_PO_PN_INDEX).Value)).Rang + 1
                    PO.Lignes(IdxNouvelleLigneSpread).Caracteristiques = CType(CopyObject(PO.Lignes(CInt(ShVw.Cells(IdxNouvelItem, SAVE_FPS_COL_PO_PN_INDEX).Value)).Caracteristiques), CLignePO.SCaracteristique())
                    PO.Lignes(IdxNouvelleLigneSpread).StockUOM = PO.Lignes(CInt(ShVw.Cells(IdxNouvelItem, SAVE_FPS_COL_PO_PN_INDEX).Value)).StockUOM
                    RangNouvelleLigne += 1
                    ' Idem pour le tableau des Etats
                    ReDim Preserve EtatsLignes(EtatsLignes.GetUpperBound(0) + 1)
                    ' The new slot is marked changed, and the comment-state array grows with it as
                    ' well.
                    EtatsLignes(EtatsLignes.GetUpperBound(0)) = Etat.Change
                    ' Idem pour le tableau de commentaire
                    ReDim Preserve EtatsCommentaires(EtatsCommentaires.GetUpperBound(0) + 1)
                    AfficheLigneInterchange(True, IdxNouvelleLigneSpread, ShVw)
                    AfficheNumeroItem(ShVw)
                End If
            End If
        End If

        ' Both change flags are set, and the comment display is flagged for refresh, before
        ' loading ends.
        ChangementPO = True

        SetChangement(True)

        RefreshComment = True
        ' Lowered last, after all rows and flags are updated.
        ChargementEnCours = False
    End Sub


End Class
