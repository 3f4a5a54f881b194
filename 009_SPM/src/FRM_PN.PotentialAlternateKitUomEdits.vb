Imports System.Web.Services.Protocols
Imports SPM_Core
Imports TalvoVia

Partial Public Class FRM_PN
    Inherits System.Windows.Forms.Form
#Region "Constantes"
    'les indices des colonnes pour la feuille kit
#End Region
#Region "Variables privées"
    'Cette collection contient les propriétés 
    'nécessaires pour créer les colonnes des caractéristiques
    'Collection qui créé un pont entre la colonne ref
    'de la feuille et l'index dans la collection "Alternate"
    'Objet contenant les propriétés du PN
    'Indices utilisés pour les modifications
    'd'un "Alternate" ou d'un "Kit"
    'Ils servent à retrouver la ligne de la feuille associée
    'Indicateurs de modification
    'Tableaux dans lesquels on sauvegarde l'état de 
    'chaque ligne de la feuille de
    'potentiel ou d'"Alternate" (ajouté, modifié,...)
    'Tableaux dans lesquels on sauvegarde l'état de 
    'chaque ligne de la feuille de Kit / UOM/ EFFECTIVITE(ajouté, modifié,...)
#End Region

#Region "Declaration des spread du form"

#End Region

#Region "Gestion Potentiel"
    'Supprime le potentiel
    '(suppression de la ligne du spread et
    'sauvegarde de l'état supprimé)
    Private Sub SupprimePotentiel(ByVal Type As Char)
        ' Only the first potential of the given Type is handled. A potential already saved (IDPot
        ' non-zero) stays in the array with its Type cleared and is flagged Change so the save
        ' step can act on it. One never saved (IDPot 0) is simply dropped.
        If PN.Potentiels IsNot Nothing Then
            For i = 0 To PN.Potentiels.GetUpperBound(0)
                If PN.Potentiels(i).Type = Type Then
                    If PN.Potentiels(i).IDPot = 0 Then
                        RetirePotentielTableau(i)
                    Else
                        PN.Potentiels(i).Type = Nothing
                        EtatsPotentiels(i) = Module1.Etat.Change
                        ChangementPotential = True
                        Changement = True
                    End If
                    Exit For
                End If
            Next
        End If
    End Sub

    'Si le potentiel a été ajouté puis supprimé,
    'il est alors enlevé de la collection
    Private Sub RetirePotentielTableau(ByVal index As Integer)
        Dim j As Integer
        ' Unlike the other removal methods, this one renumbers no spread INDEX column, because
        ' potentials have none here.
        For j = index + 1 To PN.Potentiels.GetUpperBound(0)
            PN.Potentiels(j - 1) = PN.Potentiels(j)
            EtatsPotentiels(j - 1) = EtatsPotentiels(j)
        Next
        ' Shrinking keeps the array non-empty. Removing the last element sets it to Nothing
        ' instead of leaving a zero-length array.
        If PN.Potentiels.GetUpperBound(0) > 0 Then
            ReDim Preserve PN.Potentiels(PN.Potentiels.GetUpperBound(0) - 1)
        Else
            PN.Potentiels = Nothing
        End If
        If EtatsPotentiels.GetUpperBound(0) > 0 Then
            ReDim Preserve EtatsPotentiels(EtatsPotentiels.GetUpperBound(0) - 1)
        Else
            EtatsPotentiels = Nothing
        End If
    End Sub
#End Region

#Region "Gestion Alternate"
    'Ajouter un Interchange
    'Ajout de sa ligne dans le spread
    'Sauvegarde de son état ajouté
    Private Sub AjouterInterchange(ByVal IDRef As Integer, ByVal libellePN As String)

        ' PN.Interchanges and EtatsInterchanges are kept parallel: position i in one describes
        ' position i in the other. Both are Nothing rather than empty when there is no item, and
        ' each row's INDEX column holds this position.
        If PN.Interchanges Is Nothing Then
            ReDim PN.Interchanges(0)
        Else
            ReDim Preserve PN.Interchanges(PN.Interchanges.GetUpperBound(0) + 1)
        End If

        ' This local shadows the IndexInterchange field, so the field is left unchanged.
        Dim IndexInterchange As Integer = PN.Interchanges.GetUpperBound(0)
        PN.Interchanges(IndexInterchange) = New CInterchange
        PN.Interchanges(IndexInterchange).IDRef = IDRef
        PN.Interchanges(IndexInterchange).PN = libellePN

        ReDim Preserve EtatsInterchanges(IndexInterchange)
        EtatsInterchanges(IndexInterchange) = Module1.Etat.Change

        ' Rang is the new last row, read before RowCount grows. SortRows then moves rows around,
        ' so other methods find a row by scanning the INDEX column rather than keeping its row
        ' number.
        Dim Rang As Integer = FPS_ALTERNATE_Sheet1.RowCount

        FPS_ALTERNATE_Sheet1.RowCount += 1
        FPS_ALTERNATE_Sheet1.Cells(Rang, FPS_COL_PN_ALTERNATE_INDEX).Value = PN.Interchanges.GetUpperBound(0)
        FPS_ALTERNATE_Sheet1.Cells(Rang, FPS_COL_PN_ALTERNATE_IDREF).Value = PN.Interchanges(IndexInterchange).IDRef
        FPS_ALTERNATE_Sheet1.Cells(Rang, FPS_COL_PN_ALTERNATE_PN).Value = PN.Interchanges(IndexInterchange).PN
        FPS_ALTERNATE_Sheet1.SortRows(FPS_COL_PN_ALTERNATE_PN, True, True)
        AjouteXElementsCompteur(FPS_ALTERNATE_FILTRE_Sheet1, 1)


        ChangementInterchange = True
        Changement = True

    End Sub
    'Modifier un Interchange
    Private Sub ModifierInterchange(ByVal IndexInterchange As Integer, ByVal PN As CPN)
        ' The PN parameter shadows the PN field, so the label written comes from the CPN passed
        ' in. The stored CInterchange itself is not updated here.
        Dim Rang As Integer

        For i = 0 To FPS_ALTERNATE_Sheet1.RowCount - 1
            ' The row is looked up by its stored array position, because sorting makes row order
            ' unrelated to that position.
            If FPS_ALTERNATE_Sheet1.Cells(i, FPS_COL_PN_ALTERNATE_INDEX).Value = IndexInterchange Then
                Rang = i
            End If
        Next

        FPS_ALTERNATE_Sheet1.Cells(Rang, FPS_COL_PN_ALTERNATE_PN).Value = PN.PN

        FPS_ALTERNATE_Sheet1.SortRows(FPS_COL_PN_ALTERNATE_PN, True, True)
        ChangementInterchange = True
        Changement = True
    End Sub

    'Si l'Interchange a été ajouté puis supprimé
    'alors il est retiré de la collection
    Private Sub RetireInterchangeTableau(ByVal index As Integer)
        Dim Rang As Integer
        ' Positions above the removed one shift down by one in the arrays below. The INDEX cells
        ' are decremented first so they keep pointing at the same items. The removed item's own
        ' spread row is not deleted here.
        For Rang = 0 To FPS_ALTERNATE_Sheet1.RowCount - 1
            If FPS_ALTERNATE_Sheet1.Cells(Rang, FPS_COL_PN_ALTERNATE_INDEX).Value > index Then
                FPS_ALTERNATE_Sheet1.Cells(Rang, FPS_COL_PN_ALTERNATE_INDEX).Value -= 1
            End If
        Next
        Dim j As Integer
        For j = index + 1 To PN.Interchanges.GetUpperBound(0)
            PN.Interchanges(j - 1) = PN.Interchanges(j)
            EtatsInterchanges(j - 1) = EtatsInterchanges(j)
        Next
        If PN.Interchanges.GetUpperBound(0) > 0 Then
            ReDim Preserve PN.Interchanges(PN.Interchanges.GetUpperBound(0) - 1)
        Else
            PN.Interchanges = Nothing
        End If
        If EtatsInterchanges.GetUpperBound(0) > 0 Then
            ReDim Preserve EtatsInterchanges(EtatsInterchanges.GetUpperBound(0) - 1)
        Else
            EtatsInterchanges = Nothing
        End If

    End Sub

    'Supprimer un Interchange
    'Défini comme changé pour la suppression
    Private Sub SupprimerInterchange(ByVal index As Integer)
        Try
            ' An interchange the server already knows is kept with an empty PN and flagged Change
            ' for the save. One added only locally is removed from the arrays instead.
            If rs_PN.InterchangeDejaPresente(PN.IDRef, PN.Interchanges(index).IDRef) Then

                PN.Interchanges(index).PN = ""
                EtatsInterchanges(index) = Module1.Etat.Change
                ' ArrayList.Remove drops the first element equal to this IDRef and does nothing if
                ' there is none.
                m_IDRefFromIndex.Remove(PN.Interchanges(index).IDRef)
                ChangementInterchange = True
                Changement = True
            Else
                RetireInterchangeTableau(index)
            End If
        Catch ex As SoapException
            Dim Erreur As New FRM_Erreur(ressource.GetString("Error_RemovingAlternate"), ex.Message & ControlChars.Cr & ex.StackTrace, ressource.GetString("Title_Alternate"), FRM_Erreur.MessageErreurIcone.Error)
            Erreur.ShowDialog()
            Erreur.Dispose()
            Return
        End Try

        ' The alternate counter is decremented whichever branch was taken above.
        AjouteXElementsCompteur(FPS_ALTERNATE_FILTRE_Sheet1, -1)
    End Sub
#End Region

#Region "Gestion Kit"
    'Ajouter un composant du Kit
    Private Sub AjouterComponent(ByVal IDRef As Integer, ByVal libellePN As String)

        If PN.ComponentsKit Is Nothing Then
            ReDim PN.ComponentsKit(0)
        Else
            ReDim Preserve PN.ComponentsKit(PN.ComponentsKit.GetUpperBound(0) + 1)
        End If
        Dim Index As Integer = PN.ComponentsKit.GetUpperBound(0)
        PN.ComponentsKit(Index) = New CComponentKit
        PN.ComponentsKit(Index).IDRef = IDRef
        PN.ComponentsKit(Index).PN = libellePN
        ' RANG is one-based, while Index is the zero-based array position.
        PN.ComponentsKit(Index).RANG = Index + 1
        ' If fetching the component info fails, the error is shown and the component is still
        ' added, with no UOM or characteristics.
        Try
            Dim InfosComponent As CComponentKit = rs_PN.getInfosComponent(PN.ComponentsKit(Index).IDRef, PN.IDRef)
            PN.ComponentsKit(Index).UOM = InfosComponent.UOM
            PN.ComponentsKit(Index).Caracteristiques = InfosComponent.Caracteristiques
            InfosComponent = Nothing
        Catch ex As Exception
            Dim Erreur As New FRM_Erreur(ressource.GetString("Error_GettingComponentInfo"), ex.Message & ControlChars.Cr & ex.StackTrace, ressource.GetString("Title_PN"), FRM_Erreur.MessageErreurIcone.Error)
            Erreur.ShowDialog()
            Erreur.Dispose()
        End Try
        ' Characteristic columns are added before the row is filled, because the row's
        ' characteristic cells are addressed from SAVE_FPS_COL_PN_KIT_CHARACTERISTIC onward.
        AjouteColonnesCaracteristiques(Index)

        ReDim Preserve EtatsComponentsKit(Index)
        EtatsComponentsKit(Index) = Module1.Etat.Change

        Dim Rang As Integer = FPS_KIT_Sheet1.RowCount

        FPS_KIT_Sheet1.RowCount += 1

        FPS_KIT_Sheet1.Cells(Rang, SAVE_FPS_COL_PN_KIT_INDEX).Value = PN.ComponentsKit.GetUpperBound(0)
        FPS_KIT_Sheet1.Cells(Rang, SAVE_FPS_COL_PN_KIT_IDREF).Value = PN.ComponentsKit(Index).IDRef
        FPS_KIT_Sheet1.Cells(Rang, SAVE_FPS_COL_PN_KIT_PN).Value = PN.ComponentsKit(Index).PN
        FPS_KIT_Sheet1.Cells(Rang, SAVE_FPS_COL_PN_KIT_RANG).Value = Index + 1
        'lorsqu'on rend editable les cellules de composant kits, on fait attention à ce que la caracteristique ne soit pas déjà renseigné (PNCARACTERISTIQUEVALUE
        For j = 0 To TabCaracteristiques.Count - 1
            If PN.ComponentsKit(Index).Caracteristiques Is Nothing Then
                Exit For
            End If
            ' A characteristic cell is unlocked only when the component itself has that
            ' characteristic. The column offset j follows the order of TabCaracteristiques.
            For c As Integer = 0 To PN.ComponentsKit(Index).Caracteristiques.GetUpperBound(0)
                If PN.ComponentsKit(Index).Caracteristiques(c).Caracteristique.IDCaracteristique = DirectCast(TabCaracteristiques(j), CCharacteristic).IDCaracteristique Then
                    FPS_KIT_Sheet1.Cells(Rang, SAVE_FPS_COL_PN_KIT_CHARACTERISTIC + j).Locked = False
                    Exit For
                End If
            Next
        Next

        ' Without UOMs the UOM cell keeps its default cell type. Otherwise it gets a combo built
        ' from the component's own UOMs.
        If Not PN.ComponentsKit(Index).UOM Is Nothing Then

            Dim myArray(PN.ComponentsKit(Index).UOM.GetUpperBound(0)) As ComboItem
            For i As Integer = 0 To PN.ComponentsKit(Index).UOM.GetUpperBound(0)
                myArray(i).m_ID = PN.ComponentsKit(Index).UOM(i).IDUOM
                myArray(i).m_Libelle = PN.ComponentsKit(Index).UOM(i).UOM
            Next
            Dim combo As New CSpreadCombo(myArray, -1L)
            FPS_KIT_Sheet1.Cells(Rang, SAVE_FPS_COL_PN_KIT_UOM).CellType = combo
        End If
        FPS_KIT_Sheet1.SortRows(SAVE_FPS_COL_PN_KIT_PN, True, True)
        AjouteXElementsCompteur(FPS_KIT_FILTRE_Sheet1, 1)

        ChangementKit = True
        Changement = True

    End Sub
    'Modifier un composant du Kit
    Private Sub ModifierComponent(ByVal IndexKit As Integer, ByVal PN As CPN)
        Dim Rang As Integer

        For i = 0 To FPS_KIT_Sheet1.RowCount - 1
            If FPS_KIT_Sheet1.Cells(i, SAVE_FPS_COL_PN_KIT_INDEX).Value = IndexKit Then
                Rang = i
            End If
        Next

        FPS_KIT_Sheet1.Cells(Rang, SAVE_FPS_COL_PN_KIT_PN).Value = PN.PN

        FPS_KIT_Sheet1.SortRows(SAVE_FPS_COL_PN_KIT_PN, True, True)
        ChangementKit = True
        Changement = True

    End Sub
    'Supprimer un composant du Kit
    Private Sub SupprimerComponentKit(ByVal index As Integer)
        ' This follows the same rule as for interchanges. A component the server already knows is
        ' kept with an empty PN and flagged Change, while a local-only one is removed.
        If rs_PN.ComponentDejaPresent(PN.IDRef, PN.ComponentsKit(index).IDRef) Then
            PN.ComponentsKit(index).PN = ""
            EtatsComponentsKit(index) = Module1.Etat.Change
            ChangementKit = True
            Changement = True
        Else
            RetireComponentKitTableau(index)
        End If

        AjouteXElementsCompteur(FPS_KIT_FILTRE_Sheet1, -1)

    End Sub
    'Si un composant Kit n'a pu être ajouté il est enlevé de la collection
    'ainsi que la ligne associée sur le spread
    Private Sub RetireComponentKitTableau(ByVal index As Integer)
        Dim Rang As Integer
        For Rang = 0 To FPS_KIT_Sheet1.RowCount - 1
            If FPS_KIT_Sheet1.Cells(Rang, SAVE_FPS_COL_PN_KIT_INDEX).Value > index Then
                FPS_KIT_Sheet1.Cells(Rang, SAVE_FPS_COL_PN_KIT_INDEX).Value -= 1
            End If
        Next
        Dim j As Integer
        For j = index + 1 To PN.ComponentsKit.GetUpperBound(0)
            PN.ComponentsKit(j - 1) = PN.ComponentsKit(j)
            EtatsComponentsKit(j - 1) = EtatsComponentsKit(j)

        Next
        If PN.ComponentsKit.GetUpperBound(0) > 0 Then
            ReDim Preserve PN.ComponentsKit(PN.ComponentsKit.GetUpperBound(0) - 1)
        Else
            PN.ComponentsKit = Nothing
        End If
        If EtatsComponentsKit.GetUpperBound(0) > 0 Then
            ReDim Preserve EtatsComponentsKit(EtatsComponentsKit.GetUpperBound(0) - 1)
        Else
            EtatsComponentsKit = Nothing
        End If
    End Sub
#End Region

#Region "Gestion UOM"

    'Calcule le coefficient d'une UOM à partir d'une UOM existante
    Private Function CalculeCoefUOM(ByVal valeur As Decimal, ByVal coefUOMExistant As Decimal, ByVal coefUOMNew As Decimal, ByVal BaseValue As Decimal) As Object
        ' Converts a quantity given against an existing UOM into the new UOM. Example: valeur 2,
        ' coefUOMExistant 10, coefUOMNew 5, BaseValue 1 gives 2 * 10 / (5 * 1) = 4. Because the
        ' arithmetic is in Decimal, a zero coefUOMNew or BaseValue raises a DivideByZeroException.
        Return (valeur * coefUOMExistant) / (coefUOMNew * BaseValue)
    End Function

    'Ajouter une UOM
    'Ajout de la ligne associée dans le spread
    'Sauvegarde de son état ajoutée
    Private Sub AjouterUOM(ByVal IDUOM As Integer, ByVal Libelle As String, ByVal unitemesure As String, ByVal coef As Decimal)

        Dim indexuoma As Integer
        ' This stays 0 when unitemesure is empty or matches nothing. The new row then falls back
        ' to a coefficient of 1.
        Dim coefuomcalcule As Decimal = 0

        If unitemesure <> "" Then
            If PN.UOMBaseUNITE = unitemesure Then
                ' For the PN base unit, one base unit is measured against the PN base coefficient.
                ' For example, UOMBaseCOEF 12 and coef 3 give 12 / 3 = 4.
                coefuomcalcule = CalculeCoefUOM(1, PN.UOMBaseCOEF, coef, 1)
                'pour l'instant on ne calcule pas les alternates
                'on propose lorsque l'utilisateur clique dans la cellule
                'si une cellule de base value ou value est vide...
                'qu on lui propose d'aller recalculer 
            End If

            ' A matching existing UOM is checked after the base-unit case and replaces its result.
            ' Only the first UOM with that unit is used.
            If Not PN.UOM Is Nothing Then
                For i = 0 To PN.UOM.GetUpperBound(0)
                    If PN.UOM(i).unite = unitemesure Then
                        coefuomcalcule = CalculeCoefUOM(PN.UOM(i).COEFUOM, PN.UOM(i).coef, coef, PN.UOM(i).COEFBASE)
                        Exit For
                    End If
                Next
            End If
        End If
        'si le pn appartient a une famille art ou DTA , on est oblige de choisir une unite de mesure, 
        'on incremente system nombre uom NombreOtherUOM pour tous les pn
        PN.NombreOtherUOM += 1
        If PN.UOM Is Nothing Then
            ReDim PN.UOM(0)
        Else
            ReDim Preserve PN.UOM(PN.UOM.GetUpperBound(0) + 1)
        End If

        indexuoma = PN.UOM.GetUpperBound(0)
        PN.UOM(indexuoma) = New CUOM
        PN.UOM(indexuoma).IDUOM = IDUOM
        PN.UOM(indexuoma).UOM = Libelle
        ' New UOMs start with a base value of 1, matching the BASEVALUE cell written below.
        PN.UOM(indexuoma).COEFBASE = 1

        ReDim Preserve EtatsUOM(indexuoma)
        EtatsUOM(indexuoma) = Module1.Etat.Change

        FPS_UOM_Sheet1.RowCount += 1
        Dim rowaajout As Integer
        For i = 0 To FPS_UOM_Sheet1.RowCount - 1
            ' The new UOM goes into the first row whose IDUOM cell is empty. The row just appended
            ' is empty, so a row is found. Any earlier row with an empty IDUOM is filled first,
            ' and the appended row then stays blank.
            If FPS_UOM_Sheet1.Cells(i, FPS_COL_PN_UOM_IDUOM).Value = Nothing Then
                rowaajout = i
                Exit For
            End If
        Next
        FPS_UOM_Sheet1.Cells(rowaajout, FPS_COL_PN_UOM_INDEX).Value = indexuoma
        FPS_UOM_Sheet1.Cells(rowaajout, FPS_COL_PN_UOM_BASEVALUE).Value = 1.0
        FPS_UOM_Sheet1.Cells(rowaajout, FPS_COL_PN_UOM_BASE).Value = PN.UOMBase & " ="
        FPS_UOM_Sheet1.Cells(rowaajout, FPS_COL_PN_UOM_IDUOM).Value = PN.UOM(indexuoma).IDUOM
        FPS_UOM_Sheet1.Cells(rowaajout, FPS_COL_PN_UOM_LIBELLE).Value = Libelle

        ' A computed result of exactly 0 is treated like no result and also falls back to 1.
        If coefuomcalcule <> 0 Then
            PN.UOM(indexuoma).COEFUOM = coefuomcalcule
            FPS_UOM_Sheet1.Cells(rowaajout, FPS_COL_PN_UOM_VALUE).Value = coefuomcalcule
        Else
            PN.UOM(indexuoma).COEFUOM = 1
            FPS_UOM_Sheet1.Cells(rowaajout, FPS_COL_PN_UOM_VALUE).Value = 1.0
        End If
        UpdateDisplayConversion()
        setChangementUOM(typeChangementUOM.conseillee)

        ChangementUOM = True

    End Sub
    'Si une UOM a été ajoutée puis supprimée,
    'elle est enlevée de la collection
    Private Sub RetireUOMTableau(ByVal index As Integer)
        Dim Rang As Integer
        For Rang = 0 To FPS_UOM_Sheet1.RowCount - 1
            If FPS_UOM_Sheet1.Cells(Rang, FPS_COL_PN_UOM_INDEX).Value > index Then
                FPS_UOM_Sheet1.Cells(Rang, FPS_COL_PN_UOM_INDEX).Value -= 1
            End If
        Next
        PN.UOM(index).UOM = ""
        Dim j As Integer
        For j = index + 1 To PN.UOM.GetUpperBound(0)
            PN.UOM(j - 1) = PN.UOM(j)
            EtatsUOM(j - 1) = EtatsUOM(j)

        Next
        If PN.UOM.GetUpperBound(0) > 0 Then
            ReDim Preserve PN.UOM(PN.UOM.GetUpperBound(0) - 1)
        Else
            PN.UOM = Nothing
        End If
        If EtatsUOM.GetUpperBound(0) > 0 Then
            ReDim Preserve EtatsUOM(EtatsUOM.GetUpperBound(0) - 1)
        Else
            EtatsUOM = Nothing
        End If
        ChangementUOM = True
    End Sub
    'Supprimer une UOM
    Private Function SupprimerUOM(ByVal index As Integer) As Boolean
        ' DebutAttente is matched by FinAttente(False) on each return that follows.
        DebutAttente()
        Try
            'verifier si l'uom est utilisé, dans ce cas afficher msg et retour
            If (rs_PN.isDocUsingThisUom(PN.IDRef, PN.UOM(index).IDUOM) = True) Then
                ' This returns False and leaves the UOM in place when a document uses it.
                FinAttente(False)
                MessageBox.Show("cette uom est utilisé, vous ne pouvez pas le supprimer.")
                Return False
            End If
            'si le pn appartient a une famille art ou DTA , on est oblige de choisir une unite de mesure, 
            'on decremente system nombre uom NombreOtherUOM pour tous les pn
            PN.NombreOtherUOM -= 1

            ' True is returned only after the UOM has been removed and flagged.
            RetireUOMTableau(index)
            ChangementUOM = True
            Changement = True
            FinAttente(False)
            Return True
        Catch ex As SoapException
            Dim Erreur As FRM_Erreur = New FRM_Erreur(ressource.GetString("Error_RemovingUOM"), ex.Message & ControlChars.Cr & ex.StackTrace, ressource.GetString("Title_PN"), FRM_Erreur.MessageErreurIcone.Error)
            Erreur.ShowDialog()
            Erreur.Dispose()
        End Try
        FinAttente(False)
        Return False
    End Function
#End Region

#Region "Gestion Effectivite"

    Private Sub AjouterEffectivite(ByVal IDEffectivite As Integer, ByVal Libelle As String)
        If PN.Effectivite Is Nothing Then
            ReDim PN.Effectivite(0)
        Else
            ReDim Preserve PN.Effectivite(PN.Effectivite.GetUpperBound(0) + 1)
        End If
        Dim Index As Integer = PN.Effectivite.GetUpperBound(0)
        PN.Effectivite(Index) = New CPN.SEffectivite
        PN.Effectivite(Index).IDEffectivite = IDEffectivite
        PN.Effectivite(Index).Effectivite = Libelle

        ReDim Preserve EtatsEffectivites(Index)
        EtatsEffectivites(Index) = Module1.Etat.Change

        Dim Rang As Integer = FPS_EFFECTIVITY_Sheet1.RowCount

        FPS_EFFECTIVITY_Sheet1.RowCount += 1
        FPS_EFFECTIVITY_Sheet1.Cells(Rang, FPS_COL_PN_EFFECTIVITY_INDEX).Value = PN.Effectivite.GetUpperBound(0)
        FPS_EFFECTIVITY_Sheet1.Cells(Rang, FPS_COL_PN_EFFECTIVITY_IDEFFECTIVITY).Value = PN.Effectivite(Index).IDEffectivite
        FPS_EFFECTIVITY_Sheet1.Cells(Rang, FPS_COL_PN_EFFECTIVITY_LIBELLE).Value = PN.Effectivite(Index).Effectivite
        FPS_EFFECTIVITY_Sheet1.SortRows(FPS_COL_PN_EFFECTIVITY_LIBELLE, True, True)

        ChangementEffectivite = True
        Changement = True

    End Sub
    'Si une Effectivite a été ajoutée puis supprimée
    'elle est enlevée de la collection
    Private Sub RetireEffectiviteTableau(ByVal index As Integer)
        Dim Rang As Integer
        For Rang = 0 To FPS_EFFECTIVITY_Sheet1.RowCount - 1
            If FPS_EFFECTIVITY_Sheet1.Cells(Rang, FPS_COL_PN_EFFECTIVITY_INDEX).Value > index Then
                FPS_EFFECTIVITY_Sheet1.Cells(Rang, FPS_COL_PN_EFFECTIVITY_INDEX).Value -= 1
            End If
        Next
        Dim j As Integer
        For j = index + 1 To PN.Effectivite.GetUpperBound(0)
            PN.Effectivite(j - 1) = PN.Effectivite(j)
            EtatsEffectivites(j - 1) = EtatsEffectivites(j)

        Next
        If PN.Effectivite.GetUpperBound(0) > 0 Then
            ReDim Preserve PN.Effectivite(PN.Effectivite.GetUpperBound(0) - 1)
        Else
            PN.Effectivite = Nothing
        End If
        If EtatsEffectivites.GetUpperBound(0) > 0 Then
            ReDim Preserve EtatsEffectivites(EtatsEffectivites.GetUpperBound(0) - 1)
        Else
            EtatsEffectivites = Nothing
        End If

    End Sub

#End Region

End Class
