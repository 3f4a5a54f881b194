Imports SPM_Core.Module1
Imports TalvoVia.Module1
Imports TalvoVia

Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Partial Public Class CTabPO
    Inherits System.Windows.Forms.UserControl

#Region "Membres"

#End Region

#Region "Evènements"

    '2.1.0

#End Region
#Region "Fonctions show"

    ''' <summary>Ajoute une icone dans le header accompagnée d'un texte pour expliquer la nature du problème (warning)</summary>
    ''' <param name="NoteString"></param>
    ''' <param name="i"></param>
    ''' <param name="j"></param>
    ''' <remarks></remarks>
    Public Sub AddIcon(ByVal NoteString As String, ByVal i As Integer, Optional ByVal j As Integer = 0)
        Dim WarningType As New GeneralCellType
        WarningType.BackgroundImage = New FarPoint.Win.Picture(Module1.images.GetObject("Warning"))
        WarningType.BackgroundImage.AlignHorz = FarPoint.Win.HorizontalAlignment.Center
        ' Column 1 of the row header holds the warning icon, and the text is shown as the cell
        ' note. j defaults to the first row.
        FPS_PO.Sheets(i).RowHeader.Cells(j, 1).CellType = WarningType
        FPS_PO.Sheets(i).RowHeader.Cells(j, 1).Note = NoteString
        ' The column is made visible here but never hidden again by this method.
        FPS_PO.Sheets(i).RowHeader.Columns(1).Visible = True
    End Sub

    ''' <summary>Vérifie la PO</summary>
    ''' <returns>True si la PO est bien valide</returns>
    ''' <remarks></remarks>
    Public Function ValidatePO() As Boolean
        ' Starts True, so a PO whose status ID is 30 or less skips every check below and is
        ' returned as valid.
        Dim retour As Boolean = True

        'Si la PO n'est peut sauvegardée dans les états 'soumis à approbation' ou '...balance positive','End' ou 'classé',
        '   alors elle est persistante et on passe pas par la procédure qui suit.
        If PO.InfosStatut.IDStatut > TalvoVia.Statut.PO.EnCours Then

            'Initialisation des variables locales
            Dim BooleanPNSelectionnee As Boolean = False
            Dim BooleanPNTypeOK As Boolean = False
            Dim BooleanAnalyseLigne As Boolean
            Dim BooleanPNQuantiteOK As Boolean = False

            'Variables en cas d'erreur ou non d'un champs obligatoire
            Dim ChampsObligatoires As String
            Dim ChampsErronnes As String

            'Formatages relatifs aux numéros de lignes problémathiques
            Dim HeaderString As String
            Dim messageAfficheErrorInvalidData As String
            Dim WarningType As GeneralCellType

            Dim IndexLignePO As Integer

            For i = 0 To FPS_PO.Sheets.Count - 1

                ' Both flags are reset per sheet, so each sheet's header column reflects its own
                ' rows only. BooleanPNSelectionnee spans all sheets.
                BooleanAnalyseLigne = True
                BooleanPNQuantiteOK = False

                ' The sheet at index 1 is left out of every check.
                If i <> 1 Then
                    For j = 0 To FPS_PO.Sheets(i).RowCount - 1

                        'Si la ligne est selectionnée
                        If CBool(FPS_PO.Sheets(i).Cells(j, SAVE_FPS_COL_PO_PN_SELECTION).Value) = True Then

                            BooleanPNSelectionnee = True

                            ChampsObligatoires = ""
                            ChampsErronnes = ""

                            'Dans le cas du split, test des champs Qty et Warehouse
                            If LigneGroupe(j, FPS_PO.Sheets(i)) Then

                                ' A selected group row is not checked itself. Its split rows below
                                ' are checked instead, whatever their own selection cell holds.
                                j += 1
                                Do While LigneSplit(j, FPS_PO.Sheets(i))

                                    'Initialisation des booleens des rangées du SPLIT
                                    IndexLignePO = CInt(FPS_PO.Sheets(i).Cells(j, SAVE_FPS_COL_PO_PN_INDEX).Value)
                                    ChampsObligatoires = ""
                                    ChampsErronnes = ""

                                    'Test si la valeur de 'UOM' est dans la liste de combo
                                    If PO.Lignes(IndexLignePO).IDUOM = 0 Then
                                        If Not ChampsObligatoires = "" Then ChampsObligatoires &= ", "
                                        ChampsObligatoires &= module1.ressource.GetString("Header_UOM")
                                        BooleanAnalyseLigne = False
                                    End If

                                    'Test si la valeur de 'Qty' est > 0
                                    If PO.Lignes(IndexLignePO).Qte = 0 OrElse PO.Lignes(IndexLignePO).Qte < 0 Then
                                        If Not ChampsObligatoires = "" Then ChampsObligatoires &= ", "
                                        ChampsObligatoires &= module1.ressource.GetString("Header_Qty")
                                        BooleanAnalyseLigne = False
                                    End If

                                    'Test si la valeur de 'Warehouse Rception' est dans la liste de combo
                                    If PO.Lignes(IndexLignePO).IDDepotReception = Nothing Then
                                        If Not ChampsObligatoires = "" Then ChampsObligatoires &= ", "
                                        ChampsObligatoires &= module1.ressource.GetString("Header_ReceivingStore")
                                        BooleanAnalyseLigne = False
                                    End If

                                    'Test si la valeur de 'Sale Price' est dans la liste de combo
                                    If PO.Lignes(IndexLignePO).PrixUnitaire <= 0 OrElse PO.Lignes(IndexLignePO).PrixUnitaire = 0 Then
                                        If Not ChampsObligatoires = "" Then ChampsObligatoires &= ", "
                                        ChampsObligatoires &= module1.ressource.GetString("Header_SalePrice")
                                        BooleanAnalyseLigne = False
                                    End If

                                    'Formatage du message qui va apparaitre en tooltip sur l'icone d'erreur
                                    HeaderString = ""

                                    If Not ChampsObligatoires = "" Then
                                        If Not HeaderString = "" Then HeaderString &= vbCrLf & vbCrLf
                                        HeaderString &= module1.ressource.GetString("Various_FieldCompulsory") & " : " & ChampsObligatoires
                                    End If
                                    If Not ChampsErronnes = "" Then
                                        If Not HeaderString = "" Then HeaderString &= vbCrLf & vbCrLf
                                        HeaderString &= module1.ressource.GetString("Various_InvalidField") & " : " & ChampsErronnes
                                    End If

                                    'Ajout de l'icone warning dans le header
                                    If Not HeaderString = "" Then
                                        WarningType = New GeneralCellType
                                        WarningType.BackgroundImage = New FarPoint.Win.Picture(Module1.images.GetObject("Warning"))
                                        WarningType.BackgroundImage.AlignHorz = FarPoint.Win.HorizontalAlignment.Center
                                        FPS_PO.Sheets(i).RowHeader.Cells(j, 1).CellType = WarningType
                                        FPS_PO.Sheets(i).RowHeader.Cells(j, 1).Note = HeaderString
                                    Else
                                        ' A row with no message gets a plain cell type and an
                                        ' empty note, which clears an icon left by an earlier
                                        ' check.
                                        FPS_PO.Sheets(i).RowHeader.Cells(j, 1).CellType = New GeneralCellType
                                        FPS_PO.Sheets(i).RowHeader.Cells(j, 1).Note = ""
                                    End If

                                    If Not j = FPS_PO.Sheets(i).RowCount - 1 Then j += 1 Else Exit Do
                                Loop
                                ' The loop stops on the first row past the group, so step back one
                                ' row to let Next j land on it. When the sheet ends on a split
                                ' row, Exit Do leaves j on that row and nothing is undone.
                                If Not LigneSplit(j, FPS_PO.Sheets(i)) Then j -= 1
                            Else
                                'Initialisation des booleens des rangées du SPLIT
                                IndexLignePO = CInt(FPS_PO.Sheets(i).Cells(j, SAVE_FPS_COL_PO_PN_INDEX).Value)
                                ChampsObligatoires = ""
                                ChampsErronnes = ""

                                'Test si la valeur de 'UOM' est dans la liste de combo
                                If PO.Lignes(IndexLignePO).IDUOM = 0 Then
                                    If Not ChampsObligatoires = "" Then ChampsObligatoires &= ", "
                                    ChampsObligatoires &= module1.ressource.GetString("Header_UOM")
                                    BooleanAnalyseLigne = False
                                End If

                                'Test si la valeur de 'Qty' est > 0
                                If PO.Lignes(IndexLignePO).Qte = 0 OrElse PO.Lignes(IndexLignePO).Qte < 0 Then
                                    If Not ChampsObligatoires = "" Then ChampsObligatoires &= ", "
                                    ChampsObligatoires &= module1.ressource.GetString("Header_Qty")
                                    BooleanAnalyseLigne = False
                                End If

                                'Test si la valeur de 'Warehouse Rception' est dans la liste de combo
                                If PO.Lignes(IndexLignePO).IDDepotReception = Nothing Then
                                    If Not ChampsObligatoires = "" Then ChampsObligatoires &= ", "
                                    ChampsObligatoires &= module1.ressource.GetString("Header_ReceivingStore")
                                    BooleanAnalyseLigne = False
                                End If

                                'Test si la valeur de 'Sale Price' est dans la liste de combo
                                If PO.Lignes(IndexLignePO).PrixUnitaire <= 0 OrElse PO.Lignes(IndexLignePO).PrixUnitaire = 0 Then
                                    If Not ChampsObligatoires = "" Then ChampsObligatoires &= ", "
                                    ChampsObligatoires &= module1.ressource.GetString("Header_SalePrice")
                                    BooleanAnalyseLigne = False
                                End If

                                'Test si la quantité respecte le MOQ
                                If PO.Lignes(IndexLignePO).MOQ > PO.Lignes(IndexLignePO).Qte Then
                                    If Not ChampsErronnes = "" Then ChampsErronnes &= ", "
                                    ChampsErronnes &= module1.ressource.GetString("Error_MOQNotRespected")
                                    ' This flag becomes True when the MOQ or MLV is not met. It
                                    ' only shows the warning column and never makes the check
                                    ' fail. Split rows get no MOQ or MLV test.
                                    BooleanPNQuantiteOK = True
                                End If

                                'Test si la quantité respecte le MLV
                                If PO.Lignes(IndexLignePO).MLV > PO.Lignes(IndexLignePO).Qte Then
                                    If Not ChampsErronnes = "" Then ChampsErronnes &= ", "
                                    ChampsErronnes &= module1.ressource.GetString("Error_MLVNotRespected")
                                    BooleanPNQuantiteOK = True
                                End If

                                'Formatage du message qui va apparaitre en tooltip sur l'icone d'erreur
                                messageAfficheErrorInvalidData = ""

                                If Not ChampsObligatoires = "" Then
                                    If Not messageAfficheErrorInvalidData = "" Then messageAfficheErrorInvalidData &= vbCrLf & vbCrLf
                                    messageAfficheErrorInvalidData &= module1.ressource.GetString("Various_FieldCompulsory") & " : " & ChampsObligatoires
                                End If
                                If Not ChampsErronnes = "" Then
                                    If Not messageAfficheErrorInvalidData = "" Then messageAfficheErrorInvalidData &= vbCrLf & vbCrLf
                                    messageAfficheErrorInvalidData &= module1.ressource.GetString("Various_InvalidField") & " : " & ChampsErronnes
                                End If

                                'Ajout de l'icone warning dans le header
                                If Not messageAfficheErrorInvalidData = "" Then
                                    WarningType = New GeneralCellType
                                    WarningType.BackgroundImage = New FarPoint.Win.Picture(Module1.images.GetObject("Warning"))
                                    WarningType.BackgroundImage.AlignHorz = FarPoint.Win.HorizontalAlignment.Center
                                    FPS_PO.Sheets(i).RowHeader.Cells(j, 1).CellType = WarningType
                                    FPS_PO.Sheets(i).RowHeader.Cells(j, 1).Note = messageAfficheErrorInvalidData
                                Else
                                    FPS_PO.Sheets(i).RowHeader.Cells(j, 1).CellType = New GeneralCellType
                                    FPS_PO.Sheets(i).RowHeader.Cells(j, 1).Note = ""
                                End If
                            End If
                        End If
                    Next j

                    ' Not binds tighter than Or, so the column shows when a compulsory field is
                    ' missing or a MOQ/MLV warning exists.
                    FPS_PO.Sheets(i).RowHeader.Columns(1).Visible = Not BooleanAnalyseLigne Or BooleanPNQuantiteOK

                    If BooleanAnalyseLigne = False Then retour = False
                End If
            Next i

            If BooleanPNSelectionnee = False Then
                retour = False
                MessageBox.Show(module1.ressource.GetString("Message_SelectOnePN"), Module1.ressource.GetString("Title_Requisition"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If

        ' Shown whenever validation fails. When no line was selected it follows the select-one
        ' message.
        If retour = False Then MessageBox.Show(module1.ressource.GetString("Message_CantBeSaved"), Module1.ressource.GetString("Title_Requisition"), MessageBoxButtons.OK, MessageBoxIcon.Information)

        Return retour

    End Function

    'Retourne la valeur de conversion de la Qte de la ligne indexLigne dans l'UOM IDUOM
    ' IDUOM est un identifiant à la classe de type fournisseur
    Private Function GetFacteurConvUOMRef(ByVal indexLignePO As Integer, ByVal IDUOM As Integer) As Decimal
        Dim retour As Decimal
        ' Returns 0 when IDUOM is not among the line's stock UOMs. An empty array skips the loop.
        For i As Integer = 0 To PO.Lignes(indexLignePO).StockUOM.GetUpperBound(0)
            If PO.Lignes(indexLignePO).StockUOM(i).IDUOM = IDUOM Then
                retour = PO.Lignes(indexLignePO).StockUOM(i).Valeur
                Exit For
            End If
        Next
        Return retour
    End Function

    Private Function IsUOMDiv(ByVal indexLignePO As Integer, ByVal IDUOM As Integer) As Boolean
        Dim retour As Boolean
        ' Returns False when IDUOM is not among the line's stock UOMs.
        For i As Integer = 0 To PO.Lignes(indexLignePO).StockUOM.GetUpperBound(0)
            If PO.Lignes(indexLignePO).StockUOM(i).IDUOM = IDUOM Then
                retour = PO.Lignes(indexLignePO).StockUOM(i).Divisible
                Exit For
            End If
        Next
        Return retour
    End Function

    ''' <summary>Calcul le montant total HT de la PO et l'affiche dans la case texte adéquate</summary>
    ''' <remarks></remarks>
    Private Sub CalculMontantTotalHT()

        Dim Total As Decimal = 0
        Dim i, j As Integer

        For i = 0 To FPS_PO_Sheet1.RowCount - 1
            'Si la ligne est selectionnée
            If FPS_PO_Sheet1.Cells(i, SAVE_FPS_COL_PO_PN_SELECTION).Value Then

                If LigneGroupe(i, FPS_PO_Sheet1) Then

                    'Cas du Groupe et Split
                    For j = i + 1 To FPS_PO_Sheet1.RowCount - 1
                        If Not LigneSplit(j, FPS_PO_Sheet1) Then Exit For

                        ' Each split row adds qty × unit price in its own currency, converted to
                        ' the currency chosen in CBX_CURRENCY. For example, 3 × 12.50 = 37.50
                        ' before conversion.
                        Total += Module1.ConversionDevise(CDec(FPS_PO_Sheet1.Cells(j, SAVE_FPS_COL_PO_PN_QTY).Value * FPS_PO_Sheet1.Cells(j, SAVE_FPS_COL_PO_PN_UNITPRICE).Value), _
                                            CInt(FPS_PO_Sheet1.Cells(j, SAVE_FPS_COL_PO_PN_IDCURRENCY).Value), CInt(CBX_CURRENCY.SelectedValue), TauxChange, True)
                    Next
                    ' The inner loop leaves j on the first non-split row, or on RowCount, so i = j
                    ' - 1 makes Next i resume there. The group row's own amount is never added.
                    i = j - 1
                Else 'Cas du Groupe
                    Total += Module1.ConversionDevise(CDec(FPS_PO_Sheet1.Cells(i, SAVE_FPS_COL_PO_PN_QTY).Value * FPS_PO_Sheet1.Cells(i, SAVE_FPS_COL_PO_PN_UNITPRICE).Value), _
                                           CInt(FPS_PO_Sheet1.Cells(i, SAVE_FPS_COL_PO_PN_IDCURRENCY).Value), CInt(CBX_CURRENCY.SelectedValue), TauxChange, True)
                End If
            End If
        Next i

        ' Only Sheet1 is summed. The format writes a space between thousands, which
        ' CalculMontantTotalTTC strips again. TTC is recalculated here so it always follows HT.
        TBX_TOTAL_WT.Text = Format(Total, "# ##0.00")
        CalculMontantTotalTTC()

    End Sub

    ''' <summary>Calcul le montant total TTC de la PO et l'affiche dans la case texte adéquate</summary>
    ''' <remarks></remarks>
    Private Sub CalculMontantTotalTTC()

        'Calcul du Montant TTC uniquement si la valeur du Montant HT et de la TVA sont correctes.
        If (TBX_TOTAL_WT.Text <> "" AndAlso Not CBX_VAT.SelectedIndex = 0) Then
            ' Grouping spaces are removed before parsing, and parsing follows the current culture.
            ' Example: 1 000.00 with VAT 20 gives 1000 × 1.20 = 1 200.00.
            TBX_TOTAL_IAT.Text = Format(CDbl(TBX_TOTAL_WT.Text.Replace(" ", "")) * (1 + CDbl(CBX_VAT.Text) / 100.0), "# ##0.00")
        Else
            ' VAT index 0 counts as no rate chosen, and HT may be blank, so TTC is left empty.
            TBX_TOTAL_IAT.Text = ""
        End If

    End Sub

    ''' <summary>Affiche les icones de certifications pour chaque Part Number au sein d'une PO</summary>
    ''' <param name="IndexSheetView">Index du sheetview</param>
    ''' <param name="IndexLigneSpread">Index de la ligne</param>
    ''' <remarks></remarks>
    Private Sub AfficheCertifications(ByVal IndexSheetView As Integer, ByVal IndexLigneSpread As Integer)
        Module1.afficheCertif(FPS_PO.Sheets(IndexSheetView).Cells(IndexLigneSpread, SAVE_FPS_COL_PO_PN_CERTIFICATION), PO.Lignes(CInt(FPS_PO.Sheets(IndexSheetView).Cells(IndexLigneSpread, SAVE_FPS_COL_PO_PN_INDEX).Value)).Certif)
    End Sub

#Region "Préférences Impression"

    ''' <summary>
    ''' Enregistre dans l'objet LignesPN les paramètres d'impression choisis par le client
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub EnregistrementParametresImpression()

        ' Rebuilt from scratch out of Sheet2, one entry per row. Zero rows gives an empty array.
        ReDim LignesPN(FPS_PO_Sheet2.RowCount - 1)
        For i As Integer = 0 To FPS_PO_Sheet2.RowCount - 1
            LignesPN(i) = New CDevisClient.InfoslignePN
            With LignesPN(i)
                .INDEXLIGNE = CInt(FPS_PO_Sheet2.Cells(i, Constantes.FPS_COL_PO_COMMENT_INDEXLIGNE).Value)
                .ImpressionCertification = CBool(FPS_PO_Sheet2.Cells(i, Constantes.FPS_COL_PO_COMMENT_PRINTCERTIF).Value)
                .ImpressionCharacteristic = CBool(FPS_PO_Sheet2.Cells(i, Constantes.FPS_COL_PO_COMMENT_PRINTCARACT).Value)
                .ImpressionEffectivity = CBool(FPS_PO_Sheet2.Cells(i, Constantes.FPS_COL_PO_COMMENT_PRINTEFFECTIVITY).Value)
                .ImpressionHazMaterial = CBool(FPS_PO_Sheet2.Cells(i, Constantes.FPS_COL_PO_COMMENT_PRINTHAZMATERIAL).Value)
                .ImpressionKit = CBool(FPS_PO_Sheet2.Cells(i, Constantes.FPS_COL_PO_COMMENT_PRINTKIT).Value)
                .ImpressionOtherData = CBool(FPS_PO_Sheet2.Cells(i, Constantes.FPS_COL_PO_COMMENT_PRINTOTHERDATA).Value)
                .ImpressionTypeAlternate = CBool(FPS_PO_Sheet2.Cells(i, Constantes.FPS_COL_PO_COMMENT_PRINTTYPEALTERNATE).Value)
            End With
        Next

    End Sub

    ''' <summary>
    ''' Permet d'afficher à l'écran les paramètres d'impression en se basant sur l'objet LignesPN
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AfficheParametresImpression()

        ' Nothing is written when no preferences were saved.
        If LignesPN.GetLength(0) > 0 Then
            For i As Integer = 0 To FPS_PO_Sheet2.RowCount - 1
                For j As Integer = 0 To LignesPN.GetLength(0) - 1
                    ' Matched on the stored line index, not on row position, so settings follow a
                    ' line if rows move. Rows with no match keep their current values.
                    If FPS_PO_Sheet2.Cells(i, Constantes.FPS_COL_PO_COMMENT_INDEXLIGNE).Value = LignesPN(j).INDEXLIGNE Then
                        FPS_PO_Sheet2.Cells(i, Constantes.FPS_COL_PO_COMMENT_PRINTCERTIF).Value = LignesPN(j).ImpressionCertification
                        FPS_PO_Sheet2.Cells(i, Constantes.FPS_COL_PO_COMMENT_PRINTCARACT).Value = LignesPN(j).ImpressionCharacteristic
                        FPS_PO_Sheet2.Cells(i, Constantes.FPS_COL_PO_COMMENT_PRINTEFFECTIVITY).Value = LignesPN(j).ImpressionEffectivity
                        FPS_PO_Sheet2.Cells(i, Constantes.FPS_COL_PO_COMMENT_PRINTHAZMATERIAL).Value = LignesPN(j).ImpressionHazMaterial
                        FPS_PO_Sheet2.Cells(i, Constantes.FPS_COL_PO_COMMENT_PRINTKIT).Value = LignesPN(j).ImpressionKit
                        FPS_PO_Sheet2.Cells(i, Constantes.FPS_COL_PO_COMMENT_PRINTOTHERDATA).Value = LignesPN(j).ImpressionOtherData
                        FPS_PO_Sheet2.Cells(i, Constantes.FPS_COL_PO_COMMENT_PRINTTYPEALTERNATE).Value = LignesPN(j).ImpressionTypeAlternate
                        Exit For
                    End If
                Next
            Next
        End If

    End Sub
#End Region

#End Region

#Region "Fonctions Private"

    '2.1.0
    Private Sub InitChampsObligatoires()
        TBX_NUMBER.BackColor = Constantes.K_COLOR_FORM_COMPULSORYFIELD
        TBX_VENDOR.BackColor = Constantes.K_COLOR_FORM_COMPULSORYFIELD
    End Sub

    ''' <summary>
    ''' Fonction déterminant si une ligne a été sélectionnée
    ''' </summary>
    ''' <returns>Resultat</returns>
    ''' <remarks></remarks>
    Private Function LigneSelect() As Boolean
        Dim resultat As Boolean
        For i As Integer = 0 To FPS_PO_Sheet1.RowCount - 1
            ' Any selected row on Sheet1 counts, split rows included.
            If FPS_PO_Sheet1.Cells(i, SAVE_FPS_COL_PO_PN_SELECTION).Value = True Then
                resultat = True
                Exit For
            End If
        Next
        Return resultat
    End Function

    'Modification de la priorité lorsqu'on supprime une ligne
    Private Sub ModifierPriorite(ByVal ligneGroupe As Integer, ByVal LigneASupprimer As Integer, ByRef SheetView As FarPoint.Win.Spread.SheetView)

        ' Runs up to RowCount inclusive. The check below exits before that row would be read.
        For i As Integer = ligneGroupe + 1 To SheetView.RowCount

            If i = SheetView.RowCount OrElse Not LigneSplit(i, SheetView) Then Exit For

            ' Priorities above the removed row's priority move down one so the group stays
            ' contiguous: 1,2,3,4 becomes 1,2,3 once row 2 goes. Must run before the row is
            ' removed, since its priority is read from it.
            If SheetView.Cells(i, SAVE_FPS_COL_PO_PN_PRIORITY).Value > PO.Lignes(CInt(SheetView.Cells(LigneASupprimer, SAVE_FPS_COL_PO_PN_INDEX).Value)).Priorite Then
                'ON modifie le spread
                SheetView.Cells(i, SAVE_FPS_COL_PO_PN_PRIORITY).Value -= 1
                'On modifie l'objet PO
                PO.Lignes(CInt(SheetView.Cells(i, SAVE_FPS_COL_PO_PN_INDEX).Value)).Priorite -= 1

                'On modifie l'état de la ligne
                EtatsLignes(CInt(SheetView.Cells(i, SAVE_FPS_COL_PO_PN_INDEX).Value)) = Module1.Etat.Change
            End If

        Next

    End Sub

    Private Sub PermuterPriorite(ByVal ancPriorite As Integer, ByVal indexLigne As Integer, ByVal indexSheetView As Integer)

        Dim compteur As Integer

        ' Stays True until the end of the method, including while CellChanged is raised.
        ChargementEnCours = True

        'On parcours les lignes sup  pour trouver la ligne qui aura cette priorite
        Dim newPriorite As Integer = FPS_PO.Sheets(indexSheetView).Cells(indexLigne, SAVE_FPS_COL_PO_PN_PRIORITY).Value

        Dim i As Integer = indexLigne
        ' Climb to the group row above the split rows (a non-split row stays where it is), then
        ' scan the split rows below it.
        While LigneSplit(i, FPS_PO.Sheets(indexSheetView))
            i -= 1
        End While

        i += 1
        While i <> FPS_PO.Sheets(indexSheetView).RowCount AndAlso LigneSplit(i, FPS_PO.Sheets(indexSheetView))

            ' compteur counts split rows scanned up to and including the swapped one, or the whole
            ' group when no other row holds newPriorite.
            compteur += 1

            If i <> indexLigne AndAlso FPS_PO.Sheets(indexSheetView).Cells(i, SAVE_FPS_COL_PO_PN_PRIORITY).Value = newPriorite Then
                'On modifie le fpspread
                FPS_PO.Sheets(indexSheetView).Cells(i, SAVE_FPS_COL_PO_PN_PRIORITY).Value = ancPriorite
                'On modifie la PO
                PO.Lignes(CInt(FPS_PO.Sheets(indexSheetView).Cells(i, SAVE_FPS_COL_PO_PN_INDEX).Value)).Priorite = ancPriorite
                'On modifie l'état de la ligne s'il n'en a pas d'autre
                EtatsLignes(CInt(FPS_PO.Sheets(indexSheetView).Cells(i, SAVE_FPS_COL_PO_PN_INDEX).Value)) = Etat.Change
                Exit While
            End If

            i += 1
        End While
        ' False when no other row held newPriorite: i has then left the group and nothing was swapped.
        Dim lignePermutee As Boolean = i <> FPS_PO.Sheets(indexSheetView).RowCount AndAlso LigneSplit(i, FPS_PO.Sheets(indexSheetView))

        ' Only raised in creation mode, and only when a row received ancPriorite; i points at it.
        If lignePermutee AndAlso ModeOuverture = ModeOuverture.Create Then

            ' When the vendor column lies past the characteristic columns, its index is reduced by
            ' their count. The value is read from the active sheet.
            Dim newindexColonneCacheTh As Integer = SAVE_FPS_COL_PO_PN_IDVENDOR

            If newindexColonneCacheTh > SAVE_FPS_COL_PO_PN_CHARACTERISTIC Then
                newindexColonneCacheTh -= FPS_COL_PO_PN_NBCHARACTERISTIC
            End If

            'OnCellchanged
            RaiseEvent CellChanged(indexSheetView, CInt(FPS_PO.ActiveSheet.Cells(indexLigne, newindexColonneCacheTh).Value), CInt(FPS_PO.Sheets(indexSheetView).Cells(i, SAVE_FPS_COL_PO_PN_INDEX).Value), compteur, SAVE_FPS_COL_PO_PN_PRIORITY, ancPriorite, False)
        End If

        'Desactivation Evènement
        ChargementEnCours = False

    End Sub

    Private Sub SetTypeCellQte(ByVal indexSpread As Integer, ByRef SheetView As FarPoint.Win.Spread.SheetView)
        ' One NumberCellType instance is set on both the quantity cell and the received-quantity
        ' cell.
        Dim Cellule As New NumberCellType

        ' A divisible UOM allows two decimals. Otherwise both quantities are forced to whole
        ' numbers.
        If CBool(SheetView.Cells(indexSpread, SAVE_FPS_COL_PO_PN_DIVUOM).Value) Then
            Cellule.DecimalPlaces = 2

        Else
            Cellule.DecimalPlaces = 0
            ' CInt rounds halves to even, so 2.5 becomes 2 and 3.5 becomes 4. An empty cell
            ' becomes 0.
            SheetView.Cells(indexSpread, SAVE_FPS_COL_PO_PN_QTY).Value = CInt(SheetView.Cells(indexSpread, SAVE_FPS_COL_PO_PN_QTY).Value)
            SheetView.Cells(indexSpread, SAVE_FPS_COL_PO_PN_QTYRECEIVED).Value = CInt(SheetView.Cells(indexSpread, SAVE_FPS_COL_PO_PN_QTYRECEIVED).Value)

        End If

        SheetView.Cells(indexSpread, SAVE_FPS_COL_PO_PN_QTY).CellType = Cellule
        SheetView.Cells(indexSpread, SAVE_FPS_COL_PO_PN_QTYRECEIVED).CellType = Cellule

    End Sub
#End Region

    ''' <summary>
    ''' The number and the vendor are mandatory (see InitChampsObligatoires); each missing one is
    ''' flagged by the error provider.
    ''' </summary>
    Private Function VerifChampsObligatoires() As Boolean
        Dim ChampsValides As Boolean = True
        ErrorProvider.SetError(TBX_NUMBER, "")
        ErrorProvider.SetError(TBX_VENDOR, "")
        If TBX_NUMBER.Text.Trim = "" Then
            ErrorProvider.SetError(TBX_NUMBER, ressource.GetString("Various_FieldCompulsory"))
            ChampsValides = False
        End If
        ' The vendor is the PO's own, taken from the offer of its lines: a name only typed in the box is none.
        If TBX_VENDOR.Text.Trim = "" OrElse PO.IDFournisseur = 0 Then
            ErrorProvider.SetError(TBX_VENDOR, ressource.GetString("Various_FieldCompulsory"))
            ChampsValides = False
        End If
        Return ChampsValides
    End Function
End Class
