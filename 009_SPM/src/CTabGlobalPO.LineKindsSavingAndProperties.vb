' Classifies order rows, manages the spread's dynamic characteristic columns, updates split
' quantities, saves the order and copies part numbers to the clipboard. Row kinds are read either
' from CLignePO objects (rank fields) or from spread cells (parent-id, PN and index columns). The
' SAVE_FPS_COL_PO_PN_* column indexes, TabCaracteristiques and FPS_COL_PO_PN_NBCHARACTERISTIC are
' shared state that AjouteColonnesCaracteristiques shifts and grows, so every cell access
' elsewhere depends on them staying in step. ChargementEnCours is raised during quantity updates
' and saving. Saving must validate first, then push each changed tab into its class, and only then
' call the web service.
Option Explicit On

Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports SPM.Module1
Imports DRADEREX.DataGridTools

Imports DRADEREX.TOOLS
Imports DRADEREX.SharedTools
Imports System.Web.Services.Protocols
Imports TalvoVia


Partial Public Class CTabGlobalPO
    Inherits System.Windows.Forms.UserControl

#Region "VARIABLES"

#End Region

#Region "INDEX COLONNES SPREAD DES NIVEAUX D'ARBORESCENCE"

#End Region

#Region "EVENEMENTS"
    ''' Date : Mardi 28 Octobre 2014
    ''' Sujet : Méthode permettant d'afficher une ligne d'un split
    ''' <param name="indexLigne">Index de la ligne de l'arborescence</param>
    ''' <param name="SheetView">Feuille de référence</param>
    Private Sub AfficheLigneSplit(ByVal indexLigne As Integer, _
                                  ByRef SheetView As SheetView)
        ' Clears the selection, PN and description values so the split row shows nothing in those
        ' columns.
        SheetView.Cells(indexLigne, SAVE_FPS_COL_PO_PN_SELECTION).ResetValue()
        SheetView.Cells(indexLigne, SAVE_FPS_COL_PO_PN_PN).ResetValue()
        SheetView.Cells(indexLigne, SAVE_FPS_COL_PO_PN_DESCRIPTION).ResetValue()
        ' Replacing the selection cell with a locked text cell stops the split row from being
        ' edited through that column.
        SheetView.Cells(indexLigne, SAVE_FPS_COL_PO_PN_SELECTION).CellType = New TextCellType()
        SheetView.Cells(indexLigne, SAVE_FPS_COL_PO_PN_SELECTION).Locked = True
        ' A thin top border marks the start of the split row.
        SheetView.Rows(indexLigne).Border = BordureFineTop
    End Sub
#End Region

#Region "FONCTIONS D'ANALYSE DE LIGNES"

    ''' <summary>
    ''' In the object model, a main line is one with no parent rank (RangParent = 0).
    ''' </summary>
    Private Function LignePrincipale(ByRef ligne As CLignePO) As Boolean
        Return (ligne.RangParent = 0)
    End Function
    ''' <summary>
    ''' Spread counterpart of the overload above: the row is main when its parent-id cell is empty.
    ''' </summary>
    Private Function LignePrincipale(ByVal indexLigneSpread As Integer, _
                                     ByRef SheetView As FarPoint.Win.Spread.SheetView) As Boolean
        Return (SheetView.Cells(indexLigneSpread, SAVE_FPS_COL_PO_PN_IDLIGNEPARENT).Value = Nothing)
    End Function

    ''' <summary>
    ''' A component line has a non-zero kit-parent rank.
    ''' </summary>
    Private Function LigneComposant(ByRef ligne As CLignePO) As Boolean
        Return (ligne.RangKitParent <> 0)
    End Function

    ''' Date : Lundi 03 Novembre 2014
    ''' Sujet : Retourne true si la ligne est un split 
    ''' <param name="indexLigneSpread">Index de la ligne dans le spread</param>
    ''' <param name="SheetView">Onglet dans lequel on intervient</param>
    Private Function LigneSplit(ByVal indexLigneSpread As Integer, _
                                ByRef SheetView As SheetView) As Boolean
        ' Split rows are recognised by an empty PN cell, so any row whose PN is cleared reads as a
        ' split.
        Return (SheetView.Cells(indexLigneSpread, SAVE_FPS_COL_PO_PN_PN).Value = Nothing)
    End Function

    ''' Date : Lundi 24 Novembre 2014
    ''' Sujet : Retourne true si la ligne est un Groupe 
    ''' <param name="indexLigneSpread">Index de la ligne dans le spread</param>
    ''' <param name="SheetView">Onglet dans lequel on intervient</param>
    Private Function LigneGroupe(ByVal indexLigneSpread As Integer, _
                                 ByRef SheetView As SheetView) As Boolean
        ' Group rows are flagged by -1 in the index column.
        Return (SheetView.Cells(indexLigneSpread, SAVE_FPS_COL_PO_PN_INDEX).Value = -1)
    End Function

#Region "LIB2048"
    ''' Date : Mardi 30 Decembre 2014
    ''' Sujet : Fonction permettant de savoir si une ligne dans la classe CPO est une interchange
    Private Function LigneInterchange(ByVal ligne As CLignePO) As Boolean
        ' Exact negation of LignePrincipale(CLignePO): any line with a parent rank counts as an
        ' interchange.
        Return Not (ligne.RangParent = 0)
    End Function

    ''' Date : Jeudi 06 Novembre 2014
    ''' Sujet : Retourne true si la ligne est un Interchange 
    ''' <param name="indexLigneSpread">Index de la ligne dans le spread</param>
    ''' <param name="SheetView">Onglet dans lequel on intervient</param>
    Private Function LigneInterchange(ByVal indexLigneSpread As Integer, _
                                      ByRef SheetView As FarPoint.Win.Spread.SheetView) As Boolean
        ' Exact negation of the spread overload of LignePrincipale, using the same parent-id
        ' column.
        Return (SheetView.Cells(indexLigneSpread, SAVE_FPS_COL_PO_PN_IDLIGNEPARENT).Value <> Nothing)
    End Function
#End Region
    ''' Description : Valider si la ligne est un interchangeable 
    ''' Date : Decembre 2014
    Private Function LigneInterchangeComposant(ByVal indexLigne As Integer) As Boolean
        ' Finds the parent by scanning GeneralPO.Lignes for the line whose Rang equals this line's
        ' RangParent. The line qualifies when it has a parent and that parent is a kit component.
        ' For a main line (RangParent = 0), AndAlso stops before the parent found by the scan is
        ' read.
        Dim indexLigneParent As Integer
        For indexLigneParent = 0 To GeneralPO.Lignes.GetUpperBound(0)
            If GeneralPO.Lignes(indexLigneParent).Rang = GeneralPO.Lignes(indexLigne).RangParent Then Exit For
        Next
        Return Not (GeneralPO.Lignes(indexLigne).RangParent = 0) AndAlso Not (GeneralPO.Lignes(indexLigneParent).RangKitParent = 0)
    End Function

#End Region

#Region "FONCTIONS DE GESTION DES ONGLETS"

    ''' <summary>
    ''' Searches sheets from index 1 onward, so sheet 0 is never matched. It returns the index of
    ''' the first sheet with that name, or -1. Example: sheets "A", "B", "C" and Nom "C" give 2,
    ''' while a name held only by sheet 0 gives -1.
    ''' </summary>
    Private Function OngletExiste(ByVal Nom As String) As Integer
        Dim indexSheet As Integer
        Dim bouclerechercheonglet As Boolean

        If FPS_PO.Sheets.Count > 1 Then
            For indexSheet = 1 To FPS_PO.Sheets.Count - 1
                If FPS_PO.Sheets(indexSheet).SheetName = Nom Then
                    bouclerechercheonglet = True
                    Exit For
                End If
            Next
        End If

        ' When the loop ends without a match, indexSheet equals Sheets.Count, so it is replaced by
        ' -1. With a single sheet the loop never runs and the result is also -1.
        If Not bouclerechercheonglet Then indexSheet = -1
        Return indexSheet
    End Function

    ''' Date : Mardi 23 Décembre 2014
    ''' Sujet : Fonction permettant d'ajouter de nouvelles lignes dans le spread pour afficher les caractéristiques
    ''' <param name="indexLigne">Index de la ligne</param>
    Private Sub AjouteColonnesCaracteristiques(ByVal indexLigne As Integer)

        ' Adds a spread column for each characteristic of the line whose IDCaracteristique is not
        ' yet in TabCaracteristiques. First every saved column index at or after the
        ' characteristic block is shifted, then the columns are inserted and configured. A line
        ' with no characteristics, or only known ones, changes nothing.
        If Not GeneralPO.Lignes(indexLigne).Caracteristiques Is Nothing Then
            Dim TabIndexCaracteristiquesAajouter As New ArrayList
            Dim NombreCaracteristiquesAajouter As Integer
            Dim indexCaracteristiqueLigne As Integer
            Dim ExisteDeja As Boolean
            Dim indexAbsoluColonne As Integer
            Dim indexCaracteristique As Integer

            ' TabIndexCaracteristiquesAajouter stores positions in the line's Caracteristiques
            ' array, not characteristic IDs.
            For indexCaracteristiqueLigne = 0 To GeneralPO.Lignes(indexLigne).Caracteristiques.GetUpperBound(0)
                ExisteDeja = False
                For indexCaracteristique = 0 To TabCaracteristiques.Count - 1
                    If DirectCast(TabCaracteristiques(indexCaracteristique), CCharacteristic).IDCaracteristique = GeneralPO.Lignes(indexLigne).Caracteristiques(indexCaracteristiqueLigne).Caracteristique.IDCaracteristique Then
                        ExisteDeja = True
                        Exit For
                    End If
                Next
                If Not ExisteDeja Then TabIndexCaracteristiquesAajouter.Add(indexCaracteristiqueLigne)
            Next

            NombreCaracteristiquesAajouter = TabIndexCaracteristiquesAajouter.Count

            If NombreCaracteristiquesAajouter > 0 Then
                ' Every column index at or after the start of the characteristic block moves right
                ' by the number of new columns. Example: the block starts at 10, PN is at 5 and
                ' QTY at 12, and 2 columns are added: PN stays 5 and QTY becomes 14. Because the
                ' test is <=, a column at the block start also moves.
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= SAVE_FPS_COL_PO_PN_SELECTION Then SAVE_FPS_COL_PO_PN_SELECTION += NombreCaracteristiquesAajouter
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= SAVE_FPS_COL_PO_PN_PN Then SAVE_FPS_COL_PO_PN_PN += NombreCaracteristiquesAajouter
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= SAVE_FPS_COL_PO_PN_DESCRIPTION Then SAVE_FPS_COL_PO_PN_DESCRIPTION += NombreCaracteristiquesAajouter
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= SAVE_FPS_COL_PO_PN_TYPEALTERNATE Then SAVE_FPS_COL_PO_PN_TYPEALTERNATE += NombreCaracteristiquesAajouter
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= SAVE_FPS_COL_PO_PN_COND Then SAVE_FPS_COL_PO_PN_COND += NombreCaracteristiquesAajouter
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= SAVE_FPS_COL_PO_PN_UOM Then SAVE_FPS_COL_PO_PN_UOM += NombreCaracteristiquesAajouter
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= SAVE_FPS_COL_PO_PN_QTY Then SAVE_FPS_COL_PO_PN_QTY += NombreCaracteristiquesAajouter
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= SAVE_FPS_COL_PO_PN_STOCKUOM Then SAVE_FPS_COL_PO_PN_STOCKUOM += NombreCaracteristiquesAajouter
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= SAVE_FPS_COL_PO_PN_STORERECE Then SAVE_FPS_COL_PO_PN_STORERECE += NombreCaracteristiquesAajouter
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= SAVE_FPS_COL_PO_PN_UNITPRICE Then SAVE_FPS_COL_PO_PN_UNITPRICE += NombreCaracteristiquesAajouter
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= SAVE_FPS_COL_PO_PN_CURRENCY Then SAVE_FPS_COL_PO_PN_CURRENCY += NombreCaracteristiquesAajouter
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= SAVE_FPS_COL_PO_PN_VENDOR Then SAVE_FPS_COL_PO_PN_VENDOR += NombreCaracteristiquesAajouter
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= SAVE_FPS_COL_PO_PN_MOQ Then SAVE_FPS_COL_PO_PN_MOQ += NombreCaracteristiquesAajouter
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= SAVE_FPS_COL_PO_PN_MOV Then SAVE_FPS_COL_PO_PN_MOV += NombreCaracteristiquesAajouter
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= SAVE_FPS_COL_PO_PN_MLV Then SAVE_FPS_COL_PO_PN_MLV += NombreCaracteristiquesAajouter
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= SAVE_FPS_COL_PO_PN_MIN Then SAVE_FPS_COL_PO_PN_MIN += NombreCaracteristiquesAajouter
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= SAVE_FPS_COL_PO_PN_MAX Then SAVE_FPS_COL_PO_PN_MAX += NombreCaracteristiquesAajouter
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= SAVE_FPS_COL_PO_PN_LEADTIME Then SAVE_FPS_COL_PO_PN_LEADTIME += NombreCaracteristiquesAajouter
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= SAVE_FPS_COL_PO_PN_LEADTIMEUNIT Then SAVE_FPS_COL_PO_PN_LEADTIMEUNIT += NombreCaracteristiquesAajouter
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= SAVE_FPS_COL_PO_PN_LEADTIMEDATE Then SAVE_FPS_COL_PO_PN_LEADTIMEDATE += NombreCaracteristiquesAajouter
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= SAVE_FPS_COL_PO_PN_TIERSDEST Then SAVE_FPS_COL_PO_PN_TIERSDEST += NombreCaracteristiquesAajouter
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= SAVE_FPS_COL_PO_PN_REQNUMBER Then SAVE_FPS_COL_PO_PN_REQNUMBER += NombreCaracteristiquesAajouter
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= SAVE_FPS_COL_PO_PN_PRIORITY Then SAVE_FPS_COL_PO_PN_PRIORITY += NombreCaracteristiquesAajouter
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= SAVE_FPS_COL_PO_PN_RFQNUMBER Then SAVE_FPS_COL_PO_PN_RFQNUMBER += NombreCaracteristiquesAajouter
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= SAVE_FPS_COL_PO_PN_COSTS Then SAVE_FPS_COL_PO_PN_COSTS += NombreCaracteristiquesAajouter
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= SAVE_FPS_COL_PO_PN_COSTS_CURRENCY Then SAVE_FPS_COL_PO_PN_COSTS_CURRENCY += NombreCaracteristiquesAajouter
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= SAVE_FPS_COL_PO_PN_COSTS_BUTTON Then SAVE_FPS_COL_PO_PN_COSTS_BUTTON += NombreCaracteristiquesAajouter
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= SAVE_FPS_COL_PO_PN_CERTIFICATION Then SAVE_FPS_COL_PO_PN_CERTIFICATION += NombreCaracteristiquesAajouter
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= SAVE_FPS_COL_PO_PN_CERTIFICATION_BUTTON Then SAVE_FPS_COL_PO_PN_CERTIFICATION_BUTTON += NombreCaracteristiquesAajouter
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= SAVE_FPS_COL_PO_PN_INCOTERM Then SAVE_FPS_COL_PO_PN_INCOTERM += NombreCaracteristiquesAajouter

                ' New columns go after the existing characteristic columns. Example: start 10, 3
                ' existing and 2 new gives insertion at 13 and 14. Sheet 1 is skipped here and in
                ' the configuration loop below, so both loops treat the same sheets.
                For indexSheetView As Integer = 0 To FPS_PO.Sheets.Count - 1
                    If Not indexSheetView = 1 Then
                        FPS_PO.Sheets(indexSheetView).Columns.Add(SAVE_FPS_COL_PO_PN_CHARACTERISTIC + FPS_COL_PO_PN_NBCHARACTERISTIC, NombreCaracteristiquesAajouter)
                    End If
                Next

                Dim indexCaracteristiquesAajouter As Integer
                Dim comboboxCaracteristique As CSpreadCombo
                Dim idCaracteristique As Integer

                For indexCaracteristiquesAajouter = 0 To TabIndexCaracteristiquesAajouter.Count - 1
                    ' Despite its name, this holds the position inside the line's Caracteristiques
                    ' array taken from the list built above.
                    idCaracteristique = CInt(TabIndexCaracteristiquesAajouter.Item(indexCaracteristiquesAajouter))
                    comboboxCaracteristique = Nothing

                    ' A list characteristic gets a combo built from its values (ID and label).
                    ' Otherwise the column falls back to a text cell below.
                    If GeneralPO.Lignes(indexLigne).Caracteristiques(idCaracteristique).Caracteristique.Liste Then
                        Dim tabCombo(GeneralPO.Lignes(indexLigne).Caracteristiques(idCaracteristique).Caracteristique.Valeurs.GetUpperBound(0)) As Module1.ComboItem
                        For indexComboCaracteristique As Integer = 0 To GeneralPO.Lignes(indexLigne).Caracteristiques(idCaracteristique).Caracteristique.Valeurs.GetUpperBound(0)
                            tabCombo(indexComboCaracteristique) = New Module1.ComboItem
                            tabCombo(indexComboCaracteristique).m_ID = GeneralPO.Lignes(indexLigne).Caracteristiques(idCaracteristique).Caracteristique.Valeurs(indexComboCaracteristique).IDValeur
                            tabCombo(indexComboCaracteristique).m_Libelle = GeneralPO.Lignes(indexLigne).Caracteristiques(idCaracteristique).Caracteristique.Valeurs(indexComboCaracteristique).Libelle
                        Next

                        comboboxCaracteristique = New CSpreadCombo(tabCombo, -1)
                    End If

                    ' The target column comes from TabCaracteristiques.Count before the Add
                    ' further down, so each pass lands on the next inserted column. Example: start
                    ' 10 with 3 known characteristics gives 13 first, then 14 after the Add.
                    indexAbsoluColonne = SAVE_FPS_COL_PO_PN_CHARACTERISTIC + TabCaracteristiques.Count

                    For indexSheetView As Integer = 0 To FPS_PO.Sheets.Count - 1
                        If Not indexSheetView = 1 Then
                            FPS_PO.Sheets(indexSheetView).Columns(indexAbsoluColonne).Width = Constantes.FPS_COLWIDTH_CHARACTERISTIC
                            FPS_PO.Sheets(indexSheetView).Columns(indexAbsoluColonne).Label = GeneralPO.Lignes(indexLigne).Caracteristiques(idCaracteristique).Caracteristique.Caracteristique
                            ' The column is visible only if the constant allows it and the PN
                            ' header cell's Tag marks the group as open.
                            FPS_PO.Sheets(indexSheetView).Columns(indexAbsoluColonne).Visible = Constantes.FPS_COL_PO_PN_CHARACTERISTIC_VISIBLE AndAlso FPS_PO.Sheets(indexSheetView).ColumnHeader.Cells(0, SAVE_FPS_COL_PO_PN_PN).Tag = Module1.EtatColonne.Ouvert
                            FPS_PO.Sheets(indexSheetView).Columns(indexAbsoluColonne).HorizontalAlignment = CellHorizontalAlignment.Right
                            FPS_PO.Sheets(indexSheetView).Columns(indexAbsoluColonne).Locked = True

                            If Not comboboxCaracteristique Is Nothing Then
                                FPS_PO.Sheets(indexSheetView).Columns(indexAbsoluColonne).CellType = comboboxCaracteristique
                            Else
                                FPS_PO.Sheets(indexSheetView).Columns(indexAbsoluColonne).CellType = New TextCellType
                            End If

                            ' The PN header spans the characteristic columns. When the new column
                            ' lies past the span's end, the span grows by one. Example: PN at 5
                            ' with span 8 covers 5 to 12, so column 13 makes the span 9.
                            If indexAbsoluColonne > SAVE_FPS_COL_PO_PN_PN + FPS_PO.Sheets(indexSheetView).ColumnHeader.Cells(0, SAVE_FPS_COL_PO_PN_PN).ColumnSpan - 1 Then
                                With FPS_PO.Sheets(indexSheetView).ColumnHeader.Cells(0, SAVE_FPS_COL_PO_PN_PN)
                                    .ColumnSpan += 1
                                End With
                            End If

                        End If
                    Next

                    ' Appending only after configuring the column keeps the indexAbsoluColonne
                    ' calculation above in step for the next pass.
                    TabCaracteristiques.Add(GeneralPO.Lignes(indexLigne).Caracteristiques(CInt(TabIndexCaracteristiquesAajouter(indexCaracteristiquesAajouter))).Caracteristique)
                Next

                ' The count is raised once at the end because the insertion position above used
                ' the old count.
                FPS_COL_PO_PN_NBCHARACTERISTIC += NombreCaracteristiquesAajouter
            End If
        End If
    End Sub

#End Region

#Region "FONCTIONS DEDIEES AU CALCUL DES QUANTITES"

    ''' Date : Mercredi 19 Novembre 2014
    ''' Sujet : Procédure permettant de modifier la quantite total
    ''' <param name="Qte"> Quantite a modifier </param>
    ''' <param name="indexLigne"> Index de la ligne a modifier </param>
    ''' <param name="indexSheetView">Index du Split</param>
    Private Sub ModifierQteTotale(ByVal Qte As Integer, ByVal indexLigne As Integer, ByVal indexSheetView As Integer)
        ' Only acts on split rows. It walks up to the nearest non-split row and adds Qte divided
        ' by that row's reference unit conversion to its quantity. Example: Qte 12 with conversion
        ' 4 adds 3. A conversion of 0 skips the update, avoiding a division by zero. Non-split
        ' rows are left unchanged.
        ChargementEnCours = True
        If LigneSplit(indexLigne, FPS_PO.Sheets(indexSheetView)) Then
            While LigneSplit(indexLigne, FPS_PO.Sheets(indexSheetView))
                indexLigne -= 1
            End While
            If FPS_PO.Sheets(indexSheetView).Cells(indexLigne, SAVE_FPS_COL_PO_PN_CONVUOMREF).Value <> 0 Then
                'conversion
                FPS_PO.Sheets(indexSheetView).Cells(indexLigne, SAVE_FPS_COL_PO_PN_QTY).Value += (Qte / FPS_PO.Sheets(indexSheetView).Cells(indexLigne, SAVE_FPS_COL_PO_PN_CONVUOMREF).Value)
            End If
        End If
        ChargementEnCours = False
    End Sub
#End Region

#Region "FONCTIONS DE LA MISE A JOUR DE LA BDD"

    ''' <summary>Enregistrement de la commande dans la BDD</summary>
    Public Function EnregistrePO(ByVal EnregistrementProvisoire As Boolean) As Boolean
        ' Raises the loading flag and shows the wait state, which are cleared again before
        ' returning. Returns False when required fields or PO validation fail, or when the save
        ' fails.
        ChargementEnCours = True
        DebutAttente()

        Dim PoAEnregistrer As Boolean = True

        If VerifChampsObligatoires() AndAlso ValidatePO() Then
            ' Tabs from index 1 hold a CTabPO as their first control. Those reporting changes
            ' write their edits into their class before the save, so the web service receives
            ' current data. Tab 0 is not visited.
            If TAB_PO.TabPages.Count > 1 Then
                For indexTabPO As Integer = 1 To TAB_PO.TabPages.Count - 1
                    If DirectCast(TAB_PO.TabPages.Item(indexTabPO).Controls(0), CTabPO).GetSetChangementPO Then DirectCast(TAB_PO.TabPages.Item(indexTabPO).Controls(0), CTabPO).MiseAJourClassePO()
                Next
            End If

            ' The Then branch is empty; only a failed save changes the result.
            If EnregistreCommande(PO) Then
            Else
                PoAEnregistrer = False
            End If
        Else
            PoAEnregistrer = False
        End If

        FinAttente(False)
        ChargementEnCours = False
        Return PoAEnregistrer
    End Function

    ''' <summary>Mise à jour de la commande dans la BDD</summary>
    Private Function EnregistreCommande(ByVal PO() As TalvoVia.CPO) As Boolean
        ' Sends the whole PO array (the parameter shadows the field of the same name) with the
        ' current user's ID. The returned new IDs are stored on the parent window, and the parent
        ' form's DialogResult is set to Yes. A SOAP fault or any other exception shows an error
        ' dialog with the message and stack trace, and the function returns False.
        Dim IDPONouvelles() As Integer

        Dim valRet As Boolean = True

        Try
            IDPONouvelles = webPO.enregistreTabPO(PO, User.IDUser)
            Me.FenetreParent.IDNouvellesPO = IDPONouvelles

            Me.ParentForm.DialogResult = Windows.Forms.DialogResult.Yes
        Catch se As SoapException
            Dim FRMErreur As New FRM_Erreur(ressource.GetString("Error_SavingPO"), se.Message & ControlChars.Cr & se.StackTrace, ressource.GetString("Title_PO"), FRM_Erreur.MessageErreurIcone.Error)
            FRMErreur.ShowDialog()
            FRMErreur.Dispose()
            valRet = False
        Catch ex As Exception
            Dim FRMErreur As New FRM_Erreur(ressource.GetString("Error_SavingPO"), ex.Message & ControlChars.Cr & ex.StackTrace, ressource.GetString("Title_PO"), FRM_Erreur.MessageErreurIcone.Error)
            FRMErreur.ShowDialog()
            FRMErreur.Dispose()
            valRet = False
        End Try

        Return valRet
    End Function

#End Region

    ''' <summary>
    ''' Builds newline-separated part numbers from every row in every selected range and puts them
    ''' on the clipboard. The text is kept after the application exits.
    ''' </summary>
    Private Sub CTXMNU_PO_PNCOPY_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_PO_PNCOPY.Click
        Dim TexteCopie As String = ""

        For indexSelectedSheet As Integer = 0 To FPS_PO.ActiveSheet.GetSelections.Length - 1
            For i As Integer = FPS_PO.ActiveSheet.GetSelection(indexSelectedSheet).Row To FPS_PO.ActiveSheet.GetSelection(indexSelectedSheet).Row + FPS_PO.ActiveSheet.GetSelection(indexSelectedSheet).RowCount - 1
                Dim LigneDeGroupe As Boolean = LigneGroupe(i, FPS_PO.ActiveSheet)

                ' The condition reduces to "group row or non-split row", so split rows are the
                ' only ones left out.
                If LigneDeGroupe OrElse (Not LigneDeGroupe And Not LigneSplit(i, FPS_PO.ActiveSheet)) Then
                    Dim Pn As String = CStr(FPS_PO.ActiveSheet.Cells(i, SAVE_FPS_COL_PO_PN_PN).Value)
                    ' Leading spaces are removed from the PN before it is copied.
                    Pn = Pn.TrimStart(CChar(" "))
                    If TexteCopie <> "" Then TexteCopie = TexteCopie & ControlChars.NewLine
                    TexteCopie = TexteCopie & Pn
                End If
            Next
        Next

        ' If no row qualified, the clipboard is left untouched.
        If TexteCopie <> "" Then Clipboard.SetDataObject(TexteCopie, True)
    End Sub

#Region "PROPRIETES"

    ''' <summary>
    ''' Exposes the opening mode as an Integer. The setter casts any integer to the ModeOuverture
    ''' enumeration without checking its range.
    ''' </summary>
    Public Property Mode() As Integer
        Get
            Return CInt(ModeOuverture)
        End Get
        Set(ByVal value As Integer)
            ModeOuverture = CType(value, SPM_Core.Module1.ModeOuverture)
        End Set
    End Property

    ''' <summary>
    ''' EnregistreCommande hands the new order IDs to this window.
    ''' </summary>
    Public Property FenetreParent() As FRM_PO
        Get
            Return FenParent
        End Get
        Set(ByVal value As FRM_PO)
            FenParent = value
        End Set
    End Property

#End Region

#Region "DELEGUE"

#Region "IndexLigneSpreadChanged"
    ''' <summary>
    ''' Signature for listeners that receive a spread row index and a row count.
    ''' </summary>
    Public Delegate Sub IndexLigneSpreadChangedEventHandler(ByVal indexLigneSpread As Integer, ByVal NbLignes As Integer)

#End Region

#Region "Liste de validités"
    Public Delegate Sub SelectedIndexPOChangedEventHandler()

#End Region

#Region "SITE CHANGED"
    ''' <summary>
    ''' Signature for listeners told of a site change, given as an integer.
    ''' </summary>
    Public Delegate Sub SiteChangedEventHandler(ByVal Site As Integer)

#End Region

#Region "FERMER FORMULAIRE POINFOS"
    ''' <summary>
    ''' Signature for listeners receiving the ID of a removed PN.
    ''' </summary>
    Public Delegate Sub FermerFRMPOInfosEventHandler(ByVal IDPNSupprime As Integer)

#End Region

#End Region


    ''' <summary>
    ''' Fields, colour and context menus of the window in its opening mode.
    ''' </summary>
    Private Sub InitModeOuverture()
        ' Reads ModeOuverture when called, so Mode must be set beforehand for it to take effect.
        AppliqueModeOuverture(Me, ModeOuverture)
    End Sub


    ''' <summary>
    ''' The context menus as the user's rights on this kind of document allow.
    ''' </summary>
    Private Sub InitMenus()
        AppliqueDroitsMenus(Me, eCategories.Category_PO)
    End Sub


    Private Sub AfficheIcones()
        ' Adds the window's icons through MenuExtender1 using a shared helper.
        AjouteIconesFenetre(Me, MenuExtender1)
    End Sub

End Class
