Imports WelreRex.CExcelTools
Imports FarPoint.Win.Spread.Model
Imports DRADEREX_DBTools.CDBTools
Imports PeldeRex.CGridTools
Imports TalvoVia
Imports TalvoVia.Constantes
Imports TelteRel.CFileTools

Partial Public Class FRM_RFQ
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument


#Region "DeclarationDesVariables"


#Region "Generales"

#End Region


#Region "LignesSpread"

#End Region


#Region "SaveColumnsIndex"

#End Region

#End Region

#Region "MethodesPrivees"


    '**************************** AFFICHAGE **************************************************
    Private Function AfficheLigneInterchange(ByVal indexLigne As Integer, ByRef SheetView As FarPoint.Win.Spread.SheetView) As Integer
        'Fonction qui affiche une ligne d'interchange sur le spread
        '-> RETOUR =0 SI LIGNES NON Splitées SINON =1 (ou =2 si une ligne de groupe est ajoutée) SI LIGNES Splitées
        '**** PARTIE A - DEPLACEMENT DES LIGNES DE DONNEES POUR INSERTION DE LA NOUVELLE LIGNE *****
        Dim IndexRow As Integer = 0
        Dim TMPNbLignesSplit As Integer
        If SheetView.RowCount > 0 Then
            ' Group rows and rows ranked below the new line are passed over. If the stop lands on
            ' a split row under a group row, the insertion point steps back onto the group row so
            ' the new line goes above the whole group.
            While Not SheetView.RowCount = IndexRow
                If SheetView.Cells(IndexRow, SAVE_FPS_COL_RFQ_INDEX).Value = -1 Then
                    'Si la ligne Spread est une ligne de Separation-> ligne suivante
                    IndexRow += 1
                ElseIf GeneralRFQ.Lignes(CType(SheetView.Cells(IndexRow, SAVE_FPS_COL_RFQ_INDEX).Value, Integer)).Rang < GeneralRFQ.Lignes(indexLigne).Rang Then
                    'Sinon si le Rang de la ligne du Spread est inférieur au rang de la ligne à insérer-> on prend la suivante
                    IndexRow += 1
                ElseIf LigneSplit(IndexRow, SheetView) AndAlso LigneGroupe(IndexRow - 1, SheetView) Then
                    'Sinon splittée-> si il y a une ligne de séparation au-dessus-> on se place dessus
                    IndexRow -= 1
                    Exit While
                Else
                    Exit While
                End If
            End While
        End If
        'Modification du Rang des lignes suivantes dans Generalrfq
        For IndexSheetSpread As Integer = 0 To FPS_RFQ.Sheets.Count - 1
            ' Sheet 1 is left out of this renumbering, so ranks on that sheet are not shifted.
            If Not IndexSheetSpread = 1 Then
                For IndexSpread As Integer = 0 To FPS_RFQ.Sheets(IndexSheetSpread).RowCount - 1
                    If FPS_RFQ.Sheets(IndexSheetSpread).Cells(IndexSpread, SAVE_FPS_COL_RFQ_INDEX).Value <> -1 Then
                        ' >= so the line already at the insertion rank moves too. IDLIGNEPARENT
                        ' mirrors RangParent and is raised with it. Inserting at Rang 5 turns Rang
                        ' 5 and 6 into 6 and 7, and an interchange with RangParent 5 gets 6.
                        If GeneralRFQ.Lignes(CType(FPS_RFQ.Sheets(IndexSheetSpread).Cells(IndexSpread, SAVE_FPS_COL_RFQ_INDEX).Value, Integer)).RangParent >= GeneralRFQ.Lignes(indexLigne).Rang Then
                            GeneralRFQ.Lignes(CType(FPS_RFQ.Sheets(IndexSheetSpread).Cells(IndexSpread, SAVE_FPS_COL_RFQ_INDEX).Value, Integer)).RangParent += 1
                            FPS_RFQ.Sheets(IndexSheetSpread).Cells(IndexSpread, SAVE_FPS_COL_RFQ_IDLIGNEPARENT).Value += 1
                            EtatsLignes(FPS_RFQ.Sheets(IndexSheetSpread).Cells(IndexSpread, SAVE_FPS_COL_RFQ_INDEX).Value) = Etat.Change
                        End If
                        If GeneralRFQ.Lignes(CType(FPS_RFQ.Sheets(IndexSheetSpread).Cells(IndexSpread, SAVE_FPS_COL_RFQ_INDEX).Value, Integer)).Rang >= GeneralRFQ.Lignes(indexLigne).Rang Then
                            GeneralRFQ.Lignes(CType(FPS_RFQ.Sheets(IndexSheetSpread).Cells(IndexSpread, SAVE_FPS_COL_RFQ_INDEX).Value, Integer)).Rang += 1
                            EtatsLignes(FPS_RFQ.Sheets(IndexSheetSpread).Cells(IndexSpread, SAVE_FPS_COL_RFQ_INDEX).Value) = Etat.Change
                        End If
                    End If
                Next IndexSpread
            End If
        Next IndexSheetSpread
        '********************************************************************************************

        '**** PARTIE B - INSERTION DE LA NOUVELLE LIGNE *********************************************

        'Insertion d'une nouvelle ligne spread pour la ligne d'interchange
        SheetView.Rows.Add(IndexRow, 1)
        SheetView.Rows(IndexRow).BackColor = K_COLOR_SPREAD_ALTERNATEROWBACKCOLOR

        'Affectation des données
        SheetView.Cells(IndexRow, SAVE_FPS_COL_RFQ_IDLIGNEPARENT).Value = GeneralRFQ.Lignes(indexLigne).RangParent
        ' The indent is display only. A non-empty PN also keeps the row from counting as split.
        SheetView.Cells(IndexRow, SAVE_FPS_COL_RFQ_PN).Value = Space(4) & GeneralRFQ.Lignes(indexLigne).PN
        SheetView.Rows(IndexRow).Border = BordureFineTop
        AfficheInfosCommunesLigne(indexLigne, IndexRow, SheetView)

        'Si une ligne précédente existe -> Si la ligne au-dessus est Splittée alors fait partie du groupe-> +1 à son Rowspan, 
        'Sinon, ajout d'une ligne de groupe
        If IndexRow > 0 Then
            'B.4 - SI LA LIGNE AU-DESSUS EST UN INTERCHANGE DU MEME PN ::
            If LigneInterchange(CType(SheetView.Cells(IndexRow - 1, SAVE_FPS_COL_RFQ_INDEX).Value, Integer)) AndAlso
                GeneralRFQ.Lignes(CType(SheetView.Cells(IndexRow - 1, SAVE_FPS_COL_RFQ_INDEX).Value, Integer)).PN = GeneralRFQ.Lignes(indexLigne).PN Then
                If LigneSplit(IndexRow - 1, SheetView) Then
                    'ALORS :: S'il n'y a pas d'interchanges Splittés en dessous-> procéder au changement de Rowspan
                    If Not (IndexRow <> SheetView.RowCount - 1 AndAlso LigneSplit(IndexRow + 1, SheetView)) Then
                        ' Walks up past the split rows to the group row. The selection span starts
                        ' on the first member under it, and the header span starts on the group
                        ' row itself.
                        Dim IndexRowGroupe As Integer = IndexRow - 1
                        While LigneSplit(IndexRowGroupe, SheetView)
                            IndexRowGroupe -= 1
                        End While
                        SheetView.Cells(IndexRowGroupe + 1, SAVE_FPS_COL_RFQ_SELECTION).RowSpan += 1
                        SheetView.RowHeader.Cells(IndexRowGroupe, 0).RowSpan += 1
                    End If
                    ' The new row follows the collapsed or expanded state of its group.
                    SheetView.Rows(IndexRow).Visible = SheetView.Rows(IndexRow - 1).Visible
                    TMPNbLignesSplit = 1
                Else
                    'Rajout d'une ligne d'interchange pour la Demande de RFQ
                    'Ajout d'une ligne de Groupe au dessus de la nouvelle ligne
                    AfficheLigneGroupe(IndexRow - 1, SheetView, 3)
                    ' After AfficheLigneGroupe the group row sits at IndexRow-2, the earlier
                    ' interchange at IndexRow-1 and the new row at IndexRow.
                    IndexRow += 1 'On Incrémente IndexRow car la ligne d'interchange de la Demande de RFQ arrive après
                    AfficheInfosLigneGroupe(indexLigne, IndexRow - 2, SheetView)
                    ' Merges the selection cell over both member rows and every column from
                    ' SELECTION up to the one before CHARACTERISTIC. With SELECTION 7 and
                    ' CHARACTERISTIC 20 that is 13 columns.
                    SheetView.AddSpanCell(IndexRow - 1, SAVE_FPS_COL_RFQ_SELECTION, 2, SAVE_FPS_COL_RFQ_CHARACTERISTIC - SAVE_FPS_COL_RFQ_SELECTION)
                    AfficheLigneSplit(IndexRow - 1, SheetView)
                    TMPNbLignesSplit = 2
                End If
                ' A new interchange always becomes a split member once it joins a group.
                AfficheLigneSplit(IndexRow, SheetView)
                Return TMPNbLignesSplit
            End If
        End If
        ' No grouping happens when the row is first or the row above is not an interchange of the
        ' same PN.
        Return 0
    End Function

    ''' <summary>
    ''' indexLigne is the first member row, and RowSpan counts the group row plus its members. The
    ''' new row is inserted above, the members are hidden, and the collapse header covers all of
    ''' them.
    ''' </summary>
    Private Sub AfficheLigneGroupe(ByVal indexLigne As Integer, ByRef SheetView As FarPoint.Win.Spread.SheetView, ByVal RowSpan As Integer)
        'Fonction qui affiche une ligne de groupe visible ou invisible 
        '***** ajout d'une ligne sur le spread pour la lignes de séparation *****
        SheetView.Rows.Add(indexLigne, 1)
        ' The colour comes from the first member's line. That row's INDEX must hold a real line
        ' index, not -1.
        If LigneInterchange(CInt(SheetView.Cells(indexLigne + 1, SAVE_FPS_COL_RFQ_INDEX).Value)) Then
            SheetView.Rows(indexLigne).BackColor = K_COLOR_SPREAD_ALTERNATEROWBACKCOLOR
        Else
            SheetView.Rows(indexLigne).BackColor = K_COLOR_SPREAD_MAINPNROWBACKCOLOR
        End If
        ' The whole group row is read only except its selection cell.
        SheetView.Rows(indexLigne).Locked = True
        SheetView.Cells(indexLigne, SAVE_FPS_COL_RFQ_SELECTION).Locked = False
        SheetView.Rows(indexLigne).Border = SheetView.Rows(indexLigne + 1).Border
        ' The group starts collapsed.
        SheetView.Rows(indexLigne + 1, indexLigne + RowSpan - 1).Visible = False
        SheetView.RowHeader.Cells(indexLigne, 0).CellType = getRowHeader(Nothing, "Collapse")
        SheetView.RowHeader.Cells(indexLigne, 0).RowSpan = RowSpan

    End Sub

    Private Sub AfficheInfosLigneGroupe(ByVal indexLigne As Integer, ByVal indexSpread As Integer, ByRef SheetView As FarPoint.Win.Spread.SheetView)
        If LigneInterchange(indexLigne) Then
            ' IDLIGNEPARENT is filled only for interchanges, so the sheet-based LigneInterchange
            ' gives the same answer for the group row as for its members.
            SheetView.Cells(indexSpread, SAVE_FPS_COL_RFQ_IDLIGNEPARENT).Value = GeneralRFQ.Lignes(indexLigne).RangParent
            SheetView.Cells(indexSpread, SAVE_FPS_COL_RFQ_PN).Value = Space(4) & GeneralRFQ.Lignes(indexLigne).PN
        Else
            SheetView.Cells(indexSpread, SAVE_FPS_COL_RFQ_PN).Value = GeneralRFQ.Lignes(indexLigne).PN
        End If
        ' -1 in INDEX marks a group row with no line behind it. LigneGroupe and the renumbering
        ' loops depend on this, and it must not be used as an index into GeneralRFQ.Lignes.
        SheetView.Cells(indexSpread, SAVE_FPS_COL_RFQ_INDEX).Value = -1
        SheetView.Cells(indexSpread, SAVE_FPS_COL_RFQ_IDPN).Value = GeneralRFQ.Lignes(indexLigne).IDPN
        SheetView.Cells(indexSpread, SAVE_FPS_COL_RFQ_IDKITPARENT).Value = GeneralRFQ.Lignes(indexLigne).RangKitParent
        SheetView.Cells(indexSpread, SAVE_FPS_COL_RFQ_KIT).Value = GeneralRFQ.Lignes(indexLigne).Kit
        SheetView.Cells(indexSpread, SAVE_FPS_COL_RFQ_DESCRIPTION).Value = GeneralRFQ.Lignes(indexLigne).Description
        SheetView.Cells(indexSpread, SAVE_FPS_COL_RFQ_TYPEALTERNATE).Value = GeneralRFQ.Lignes(indexLigne).TypeInterchange
    End Sub


    Private Sub AfficheInfosCommunesLigne(IndexLigne As Integer, IndexSpread As Integer, SheetView As FarPoint.Win.Spread.SheetView)
        'Procédure d'Affichage des informations communes lors de la création d'une ligne Spread 
        'D-A-C 'D'affectation des listes de valeurs aux cellules, 'A'ffectation des valeurs aux cellules, 
        'Calcul du 'M'ontant du Frais et la (re)'C'onstitution du certif à partir du contenu des frais
        '***** D - Création de la liste de valeurs (UOM) ************************
        Dim ComboUOM As CSpreadCombo
        If GeneralRFQ.Lignes(IndexLigne).UOM IsNot Nothing Then
            Dim ArrayUOM(GeneralRFQ.Lignes(IndexLigne).UOM.GetUpperBound(0)) As ComboItem
            For indexUOM As Integer = 0 To GeneralRFQ.Lignes(IndexLigne).UOM.GetUpperBound(0)
                ArrayUOM(indexUOM).m_ID = GeneralRFQ.Lignes(IndexLigne).UOM(indexUOM).IDUOM
                ArrayUOM(indexUOM).m_Libelle = GeneralRFQ.Lignes(IndexLigne).UOM(indexUOM).UOM
            Next indexUOM
            ' A new combo and handler are created on every call for this row.
            ComboUOM = New CSpreadCombo(ArrayUOM, -1)
            AddHandler ComboUOM.SelectedIndexChanged, AddressOf ComboSpreadRFQSaleUOM_SelectedIndexChanged
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_RFQ_UOM).CellType = ComboUOM
        End If
        '*****A -Affectation des valeurs Standards de la ligne (IDs : IDLignes, Index...) ************************
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_RFQ_INDEX).Value = IndexLigne
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_RFQ_IDLIGNE).Value = GeneralRFQ.Lignes(IndexLigne).IDLigne
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_RFQ_IDVENDOR).Value = GeneralRFQ.Lignes(IndexLigne).IDFournisseur
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_RFQ_IDPN).Value = GeneralRFQ.Lignes(IndexLigne).IDPN
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_RFQ_IDKITPARENT).Value = GeneralRFQ.Lignes(IndexLigne).RangKitParent
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_RFQ_KIT).Value = GeneralRFQ.Lignes(IndexLigne).Kit
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_RFQ_DESCRIPTION).Value = GeneralRFQ.Lignes(IndexLigne).Description
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_RFQ_TYPEALTERNATE).Value = GeneralRFQ.Lignes(IndexLigne).TypeInterchange
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_RFQ_VENDOR).Value = GeneralRFQ.Lignes(IndexLigne).Origine
        '*****A -Affectation des valeurs. Si pas vides (IDCondR, Qts...)************************
        If Not GeneralRFQ.Lignes(IndexLigne).IDCond = 0 Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_RFQ_COND).Value = GeneralRFQ.Lignes(IndexLigne).IDCond
        If Not GeneralRFQ.Lignes(IndexLigne).Qte = 0 Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_RFQ_QTY).Value = GeneralRFQ.Lignes(IndexLigne).Qte
        If Not GeneralRFQ.Lignes(IndexLigne).IDUOM = 0 Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_RFQ_UOM).Value = GeneralRFQ.Lignes(IndexLigne).IDUOM
        If Not GeneralRFQ.Lignes(IndexLigne).PrixUnitaire = 0 Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_RFQ_UNITPRICE).Value = GeneralRFQ.Lignes(IndexLigne).PrixUnitaire
        If Not GeneralRFQ.Lignes(IndexLigne).IDDevise = 0 Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_RFQ_CURRENCY).Value = GeneralRFQ.Lignes(IndexLigne).IDDevise
        If Not GeneralRFQ.Lignes(IndexLigne).IDDevise = 0 Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_RFQ_COSTS_CURRENCY).Value = ComboSpreadRFQCurrency.SearchValue(GeneralRFQ.Lignes(IndexLigne).IDDevise)
        If Not GeneralRFQ.Lignes(IndexLigne).Delais = 0 Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_RFQ_LEADTIMEUNIT).Value = getLeadTimeUnit(GeneralRFQ.Lignes(IndexLigne).Delais)
        ' Delais is divided by the unit value stored next to it. If getLeadTimeUnit returned 7 for
        ' a Delais of 21, the cell would show 3.
        If Not GeneralRFQ.Lignes(IndexLigne).Delais = 0 Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_RFQ_LEADTIME).Value = GeneralRFQ.Lignes(IndexLigne).Delais / getLeadTimeUnit(GeneralRFQ.Lignes(IndexLigne).Delais)
        If Not GeneralRFQ.Lignes(IndexLigne).MOQ = 0 Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_RFQ_MOQ).Value = GeneralRFQ.Lignes(IndexLigne).MOQ
        If Not GeneralRFQ.Lignes(IndexLigne).MinQte = 0 Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_RFQ_MIN).Value = GeneralRFQ.Lignes(IndexLigne).MinQte
        If Not GeneralRFQ.Lignes(IndexLigne).MaxQte = 0 Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_RFQ_MAX).Value = GeneralRFQ.Lignes(IndexLigne).MaxQte
        ' Must run before AfficheCertifications, which rebuilds the certification from the fees.
        CalculMontantFrais(IndexLigne, IndexSpread, FPS_RFQ.Sheets.IndexOf(SheetView))

        If Not GeneralRFQ.Lignes(IndexLigne).Caracteristiques Is Nothing Then
            For indexCaract As Integer = 0 To GeneralRFQ.Lignes(IndexLigne).Caracteristiques.GetUpperBound(0)
                Dim IndexCaraSPM As Integer = -1
                ' No Exit For, so the last matching position wins. A characteristic missing from
                ' TabCaracteristiques is not shown.
                For IndexCaracSpread As Integer = 0 To TabCaracteristiques.Count - 1
                    If CType(TabCaracteristiques(IndexCaracSpread), CCharacteristic).IDCaracteristique = GeneralRFQ.Lignes(IndexLigne).Caracteristiques(indexCaract).Caracteristique.IDCaracteristique Then
                        IndexCaraSPM = IndexCaracSpread
                    End If
                Next
                If Not IndexCaraSPM = -1 Then
                    ' For strings, = Nothing is also true for "", so empty values leave the cell
                    ' untouched.
                    If Not GeneralRFQ.Lignes(IndexLigne).Caracteristiques(indexCaract).Valeur = Nothing Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_RFQ_CHARACTERISTIC + IndexCaraSPM).Text = GeneralRFQ.Lignes(IndexLigne).Caracteristiques(indexCaract).Valeur
                    ' Only the characteristics this line has are unlocked.
                    SheetView.Cells(IndexSpread, SAVE_FPS_COL_RFQ_CHARACTERISTIC + IndexCaraSPM).Locked = False
                End If
            Next indexCaract
        End If
        'Unité divisible?
        If Not ComboUOM Is Nothing AndAlso SheetView.Cells(IndexSpread, SAVE_FPS_COL_RFQ_UOM).Value <> 0 Then
            Dim cellType As New FarPoint.Win.Spread.CellType.NumberCellType
            ' The line's UOM entry is found through the combo position of the selected value.
            If GeneralRFQ.Lignes(IndexLigne).UOM(ComboUOM.getIndexFromValue(CInt(SheetView.Cells(IndexSpread, SAVE_FPS_COL_RFQ_UOM).Value))).Divisible Then
                cellType.DecimalPlaces = 2
            Else
                cellType.DecimalPlaces = 0
                ' CInt rounds to the nearest whole number, with halves going to the even one: 2.5
                ' gives 2 and 3.5 gives 4.
                SheetView.Cells(IndexSpread, SAVE_FPS_COL_RFQ_QTY).Value = CInt(SheetView.Cells(IndexSpread, SAVE_FPS_COL_RFQ_QTY).Value)
            End If
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_RFQ_QTY).CellType = cellType
        End If
        AfficheCertifications(FPS_RFQ.Sheets.IndexOf(SheetView), IndexSpread)
    End Sub


    ''' <summary>
    ''' Clearing PN is what makes LigneSplit true for the row, so this call is what marks a row as a
    ''' group member.
    ''' </summary>
    Private Sub AfficheLigneSplit(indexLigne As Integer, ByRef SheetView As FarPoint.Win.Spread.SheetView)
        'Fonction qui affiche une ligne splittée
        SheetView.Cells(indexLigne, SAVE_FPS_COL_RFQ_SELECTION).ResetValue()
        SheetView.Cells(indexLigne, SAVE_FPS_COL_RFQ_PN).ResetValue()
        SheetView.Cells(indexLigne, SAVE_FPS_COL_RFQ_DESCRIPTION).ResetValue()
        SheetView.Rows(indexLigne).Border = BordureFineTop
    End Sub

    ''' <summary>
    ''' RangParent 0 means a main line; LigneInterchange is its exact opposite.
    ''' </summary>
    Private Function LignePrincipale(indexLigne As Integer) As Boolean
        'Fonction qui retourne True si une ligne est une ligne Principale
        Return GeneralRFQ.Lignes(indexLigne).RangParent = 0
    End Function

    ''' <summary>
    ''' An empty IDLIGNEPARENT cell means a main line; the cell is filled only for interchanges.
    ''' </summary>
    Private Function LignePrincipale(indexLigneSpread As Integer, ByRef SheetView As FarPoint.Win.Spread.SheetView) As Boolean
        'Fonction qui retourne True si une ligne est une ligne Principale
        Return SheetView.Cells(indexLigneSpread, SAVE_FPS_COL_RFQ_IDLIGNEPARENT).Value = Nothing
    End Function

    Private Function LigneInterchange(indexLigne As Integer) As Boolean
        'Fonction qui retourne True si une ligne est une ligne d'interchange
        Return Not GeneralRFQ.Lignes(indexLigne).RangParent = 0
    End Function
    Private Function LigneInterchange(indexLigneSpread As Integer, ByRef SheetView As FarPoint.Win.Spread.SheetView) As Boolean
        'Fonction qui retourne True si une ligne est une ligne d'interchange
        Return SheetView.Cells(indexLigneSpread, SAVE_FPS_COL_RFQ_IDLIGNEPARENT).Value <> Nothing
    End Function
    Private Function LigneComposant(indexLigne As Integer) As Boolean
        'Fonction qui retourne True si une ligne est une ligne d'un composant de kit
        Return Not GeneralRFQ.Lignes(indexLigne).RangKitParent = 0
    End Function
    ''' <summary>
    ''' Group rows and ungrouped rows keep their PN, so only member rows cleared by
    ''' AfficheLigneSplit match.
    ''' </summary>
    Private Function LigneSplit(indexLigneSpread As Integer, ByRef SheetView As FarPoint.Win.Spread.SheetView) As Boolean
        'Fonction qui retourne True si une ligne est Splittée
        Return SheetView.Cells(indexLigneSpread, SAVE_FPS_COL_RFQ_PN).Value = Nothing
    End Function

    Private Function LigneGroupe(indexLigneSpread As Integer, ByRef SheetView As FarPoint.Win.Spread.SheetView) As Boolean
        'Fonction qui retourne True si l'index d'une ligne Spread=-1 (groupe)
        Return SheetView.Cells(indexLigneSpread, SAVE_FPS_COL_RFQ_INDEX).Value = -1
    End Function

    Private Function LigneInterchangeComposant(indexLigne As Integer) As Boolean
        'Fonction qui retourne True si la ligne est une interchange d'un composant de Kit
        Dim IndexLignePrec As Integer
        For IndexLignePrec = 0 To GeneralRFQ.Lignes.GetUpperBound(0)
            If GeneralRFQ.Lignes(IndexLignePrec).Rang = GeneralRFQ.Lignes(indexLigne).RangParent Then
                Exit For
            End If
        Next
        ' The parent is the first line whose Rang equals this RangParent. The line is a
        ' kit-component interchange only if that parent has a RangKitParent.
        Return Not GeneralRFQ.Lignes(indexLigne).RangParent = 0 AndAlso Not GeneralRFQ.Lignes(IndexLignePrec).RangKitParent = 0
    End Function


#End Region


    'Chargement de l'onglet sélectionné
    Private Function OngletExiste(Nom As String) As Integer
        'Retourne le rang de l'Onglet de nom 'Nom' 
        '-> Si Le spread contient déjà un onglet du nom spécifié: retourne l'Index de l'onglet de nom 'Nom', sinon retourne -1
        Dim IndexSheet As Integer
        Dim OngletTrouve As Boolean
        'Détermination du Rang de la feuille de nom "Nom"
        'Si le classeur contient deja un onglet de nom 'Nom"-> Affectation de l'index
        If FPS_RFQ.Sheets.Count > 1 Then
            ' The search starts at 1, so sheet 0 is never returned.
            For IndexSheet = 1 To FPS_RFQ.Sheets.Count - 1
                If FPS_RFQ.Sheets(IndexSheet).SheetName = Nom Then OngletTrouve = True : Exit For
            Next
        End If
        ' -1 when no sheet matches or only one sheet exists.
        If Not OngletTrouve Then IndexSheet = -1 'Sinon-> Affectation de -1 (onglet inconnu)
        Return IndexSheet
    End Function

#Region "Loading"

    ''' <summary>
    ''' The row must be a data row, because its INDEX value indexes GeneralRFQ.Lignes.
    ''' </summary>
    Private Sub InitLigneRFQ(ByVal Ligne As Integer, ByRef SheetView As FarPoint.Win.Spread.SheetView)
        ChargementEnCours = True
        Dim indexLigne As Integer = CInt(SheetView.Cells(Ligne, SAVE_FPS_COL_RFQ_INDEX).Value)

        'Réinitialisation de la ligne sur le spread
        SheetView.Cells(Ligne, SAVE_FPS_COL_RFQ_COND).Value = -1
        SheetView.Cells(Ligne, SAVE_FPS_COL_RFQ_UOM).Value = -1
        SheetView.Cells(Ligne, SAVE_FPS_COL_RFQ_CURRENCY).Value = -1
        SheetView.Cells(Ligne, SAVE_FPS_COL_RFQ_IDVENDOR).Text = ""
        SheetView.Cells(Ligne, SAVE_FPS_COL_RFQ_VENDOR).Text = ""
        SheetView.Cells(Ligne, SAVE_FPS_COL_RFQ_SELECTION).Value = False
        SheetView.Cells(Ligne, SAVE_FPS_COL_RFQ_QTY).Text = ""
        SheetView.Cells(Ligne, SAVE_FPS_COL_RFQ_MIN).Text = ""
        SheetView.Cells(Ligne, SAVE_FPS_COL_RFQ_MAX).Text = ""
        SheetView.Cells(Ligne, SAVE_FPS_COL_RFQ_UNITPRICE).Text = ""
        SheetView.Cells(Ligne, SAVE_FPS_COL_RFQ_LEADTIME).Text = ""
        SheetView.Cells(Ligne, SAVE_FPS_COL_RFQ_LEADTIMEUNIT).Value = -1
        SheetView.Cells(Ligne, SAVE_FPS_COL_RFQ_MOQ).Text = ""
        SheetView.Cells(Ligne, SAVE_FPS_COL_RFQ_COSTS).Text = ""
        SheetView.Cells(Ligne, SAVE_FPS_COL_RFQ_COSTS_CURRENCY).Text = ""
        SheetView.Cells(Ligne, SAVE_FPS_COL_RFQ_CERTIFICATION).Note = Nothing
        ' Drops any certification cell type and note the row carried.
        SheetView.Cells(Ligne, SAVE_FPS_COL_RFQ_CERTIFICATION).CellType = New FarPoint.Win.Spread.CellType.GeneralCellType
        ' Used here as the number of characteristic columns starting at
        ' SAVE_FPS_COL_RFQ_CHARACTERISTIC. At 0, no characteristic cell is cleared.
        If Not FPS_COL_RFQ_NBCHARACTERISTIC = 0 Then
            For IndexCaracSpread As Integer = SAVE_FPS_COL_RFQ_CHARACTERISTIC To SAVE_FPS_COL_RFQ_CHARACTERISTIC + FPS_COL_RFQ_NBCHARACTERISTIC - 1
                SheetView.Cells(Ligne, IndexCaracSpread).Text = ""
            Next
        End If
        'Réinitialisation de la ligne dans l'objet CRFQ
        GeneralRFQ.Lignes(indexLigne).IDCond = 0
        ' IDUOM and IDDevise are reset to -1 but IDCond to 0. AfficheInfosCommunesLigne treats
        ' only 0 as empty, so on redisplay -1 is written to the UOM and currency cells.
        GeneralRFQ.Lignes(indexLigne).IDUOM = -1
        GeneralRFQ.Lignes(indexLigne).IDLignePO = 0
        GeneralRFQ.Lignes(indexLigne).IDDevise = -1
        GeneralRFQ.Lignes(indexLigne).IDFournisseur = 0
        GeneralRFQ.Lignes(indexLigne).Selection = False
        GeneralRFQ.Lignes(indexLigne).Qte = 0
        GeneralRFQ.Lignes(indexLigne).MinQte = 0
        GeneralRFQ.Lignes(indexLigne).MaxQte = 0
        GeneralRFQ.Lignes(indexLigne).PrixUnitaire = 0
        GeneralRFQ.Lignes(indexLigne).Delais = 0
        GeneralRFQ.Lignes(indexLigne).MOQ = 0
        GeneralRFQ.Lignes(indexLigne).Frais = Nothing
        GeneralRFQ.Lignes(indexLigne).certif = Nothing
        If Not GeneralRFQ.Lignes(indexLigne).Caracteristiques Is Nothing Then
            For indexCaract As Integer = 0 To GeneralRFQ.Lignes(indexLigne).Caracteristiques.GetUpperBound(0)
                GeneralRFQ.Lignes(indexLigne).Caracteristiques(indexCaract).Valeur = Nothing
            Next
        End If
        ' Marks the line as changed so the reset is saved.
        EtatsLignes(indexLigne) = Etat.Change
        Changement = True


        'Fin du chargement
        ChargementEnCours = False
    End Sub

#End Region

End Class
