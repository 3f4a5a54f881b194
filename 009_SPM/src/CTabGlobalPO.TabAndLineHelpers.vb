' Helpers for a user control that splits one general purchase order into per-supplier orders, each
' shown on its own tab, and keeps lines, tabs and spread rows in step. Tab pages from index 1
' upward carry a supplier ID in their Tag, while each spread row stores, in hidden columns, the
' index of its line in GeneralPO.Lignes and its PN, supplier, condition and UOM IDs. Lines in the
' PO(…).Lignes arrays are ordered by Rang, and RangParent links a child line to the Rang of its
' parent, so any insertion must renumber both fields. Lookups return the first match found. When
' nothing matches, they fall through to the type default (0, False or Nothing).
Imports FarPoint.Win.Spread
Imports System.Collections
Imports TalvoVia
Imports SPM_Core

Partial Public Class CTabGlobalPO
    Inherits System.Windows.Forms.UserControl

    '============================================================================
    'Supprimer un onglet correspondant à un fournisseur
    '============================================================================
    Private Sub SupprimeOnglet(ByVal IDFournisseur As Integer)
        ' Tab 0 is never a candidate: the search starts at index 1, and with a single tab nothing
        ' is removed.
        If TAB_PO.TabPages.Count > 1 Then
            'Suppression
            For i As Integer = 1 To TAB_PO.TabPages.Count - 1
                ' Tag is an Object, so this compares it late-bound with the Integer ID. Only the
                ' first matching tab is removed.
                If TAB_PO.TabPages(i).Tag = IDFournisseur Then
                    ' The flag stays True across both the removal and the reselection of tab 0, so
                    ' any code that checks it sees the two steps as one change.
                    ModificationEnCours = True
                    TAB_PO.TabPages.RemoveAt(i)
                    ' The first tab is selected explicitly, so the selection never lands on a tab
                    ' next to the removed one.
                    TAB_PO.SelectedTab = TAB_PO.TabPages(0)
                    ModificationEnCours = False
                    Exit Sub
                End If
            Next i
        End If
    End Sub
    '============================================================================


    '============================================================================
    'Ajouter des lignes d'interchange au PO
    '============================================================================
    Private Function AjouteLignesInterchange(ByVal IDPN As Integer, ByVal indexPO As Integer, Optional ByVal indexLigneInsere As Integer = -1) As Integer
        ' Returns the index in PO(indexPO).Lignes where the interchange lines were appended, or -1
        ' when they could not be fetched. Lines always go at the end of the array;
        ' indexLigneInsere only decides their Rang.
        Dim LignesPNInterchange() As CLignePO
        ' Starting at 1 means an order whose lines all have Rang 0 or 1 still numbers the new
        ' lines from 2.
        Dim NumeroDerniereLigne As Integer = 1
        ' The site currently picked in the combo box goes with the PN. The service returns the
        ' interchange line and any dependent lines as an array.
        Try
            'Récupération des infos du PN et ses compléments
            LignesPNInterchange = webPO.getInterchangePN(New Integer() {IDPN}, CBX_SITE.SelectedValue)

        Catch ex As Exception
            ' On failure the user sees the message and stack trace in a dialog, and -1 is returned
            ' with PO(indexPO) left unchanged.
            Dim frm As New FRM_Erreur(ressource.GetString("Error_GettingPNInfo"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_PO"), FRM_Erreur.MessageErreurIcone.Error)
            frm.ShowDialog()
            frm.Dispose()
            Return -1
        End Try

        'Mise en place des valeurs par défaut
        InitDefautLignePO(LignesPNInterchange)

        'Augmenter la taille du tableau de lignes pour le nouveau PN interchange
        Dim IndexDerniereLigneKit As Integer
        ' With no insertion point the new lines get ranks after the current highest Rang.
        ' Otherwise they take the ranks right after the line at indexLigneInsere, and later lines
        ' are pushed down.
        If indexLigneInsere = -1 Then 'Ajout à la première ligne
            'Donner les bons rangs
            'Lignes principales
            For j As Integer = 0 To PO(indexPO).Lignes.GetUpperBound(0)
                ' Scans every existing line for the highest Rang. The array order is not relied
                ' upon.
                If NumeroDerniereLigne < PO(indexPO).Lignes(j).Rang Then
                    NumeroDerniereLigne = PO(indexPO).Lignes(j).Rang
                End If
            Next j
            ' Example: existing ranks 1, 2 and 5 give 6 as the first new rank.
            NumeroDerniereLigne += 1

            For j As Integer = 0 To LignesPNInterchange.GetUpperBound(0)
                LignesPNInterchange(j).Rang = NumeroDerniereLigne
                ' A returned line with a nonzero RangParent is reattached to the Rang just given
                ' to the most recent line with RangParent 0. This relies on each parent coming
                ' before its children in the returned array.
                If LignesPNInterchange(j).RangParent <> 0 Then
                    LignesPNInterchange(j).RangParent = IndexDerniereLigneKit
                Else
                    IndexDerniereLigneKit = NumeroDerniereLigne
                End If
                NumeroDerniereLigne += 1
            Next j

            ' Example: 4 existing lines (upper bound 3) plus 2 new ones (upper bound 1) give a
            ' start index of 4. The ReDim then grows the array to upper bound 5, and the copy
            ' fills slots 4 and 5.
            AjouteLignesInterchange = PO(indexPO).Lignes.GetUpperBound(0) + 1
            ReDim Preserve PO(indexPO).Lignes(AjouteLignesInterchange + LignesPNInterchange.GetUpperBound(0))
            LignesPNInterchange.CopyTo(PO(indexPO).Lignes, AjouteLignesInterchange)
        Else
            ' The new lines start one rank after the chosen line. Their array position is still
            ' the end of the array, so only Rang expresses where they sit.
            NumeroDerniereLigne = PO(indexPO).Lignes(indexLigneInsere).Rang
            NumeroDerniereLigne += 1 'Les lignes qui dépendent de cette ligne ont le même rang = + 1
            For j As Integer = 0 To LignesPNInterchange.GetUpperBound(0)
                LignesPNInterchange(j).Rang = NumeroDerniereLigne
                If LignesPNInterchange(j).RangParent <> 0 Then
                    LignesPNInterchange(j).RangParent = IndexDerniereLigneKit
                Else
                    IndexDerniereLigneKit = NumeroDerniereLigne
                End If
                NumeroDerniereLigne += 1
            Next j

            AjouteLignesInterchange = PO(indexPO).Lignes.GetUpperBound(0) + 1
            ReDim Preserve PO(indexPO).Lignes(AjouteLignesInterchange + LignesPNInterchange.GetUpperBound(0))
            LignesPNInterchange.CopyTo(PO(indexPO).Lignes, AjouteLignesInterchange)

            'Corrige les Rang et RangParent pour que le tout soit stable
            For j As Integer = 0 To PO(indexPO).Lignes.GetUpperBound(0) - LignesPNInterchange.GetUpperBound(0)
                ' The loop stops at the first appended slot, so it visits every old line plus that
                ' slot, and the slot itself is skipped. Old lines are therefore shifted and the
                ' new ones are not. Example: ranks 1, 2 and 3 with an insert after rank 2 of two
                ' lines give the new lines ranks 3 and 4, and the old rank 3 becomes 5.
                If j <> AjouteLignesInterchange Then 'On ne compare pas avec la ligne que l'on vient d'ajouter
                    ' The RangParent values are shifted by the same count, so children of moved
                    ' lines still point at their parents' new ranks.
                    If PO(indexPO).Lignes(j).RangParent >= PO(indexPO).Lignes(AjouteLignesInterchange).Rang Then
                        PO(indexPO).Lignes(j).RangParent += LignesPNInterchange.GetUpperBound(0) + 1
                    End If
                    If PO(indexPO).Lignes(j).Rang >= PO(indexPO).Lignes(AjouteLignesInterchange).Rang Then
                        PO(indexPO).Lignes(j).Rang += LignesPNInterchange.GetUpperBound(0) + 1
                    End If
                End If
            Next j
        End If
        LignesPNInterchange = Nothing
    End Function
    '============================================================================

    '============================================================================
    'Ajoute les infos du PO général au PO de fournisseur.
    '============================================================================
    Private Sub AjouteInfosLignePO(ByVal LignePO As CLignePO, ByVal indexLigneGeneralPO As Integer, _
                                   ByVal InfosFour As Boolean)
        'Infos pour certains cas
        LignePO.IDPN = GeneralPO.Lignes(indexLigneGeneralPO).IDPN
        ' These identity fields are copied whatever InfosFour says. Selection is copied again or
        ' cleared further down.
        LignePO.Selection = GeneralPO.Lignes(indexLigneGeneralPO).Selection
        LignePO.PN = GeneralPO.Lignes(indexLigneGeneralPO).PN
        LignePO.Description = GeneralPO.Lignes(indexLigneGeneralPO).Description
        LignePO.TypeInterchange = GeneralPO.Lignes(indexLigneGeneralPO).TypeInterchange
        LignePO.Priorite = GeneralPO.Lignes(indexLigneGeneralPO).Priorite
        LignePO.StockUOM = GeneralPO.Lignes(indexLigneGeneralPO).StockUOM

        'Infos systématiquement copiées
        If GeneralPO.Lignes(indexLigneGeneralPO).Caracteristiques IsNot Nothing Then
            ' Characteristics are rebuilt into new CLignePO.SCaracteristique and CCharacteristic
            ' objects instead of sharing the general line's array, so later edits to one line's
            ' characteristics leave the other's array alone.
            ReDim LignePO.Caracteristiques(GeneralPO.Lignes(indexLigneGeneralPO).Caracteristiques.GetUpperBound(0))
            For i As Integer = 0 To GeneralPO.Lignes(indexLigneGeneralPO).Caracteristiques.GetUpperBound(0)
                LignePO.Caracteristiques(i) = New CLignePO.SCaracteristique
                LignePO.Caracteristiques(i).Caracteristique = New CCharacteristic
                LignePO.Caracteristiques(i).Caracteristique.IDCaracteristique = GeneralPO.Lignes(indexLigneGeneralPO).Caracteristiques(i).Caracteristique.IDCaracteristique
                LignePO.Caracteristiques(i).Caracteristique.Caracteristique = GeneralPO.Lignes(indexLigneGeneralPO).Caracteristiques(i).Caracteristique.Caracteristique
                LignePO.Caracteristiques(i).Caracteristique.Liste = GeneralPO.Lignes(indexLigneGeneralPO).Caracteristiques(i).Caracteristique.Liste
                ' Values are only copied for list-type characteristics. In that case the source
                ' Valeurs array must not be Nothing, or GetUpperBound throws.
                If LignePO.Caracteristiques(i).Caracteristique.Liste Then
                    ReDim LignePO.Caracteristiques(i).Caracteristique.Valeurs(GeneralPO.Lignes(indexLigneGeneralPO).Caracteristiques(i).Caracteristique.Valeurs.GetUpperBound(0))
                    For j As Integer = 0 To GeneralPO.Lignes(indexLigneGeneralPO).Caracteristiques(i).Caracteristique.Valeurs.GetUpperBound(0)
                        LignePO.Caracteristiques(i).Caracteristique.Valeurs(j) = New CCharacteristic.SValeurs
                        LignePO.Caracteristiques(i).Caracteristique.Valeurs(j) = GeneralPO.Lignes(indexLigneGeneralPO).Caracteristiques(i).Caracteristique.Valeurs(j)
                    Next j
                End If
                ' The chosen value is copied for every characteristic, list-type or not.
                LignePO.Caracteristiques(i).Valeur = GeneralPO.Lignes(indexLigneGeneralPO).Caracteristiques(i).Valeur
            Next i
        End If

        ' When InfosFour is True, the supplier, price, quantity limits, delay and certification
        ' fields are taken from the general line. Qte is not among them, so the target keeps its
        ' own quantity.
        If InfosFour Then 'Copie les infos fournisseur uniquement si nécessaire
            LignePO.Selection = GeneralPO.Lignes(indexLigneGeneralPO).Selection
            LignePO.IDFournisseur = GeneralPO.Lignes(indexLigneGeneralPO).IDFournisseur
            LignePO.Origine = GeneralPO.Lignes(indexLigneGeneralPO).Origine
            LignePO.IDCond = GeneralPO.Lignes(indexLigneGeneralPO).IDCond
            LignePO.Condition = GeneralPO.Lignes(indexLigneGeneralPO).Condition
            LignePO.IDUOM = GeneralPO.Lignes(indexLigneGeneralPO).IDUOM
            LignePO.UOM = GeneralPO.Lignes(indexLigneGeneralPO).UOM
            LignePO.IDStockUOM = GeneralPO.Lignes(indexLigneGeneralPO).IDStockUOM
            LignePO.PrixUnitaire = GeneralPO.Lignes(indexLigneGeneralPO).PrixUnitaire
            LignePO.IDDevise = GeneralPO.Lignes(indexLigneGeneralPO).IDDevise
            LignePO.Devise = GeneralPO.Lignes(indexLigneGeneralPO).Devise
            LignePO.MinQte = GeneralPO.Lignes(indexLigneGeneralPO).MinQte
            LignePO.MaxQte = GeneralPO.Lignes(indexLigneGeneralPO).MaxQte
            LignePO.MOQ = GeneralPO.Lignes(indexLigneGeneralPO).MOQ
            LignePO.MOV = GeneralPO.Lignes(indexLigneGeneralPO).MOV
            LignePO.MLV = GeneralPO.Lignes(indexLigneGeneralPO).MLV
            LignePO.Delais = GeneralPO.Lignes(indexLigneGeneralPO).Delais
            ' Certif is duplicated through Copy rather than shared, so the source certification
            ' must not be Nothing here.
            LignePO.Certif = GeneralPO.Lignes(indexLigneGeneralPO).Certif.Copy()
        Else
            ' Without supplier info, every supplier-specific field is reset to zero or Nothing,
            ' including Qte. Certif and the fields copied above are kept.
            LignePO.Selection = False
            LignePO.IDFournisseur = 0
            LignePO.Origine = Nothing
            LignePO.IDCond = 0
            LignePO.Condition = Nothing
            LignePO.IDUOM = 0
            LignePO.UOM = Nothing
            LignePO.IDStockUOM = 0
            LignePO.Qte = 0
            LignePO.PrixUnitaire = 0
            LignePO.IDDevise = 0
            LignePO.Devise = Nothing
            LignePO.MinQte = 0
            LignePO.MaxQte = 0
            LignePO.MOQ = 0
            LignePO.MOV = 0
            LignePO.MLV = 0
            LignePO.Delais = 0
        End If
    End Sub
    '============================================================================

    '============================================================================
    'Mise à jour du booléen de refresh d'un PO
    '============================================================================
    Private Sub SetRefreshNeeded(ByVal IDFournisseur As Integer)
        ' Like SupprimeOnglet, only tabs from index 1 are checked, and only the first tab whose
        ' Tag matches is flagged.
        If TAB_PO.TabPages.Count > 1 Then
            For i As Integer = 1 To TAB_PO.TabPages.Count - 1
                If TAB_PO.TabPages(i).Tag = IDFournisseur Then
                    ' The first control on the tab is cast to CTabPO. An InvalidCastException
                    ' follows if another control comes first.
                    CType(TAB_PO.TabPages(i).Controls(0), CTabPO).GetSetRefreshNeeded = True
                    Exit Sub
                End If
            Next i
        End If
    End Sub
    '============================================================================

    '============================================================================
    'Regarde si la ligne du spread est identique à la ligne du PO
    'On compare:
    '- La ligne principale à laquelle appartient la ligne
    '- Le PN
    '- Le fournisseur
    '- La condition
    '- L'UOM
    '============================================================================
    Private Function LignesEgalesSpread(ByVal indexLigneSpread As Integer, ByRef lignePO As CLignePO) As Boolean
        ' A row matches a line when its main line, PN, supplier, condition and UOM IDs (read from
        ' the hidden spread columns) all agree. Certification is not compared here.
        LignesEgalesSpread = False
        If LignePrincipale(indexLigneSpread, FPS_PO_Sheet1) = LignePrincipale(lignePO) _
            AndAlso FPS_PO_Sheet1.Cells(indexLigneSpread, SAVE_FPS_COL_PO_PN_IDPN).Value = lignePO.IDPN _
            AndAlso FPS_PO_Sheet1.Cells(indexLigneSpread, SAVE_FPS_COL_PO_PN_IDVENDOR).Value = lignePO.IDFournisseur _
            AndAlso FPS_PO_Sheet1.Cells(indexLigneSpread, SAVE_FPS_COL_PO_PN_IDCOND).Value = lignePO.IDCond _
            AndAlso FPS_PO_Sheet1.Cells(indexLigneSpread, SAVE_FPS_COL_PO_PN_IDUOM).Value = lignePO.IDUOM Then

            LignesEgalesSpread = True
        Else
            LignesEgalesSpread = False
        End If
    End Function
    '============================================================================

    '============================================================================
    'Regarde si la ligne des PO sont identiques
    'On compare:
    '- La ligne principale à laquelle appartient la ligne
    '- Le PN
    '- La condition
    '- L'UOM
    '- Le type de certification
    '============================================================================
    Private Function LignesEgalesPO(ByRef lignePO1 As CLignePO, ByRef lignePO2 As CLignePO) As Boolean
        ' Unlike the spread comparison, the supplier is not compared. Certification type is
        ' compared instead.
        LignesEgalesPO = False
        If LignePrincipale(lignePO1) = LignePrincipale(lignePO2) _
            AndAlso lignePO1.IDPN = lignePO2.IDPN _
            AndAlso lignePO1.IDCond = lignePO2.IDCond _
            AndAlso lignePO1.IDUOM = lignePO2.IDUOM Then

            ' AndAlso short-circuits, so the certification types are only compared once the four
            ' cheaper checks have passed.
            LignesEgalesPO = CCert.TypeEquals(lignePO1.Certif, lignePO2.Certif)
        Else
            LignesEgalesPO = False
        End If
    End Function
    '============================================================================

    '============================================================================
    'Retourne l'index d'un PO dans le tableau de PO par rapport au fournisseur
    '============================================================================
    Private Function GetIndexPO(ByVal IDFournisseur As Integer) As Integer
        ' When no PO matches, the function falls through and returns the Integer default 0, the
        ' same value as a match at index 0.
        For i As Integer = 0 To PO.GetUpperBound(0)
            If PO(i).IDFournisseur = IDFournisseur Then
                GetIndexPO = i
                Exit Function
            End If
        Next i
    End Function
    '============================================================================

    '============================================================================
    'Retourne l'index d'une ligne de PO par rapport au PO général:
    '- Si c'est une ligne de suppression, et qu'il existe un ajout d'une ligne
    'ayant les mêmes paramètres, elle renvoie l'ajouté en premier
    '- Sinon elle renvoie la première occurence (exemple: PN identiques
    'dans le PO et pas de propriétés pour les différencier => Toujours
    'le premier index donc les propriétés qui ne peuvent être modifiées
    'par la ligne de suppression)
    '============================================================================
    Private Function GetIndexLignePO(ByVal indexPO As Integer, ByVal indexLigneSpread As Integer, Optional ByVal suppression As Boolean = False) As Integer
        ' Static, so this list of spread rows already handled by deletion calls persists between
        ' calls on the same control until a non-deletion call clears it.
        Static ListeLignesSuppression As New ArrayList
        Dim ListeAjoutEgaux As New ArrayList
        Dim AjoutEgalInsere As Boolean
        Dim indexLigneGeneralPO As Integer
        Dim NbLignesSplit As Integer
        Dim indexLigneCourante As Integer

        indexLigneCourante = indexLigneSpread
        ' The hidden INDEX column maps the spread row back to its line in GeneralPO.Lignes.
        indexLigneGeneralPO = CInt(FPS_PO.ActiveSheet.Cells(indexLigneSpread, SAVE_FPS_COL_PO_PN_INDEX).Value)

        ' Any call that is not a deletion starts a fresh sequence, so earlier deletions no longer
        ' limit the upward walk below.
        If Not suppression AndAlso ListeLignesSuppression.Count <> 0 Then
            'Supprimer la liste des lignes supprimés lorsqu'on est en ajout
            ListeLignesSuppression.RemoveRange(0, ListeLignesSuppression.Count)
        End If

        ' A split row's position among its neighbours decides which of several equal PO lines it
        ' refers to. A row that is not split simply takes the first equal line.
        If LigneSplit(indexLigneSpread, FPS_PO.ActiveSheet) Then
            ' Walks upward from the row and counts consecutive split rows with the same supplier
            ' as the general line, stopping at a row already recorded by a deletion. Example:
            ' split rows 10, 11 and 12 and a start at row 12 give a count of 3 if row 9 fails the
            ' test.
            Do While Not ListeLignesSuppression.Contains(indexLigneCourante) AndAlso LigneSplit(indexLigneCourante, FPS_PO.ActiveSheet) _
                AndAlso FPS_PO.ActiveSheet.Cells(indexLigneCourante, SAVE_FPS_COL_PO_PN_IDVENDOR).Value = GeneralPO.Lignes(indexLigneGeneralPO).IDFournisseur

                NbLignesSplit += 1
                indexLigneCourante -= 1
            Loop
            ' Collects the indexes of all PO lines equal to the general line. Each one is inserted
            ' before the first entry with a higher Rang, which keeps the list sorted by ascending
            ' Rang.
            For i As Integer = 0 To PO(indexPO).Lignes.GetUpperBound(0)
                If LignesEgalesPO(PO(indexPO).Lignes(i), GeneralPO.Lignes(indexLigneGeneralPO)) Then
                    If ListeAjoutEgaux.Count = 0 Then
                        ListeAjoutEgaux.Add(i)
                    Else
                        For j As Integer = 0 To ListeAjoutEgaux.Count - 1
                            'Ordonner la liste
                            If PO(indexPO).Lignes(i).Rang < PO(indexPO).Lignes(ListeAjoutEgaux(j)).Rang Then
                                ListeAjoutEgaux.Insert(j, i)
                                AjoutEgalInsere = True
                                Exit For
                            End If
                        Next j
                        If Not AjoutEgalInsere Then
                            ListeAjoutEgaux.Add(i)
                        Else
                            AjoutEgalInsere = False
                        End If
                    End If
                End If
            Next i
            ' Recording this row makes a later deletion on a row below it stop its walk here, so
            ' it picks an earlier equal line instead of the same one.
            If suppression Then ListeLignesSuppression.Add(indexLigneSpread)
        Else
            ' The first equal line in array order wins. With none, the result is the default 0.
            For i As Integer = 0 To PO(indexPO).Lignes.GetUpperBound(0)
                If LignesEgalesPO(PO(indexPO).Lignes(i), GeneralPO.Lignes(indexLigneGeneralPO)) Then
                    GetIndexLignePO = i
                    Exit Function
                End If
            Next i
        End If

        ' The nth split row maps to the nth equal line by Rang. Example: a count of 3 returns the
        ' third-lowest-ranked match. A count of 0 leaves the result at 0.
        If NbLignesSplit <> 0 Then
            GetIndexLignePO = ListeAjoutEgaux(NbLignesSplit - 1)
        End If
    End Function
    '============================================================================

    '============================================================================
    'Retourne le facteur de conversion d'une UOM de référence vers une autre
    'UOM.
    '============================================================================
    Private Function GetFacteurConvUOMRef(ByVal indexLignePO As Integer, ByVal IDUOM As Integer) As Decimal
        ' Looks up the factor stored for the UOM in the line's stock UOM list. If the list is
        ' Nothing or has no such UOM, the result is the Decimal default 0.
        If GeneralPO.Lignes(indexLignePO).StockUOM IsNot Nothing Then
            For i As Integer = 0 To GeneralPO.Lignes(indexLignePO).StockUOM.GetUpperBound(0)
                If GeneralPO.Lignes(indexLignePO).StockUOM(i).IDUOM = IDUOM Then
                    GetFacteurConvUOMRef = GeneralPO.Lignes(indexLignePO).StockUOM(i).Valeur
                    Exit Function
                End If
            Next i
        End If
    End Function
    '============================================================================

    '============================================================================
    'Retourne si une UOM d'une ligne est divisible.
    '============================================================================
    Private Function IsUOMDiv(ByVal indexLignePO As Integer, ByVal IDUOM As Integer) As Boolean
        ' Same lookup as the conversion factor, but it returns the Divisible flag, and False when
        ' nothing is found.
        If GeneralPO.Lignes(indexLignePO).StockUOM IsNot Nothing Then
            For i As Integer = 0 To GeneralPO.Lignes(indexLignePO).StockUOM.GetUpperBound(0)
                If GeneralPO.Lignes(indexLignePO).StockUOM(i).IDUOM = IDUOM Then
                    IsUOMDiv = GeneralPO.Lignes(indexLignePO).StockUOM(i).Divisible
                    Exit Function
                End If
            Next i
        End If
    End Function
    '============================================================================

    '============================================================================
    'Renvoie le nom d'une UOM d'une ligne du PO général
    '============================================================================
    Private Function GetNomUOM(ByVal indexLigneGeneralPO As Integer, ByVal IDUOM As Integer) As String
        ' Unlike the two lookups above, this one does not check StockUOM for Nothing and throws in
        ' that case. If no UOM matches, it returns Nothing.
        For i As Integer = 0 To GeneralPO.Lignes(indexLigneGeneralPO).StockUOM.GetUpperBound(0)
            If GeneralPO.Lignes(indexLigneGeneralPO).StockUOM(i).IDUOM = IDUOM Then
                GetNomUOM = GeneralPO.Lignes(indexLigneGeneralPO).StockUOM(i).UOM
                Exit Function
            End If
        Next i
    End Function
    '============================================================================

    '============================================================================
    'Permet le contrôle et le nombre de chiffre après la virgule pour une
    'cellule d'une ligne de sheetview
    '============================================================================
    Private Sub SetTypeCellQte(ByVal indexSpread As Integer, ByRef SheetView As SheetView)
        ' A new number cell type is built on each call and assigned to this one cell only.
        Dim CellTypeQte As New FarPoint.Win.Spread.CellType.NumberCellType
        ' The hidden DIVUOM column decides precision: 2 decimals for a divisible UOM, 0 otherwise.
        If CBool(SheetView.Cells(indexSpread, SAVE_FPS_COL_PO_PN_DIVUOM).Value) = True Then
            CellTypeQte.DecimalPlaces = 2
        Else
            CellTypeQte.DecimalPlaces = 0
            ' For a non-divisible UOM the stored quantity is rounded with CInt, which rounds
            ' halves to even: 2.5 becomes 2 and 3.5 becomes 4.
            SheetView.Cells(indexSpread, SAVE_FPS_COL_PO_PN_QTY).Value = CInt(SheetView.Cells(indexSpread, SAVE_FPS_COL_PO_PN_QTY).Value)
        End If
        SheetView.Cells(indexSpread, SAVE_FPS_COL_PO_PN_QTY).CellType = CellTypeQte
    End Sub
    '============================================================================

    Private Function getIndexOnglet(ByVal IDFournisseur As Integer) As Integer
        ' Returns the tab index for the supplier, skipping tab 0. When no tab matches, it returns
        ' 0.
        If TAB_PO.TabPages.Count > 1 Then
            For i As Integer = 1 To TAB_PO.TabPages.Count - 1
                If TAB_PO.TabPages(i).Tag = IDFournisseur Then
                    getIndexOnglet = i
                    Exit Function
                End If
            Next i
        End If
    End Function

    '============================================================================
    'Affiche les certifications requises dans le spread
    '============================================================================
    Private Sub AfficheCertifications(ByVal IndexSheetView As Integer, ByVal IndexLigneSpread As Integer)
        ' The sheet row's hidden INDEX column selects the general line whose Certif is shown in
        ' the row's certification cell.
        afficheCertif(FPS_PO.Sheets(IndexSheetView).Cells(IndexLigneSpread, SAVE_FPS_COL_PO_PN_CERTIFICATION), GeneralPO.Lignes(FPS_PO.Sheets(IndexSheetView).Cells(IndexLigneSpread, SAVE_FPS_COL_PO_PN_INDEX).Value).Certif)
    End Sub
    '============================================================================

    '============================================================================
    'Init les couleurs par défauts des champs obligatoires
    '============================================================================
    Private Sub InitChampsObligatoires()
        ' Only the site combo box is marked as a compulsory field here.
        CBX_SITE.BackColor = Constantes.K_COLOR_FORM_COMPULSORYFIELD
    End Sub
    '============================================================================

    '============================================================================
    'Affiche les lignes dans les lignes d'un sheetview donné
    '============================================================================
    Private Function AfficheLignes(Optional ByVal ModeAjout As Boolean = False,
                     Optional ByVal indexDepart As Integer = 0,
                     Optional ByRef SheetView As FarPoint.Win.Spread.SheetView = Nothing) As Integer

        ' With no general lines nothing is drawn and the result stays 0.
        If GeneralPO.Lignes IsNot Nothing Then

            ' The parameter is ByRef, so a caller passing its own variable set to Nothing gets it
            ' set to FPS_PO_Sheet1.
            If SheetView Is Nothing Then SheetView = FPS_PO_Sheet1

            If ModeAjout = False Then
                ' Outside add mode the counter restarts at 1 and rises once per line drawn.
                ' Example: three lines from index 0 leave it at 4.
                RangNouvelleLigne = 1
            End If
            For i As Integer = indexDepart To GeneralPO.Lignes.GetUpperBound(0)

                AjouteColonnesCaracteristiques(i)

                If ModeAjout = False Then
                    'Incrémentation du rang de nouvelle ligne
                    RangNouvelleLigne += 1
                End If
                'Ajout de la ligne dans un PO
                If LignePrincipale(GeneralPO.Lignes(i)) And Not LigneComposant(GeneralPO.Lignes(i)) Then
                    'Affichage de la ligne principale et des composants
                    AfficheLignes = AfficheLignePrincipale(i, SheetView)
                ElseIf LigneInterchange(GeneralPO.Lignes(i)) Then
                    'Interchange
                    If Not ModeAjout Then
                        ' In add mode, and for plain interchange lines, the line goes on the given
                        ' sheet. A component's interchange instead goes on the sheet of its kit's
                        ' main line.
                        If LigneInterchangeComposant(i) Then
                            'Si c'est un composant interchangé, récupérer le kit principal pour récupérer l'index de fournisseur à utiliser
                            Dim j As Integer
                            Dim l As Integer
                            ' First finds the line whose Rang equals this line's RangParent, then,
                            ' in the next loop, that line's kit parent through RangKitParent.
                            For j = 0 To GeneralPO.Lignes.GetUpperBound(0)
                                If GeneralPO.Lignes(j).Rang = GeneralPO.Lignes(i).RangParent Then Exit For
                            Next j
                            For l = 0 To GeneralPO.Lignes.GetUpperBound(0)
                                If GeneralPO.Lignes(l).Rang = GeneralPO.Lignes(j).RangKitParent Then Exit For
                            Next l
                            Dim IndexPO As Integer
                            'Onglet existant
                            IndexPO = OngletExiste(GeneralPO.Lignes(l).PN)
                            If IndexPO <> -1 Then 'L'index possède un onglet existant
                                AfficheLigneInterchange(i, FPS_PO.Sheets(IndexPO))
                            Else 'L'index ne possède pas d'onglet, on le créer
                                AfficheLigneInterchange(i, FPS_PO.Sheets(AjouteSheetView(GeneralPO.Lignes(l).PN)))
                            End If
                        Else
                            AfficheLigneInterchange(i, SheetView)
                        End If
                    Else
                        AfficheLigneInterchange(i, SheetView)
                    End If
                ElseIf LigneComposant(GeneralPO.Lignes(i)) Then
                    'Kit
                    'Il faut un Sheet par composant (alors qu'un seul fournisseur). Vérif pour éviter de créer des doublons.
                    Dim j As Integer
                    ' Each component goes on a sheet keyed by its kit parent's PN. Looking the
                    ' sheet up first keeps a second component of the same kit from creating a
                    ' duplicate sheet.
                    For j = 0 To GeneralPO.Lignes.GetUpperBound(0)
                        If GeneralPO.Lignes(j).Rang = GeneralPO.Lignes(i).RangKitParent Then Exit For
                    Next j
                    Dim IndexPO As Integer
                    ' The function's result is only set by the main-line branch, so it reflects
                    ' the last main line drawn.
                    IndexPO = OngletExiste(GeneralPO.Lignes(j).PN)
                    If IndexPO <> -1 Then 'L'index possède un onglet existant
                        AfficheLignePrincipale(i, FPS_PO.Sheets(IndexPO))
                    Else 'L'index ne possède pas d'onglet, on le créer
                        AfficheLignePrincipale(i, FPS_PO.Sheets(AjouteSheetView(GeneralPO.Lignes(j).PN)))
                    End If
                End If
            Next i
            'Ajouter numéro d'item:
            For j As Integer = 0 To FPS_PO.Sheets.Count - 1
                ' Item numbers are redrawn on every sheet except the one at index 1.
                If j <> 1 Then
                    AfficheNumeroItem(FPS_PO.Sheets(j))
                End If
            Next j
        End If

    End Function
    '============================================================================
End Class
