' Adds characteristic columns to the part-number grid FPS_PN and computes the per-row totals,
' margin and customer-currency prices in it. AjouteColonnesCaracteristiques inserts one column for
' each characteristic of a quotation line that TabCaracteristiques does not already hold. It
' shifts every saved column index at or after the characteristic block by that count, so later
' cell reads by those indices still find the same data. The calculation routines read and write
' cells of one sheet row through these saved indices. CalculMarge and CalculPrixDeviseClient map
' the row to its quotation line through the index column and convert currencies through
' m_InfosTauxConversion at that line's exchange-rate date.
Imports System.Xml.XPath
Imports VB = Microsoft.VisualBasic


Imports SPM.Constantes
Imports SPM.Windows
Imports TalvoVia
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class FRM_QUOTATION
    Inherits System.Windows.Forms.Form

    Implements I_MdiDocument
    Implements I_Document_InfosAble

#Region "GESTION DES EVENEMENTS FPS_PN"

#Region "AJOUT COLONNES CARACTERISTIQUES"
    ''' <summary>
    ''' Adds to all sheets except index 1 the columns for this line's characteristics that are not
    ''' yet displayed, then records them in TabCaracteristiques and
    ''' FPS_COL_QUOTATION_PN_NBCHARACTERISTIC. Example: the block starts at column 5 with 2
    ''' characteristics shown, and the line brings 3 characteristics, one already displayed. Two
    ''' columns are inserted at 5 + 2 = 7 and filled at 7 and 8, and the count becomes 4. A line
    ''' with no characteristics array changes nothing.
    ''' </summary>
    Private Sub AjouteColonnesCaracteristiques(ByVal indexLigne As Integer)
        'Vérification que la ligne possède des caractéristiques
        If CType(Quotation.Lignes(indexLigne), CLigneDevisClient).Caracteristiques IsNot Nothing Then
            ' S'il y a des caractéristiques, on regarde si elles sont déjà dans la liste des caractéristiques affichées
            Dim ListeCaracteristiquesAAjouter As New ArrayList
            ' Each characteristic of the line is checked against the displayed ones by
            ' IDCaracteristique. The positions in the line's array are kept, not the objects, so
            ' the header loop below can reach the values and label of each missing characteristic.
            For i As Integer = 0 To CType(Quotation.Lignes(indexLigne), CLigneDevisClient).Caracteristiques.GetUpperBound(0)
                Dim Present As Boolean = False
                For j As Integer = 0 To TabCaracteristiques.Count - 1
                    If CType(TabCaracteristiques(j), CCharacteristic).IDCaracteristique = _
                        CType(Quotation.Lignes(indexLigne), CLigneDevisClient).Caracteristiques(i).Caracteristique.IDCaracteristique Then
                        ' Si la caracteristique est déjà affichée, on sort de la boucle
                        Present = True
                        Exit For
                    End If
                Next
                If Not Present Then
                    'Ajout de l'index dans la liste des caracteristiques à ajouter
                    ListeCaracteristiquesAAjouter.Add(i)
                End If
            Next

            'Une fois la liste des caracteristiques à ajouter remplie, on boucle sur la liste
            Dim NombreCaracteristiquesAAjouter As Integer = ListeCaracteristiquesAAjouter.Count
            ' When every characteristic is already displayed, no index is shifted and no column is
            ' inserted.
            If NombreCaracteristiquesAAjouter > 0 Then

                'Décalages des éléments qui venaient ensuite
                If SAVE_FPS_COL_QUOTATION_PN_CHARACTERISTIC <= SAVE_FPS_COL_QUOTATION_PN_SELECTION Then
                    ' Each saved column index that is greater than or equal to the start of the
                    ' characteristic block moves right by the number of new columns. Example: with
                    ' the block at 5 and QTY at 9, adding 2 columns moves QTY to 11. Indices
                    ' before the block keep their values. The block start itself is not shifted,
                    ' so the new columns stay inside the block.
                    SAVE_FPS_COL_QUOTATION_PN_SELECTION += NombreCaracteristiquesAAjouter
                End If
                If SAVE_FPS_COL_QUOTATION_PN_CHARACTERISTIC <= SAVE_FPS_COL_QUOTATION_PN_PN Then
                    SAVE_FPS_COL_QUOTATION_PN_PN += NombreCaracteristiquesAAjouter
                End If
                If SAVE_FPS_COL_QUOTATION_PN_CHARACTERISTIC <= SAVE_FPS_COL_QUOTATION_PN_DESCRIPTION Then
                    SAVE_FPS_COL_QUOTATION_PN_DESCRIPTION += NombreCaracteristiquesAAjouter
                End If
                If SAVE_FPS_COL_QUOTATION_PN_CHARACTERISTIC <= SAVE_FPS_COL_QUOTATION_PN_TYPEALTERNATE Then
                    SAVE_FPS_COL_QUOTATION_PN_TYPEALTERNATE += NombreCaracteristiquesAAjouter
                End If
                If SAVE_FPS_COL_QUOTATION_PN_CHARACTERISTIC <= SAVE_FPS_COL_QUOTATION_PN_COND Then
                    SAVE_FPS_COL_QUOTATION_PN_COND += NombreCaracteristiquesAAjouter
                End If
                If SAVE_FPS_COL_QUOTATION_PN_CHARACTERISTIC <= SAVE_FPS_COL_QUOTATION_PN_SALEUOM Then
                    SAVE_FPS_COL_QUOTATION_PN_SALEUOM += NombreCaracteristiquesAAjouter
                End If
                If SAVE_FPS_COL_QUOTATION_PN_CHARACTERISTIC <= SAVE_FPS_COL_QUOTATION_PN_QTY Then
                    SAVE_FPS_COL_QUOTATION_PN_QTY += NombreCaracteristiquesAAjouter
                End If
                If SAVE_FPS_COL_QUOTATION_PN_CHARACTERISTIC <= SAVE_FPS_COL_QUOTATION_PN_ORIGIN Then
                    SAVE_FPS_COL_QUOTATION_PN_ORIGIN += NombreCaracteristiquesAAjouter
                End If
                If SAVE_FPS_COL_QUOTATION_PN_CHARACTERISTIC <= SAVE_FPS_COL_QUOTATION_PN_PURCHASEUNITPRICE Then
                    SAVE_FPS_COL_QUOTATION_PN_PURCHASEUNITPRICE += NombreCaracteristiquesAAjouter
                End If
                If SAVE_FPS_COL_QUOTATION_PN_CHARACTERISTIC <= SAVE_FPS_COL_QUOTATION_PN_PURCHASEUNITPRICE_CURRENCY Then
                    SAVE_FPS_COL_QUOTATION_PN_PURCHASEUNITPRICE_CURRENCY += NombreCaracteristiquesAAjouter
                End If
                If SAVE_FPS_COL_QUOTATION_PN_CHARACTERISTIC <= SAVE_FPS_COL_QUOTATION_PN_PURCHASEUOM Then
                    SAVE_FPS_COL_QUOTATION_PN_PURCHASEUOM += NombreCaracteristiquesAAjouter
                End If
                If SAVE_FPS_COL_QUOTATION_PN_CHARACTERISTIC <= SAVE_FPS_COL_QUOTATION_PN_PURCHASELEADTIME Then
                    SAVE_FPS_COL_QUOTATION_PN_PURCHASELEADTIME += NombreCaracteristiquesAAjouter
                End If
                If SAVE_FPS_COL_QUOTATION_PN_CHARACTERISTIC <= SAVE_FPS_COL_QUOTATION_PN_PURCHASELEADTIMEUNIT Then
                    SAVE_FPS_COL_QUOTATION_PN_PURCHASELEADTIMEUNIT += NombreCaracteristiquesAAjouter
                End If
                If SAVE_FPS_COL_QUOTATION_PN_CHARACTERISTIC <= SAVE_FPS_COL_QUOTATION_PN_PURCHASEMOQ Then
                    SAVE_FPS_COL_QUOTATION_PN_PURCHASEMOQ += NombreCaracteristiquesAAjouter
                End If
                If SAVE_FPS_COL_QUOTATION_PN_CHARACTERISTIC <= SAVE_FPS_COL_QUOTATION_PN_PURCHASEMOV Then
                    SAVE_FPS_COL_QUOTATION_PN_PURCHASEMOV += NombreCaracteristiquesAAjouter
                End If
                If SAVE_FPS_COL_QUOTATION_PN_CHARACTERISTIC <= SAVE_FPS_COL_QUOTATION_PN_PURCHASEMLV Then
                    SAVE_FPS_COL_QUOTATION_PN_PURCHASEMLV += NombreCaracteristiquesAAjouter
                End If
                If SAVE_FPS_COL_QUOTATION_PN_CHARACTERISTIC <= SAVE_FPS_COL_QUOTATION_PN_COSTS Then
                    SAVE_FPS_COL_QUOTATION_PN_COSTS += NombreCaracteristiquesAAjouter
                End If
                If SAVE_FPS_COL_QUOTATION_PN_CHARACTERISTIC <= SAVE_FPS_COL_QUOTATION_PN_COSTS_CURRENCY Then
                    SAVE_FPS_COL_QUOTATION_PN_COSTS_CURRENCY += NombreCaracteristiquesAAjouter
                End If
                If SAVE_FPS_COL_QUOTATION_PN_CHARACTERISTIC <= SAVE_FPS_COL_QUOTATION_PN_COSTS_BUTTON Then
                    SAVE_FPS_COL_QUOTATION_PN_COSTS_BUTTON += NombreCaracteristiquesAAjouter
                End If
                If SAVE_FPS_COL_QUOTATION_PN_CHARACTERISTIC <= SAVE_FPS_COL_QUOTATION_PN_SALEUNITPRICE Then
                    SAVE_FPS_COL_QUOTATION_PN_SALEUNITPRICE += NombreCaracteristiquesAAjouter
                End If
                If SAVE_FPS_COL_QUOTATION_PN_CHARACTERISTIC <= SAVE_FPS_COL_QUOTATION_PN_SALEUNITPRICE_CURRENCY Then
                    SAVE_FPS_COL_QUOTATION_PN_SALEUNITPRICE_CURRENCY += NombreCaracteristiquesAAjouter
                End If
                If SAVE_FPS_COL_QUOTATION_PN_CHARACTERISTIC <= SAVE_FPS_COL_QUOTATION_PN_CUSTOMERCURRENCY Then
                    SAVE_FPS_COL_QUOTATION_PN_CUSTOMERCURRENCY += NombreCaracteristiquesAAjouter
                End If
                If SAVE_FPS_COL_QUOTATION_PN_CHARACTERISTIC <= SAVE_FPS_COL_QUOTATION_PN_TOTALSALEPRICE Then
                    SAVE_FPS_COL_QUOTATION_PN_TOTALSALEPRICE += NombreCaracteristiquesAAjouter
                End If
                If SAVE_FPS_COL_QUOTATION_PN_CHARACTERISTIC <= SAVE_FPS_COL_QUOTATION_PN_TOTALSALEPRICE_CURRENCY Then
                    SAVE_FPS_COL_QUOTATION_PN_TOTALSALEPRICE_CURRENCY += NombreCaracteristiquesAAjouter
                End If
                If SAVE_FPS_COL_QUOTATION_PN_CHARACTERISTIC <= SAVE_FPS_COL_QUOTATION_PN_TOTALDISCOUNTEDSALEPRICE Then
                    SAVE_FPS_COL_QUOTATION_PN_TOTALDISCOUNTEDSALEPRICE += NombreCaracteristiquesAAjouter
                End If
                If SAVE_FPS_COL_QUOTATION_PN_CHARACTERISTIC <= SAVE_FPS_COL_QUOTATION_PN_TOTALDISCOUNTEDSALEPRICE_CURRENCY Then
                    SAVE_FPS_COL_QUOTATION_PN_TOTALDISCOUNTEDSALEPRICE_CURRENCY += NombreCaracteristiquesAAjouter
                End If
                If SAVE_FPS_COL_QUOTATION_PN_CHARACTERISTIC <= SAVE_FPS_COL_QUOTATION_PN_SALELEADTIME Then
                    SAVE_FPS_COL_QUOTATION_PN_SALELEADTIME += NombreCaracteristiquesAAjouter
                End If
                If SAVE_FPS_COL_QUOTATION_PN_CHARACTERISTIC <= SAVE_FPS_COL_QUOTATION_PN_SALELEADTIMEUNIT Then
                    SAVE_FPS_COL_QUOTATION_PN_SALELEADTIMEUNIT += NombreCaracteristiquesAAjouter
                End If
                If SAVE_FPS_COL_QUOTATION_PN_CHARACTERISTIC <= SAVE_FPS_COL_QUOTATION_PN_SALEMOQ Then
                    SAVE_FPS_COL_QUOTATION_PN_SALEMOQ += NombreCaracteristiquesAAjouter
                End If
                If SAVE_FPS_COL_QUOTATION_PN_CHARACTERISTIC <= SAVE_FPS_COL_QUOTATION_PN_SALEMINQTY Then
                    SAVE_FPS_COL_QUOTATION_PN_SALEMINQTY += NombreCaracteristiquesAAjouter
                End If
                If SAVE_FPS_COL_QUOTATION_PN_CHARACTERISTIC <= SAVE_FPS_COL_QUOTATION_PN_SALEMAXQTY Then
                    SAVE_FPS_COL_QUOTATION_PN_SALEMAXQTY += NombreCaracteristiquesAAjouter
                End If
                If SAVE_FPS_COL_QUOTATION_PN_CHARACTERISTIC <= SAVE_FPS_COL_QUOTATION_PN_CERTIFICATION Then
                    SAVE_FPS_COL_QUOTATION_PN_CERTIFICATION += NombreCaracteristiquesAAjouter
                End If
                If SAVE_FPS_COL_QUOTATION_PN_CHARACTERISTIC <= SAVE_FPS_COL_QUOTATION_PN_CERTIFICATION_BUTTON Then
                    SAVE_FPS_COL_QUOTATION_PN_CERTIFICATION_BUTTON += NombreCaracteristiquesAAjouter
                End If
                If SAVE_FPS_COL_QUOTATION_PN_CHARACTERISTIC <= SAVE_FPS_COL_QUOTATION_PN_INCOTERM Then
                    SAVE_FPS_COL_QUOTATION_PN_INCOTERM += NombreCaracteristiquesAAjouter
                End If
                If SAVE_FPS_COL_QUOTATION_PN_CHARACTERISTIC <= SAVE_FPS_COL_QUOTATION_PN_MARGIN Then
                    SAVE_FPS_COL_QUOTATION_PN_MARGIN += NombreCaracteristiquesAAjouter
                End If
                If SAVE_FPS_COL_QUOTATION_PN_CHARACTERISTIC <= SAVE_FPS_COL_QUOTATION_PN_AGENTMARGIN Then
                    SAVE_FPS_COL_QUOTATION_PN_AGENTMARGIN += NombreCaracteristiquesAAjouter
                End If
                If SAVE_FPS_COL_QUOTATION_PN_CHARACTERISTIC <= SAVE_FPS_COL_QUOTATION_PN_DISCOUNT Then
                    SAVE_FPS_COL_QUOTATION_PN_DISCOUNT += NombreCaracteristiquesAAjouter
                End If

                ' A saved column index that is not in this list keeps its old value after the
                ' insertion. Any index that must follow columns at or after the block has to be
                ' shifted here as well.
                If SAVE_FPS_COL_QUOTATION_PN_CHARACTERISTIC <= SAVE_FPS_COL_QUOTATION_PN_REQUISITION_NUMBER Then
                    SAVE_FPS_COL_QUOTATION_PN_REQUISITION_NUMBER += NombreCaracteristiquesAAjouter
                End If

                ' The new columns go right after the characteristics already displayed, at block
                ' start plus current count. Sheet index 1 is skipped here and in the header loop,
                ' so it gets neither the columns nor their settings.
                For j As Integer = 0 To FPS_PN.Sheets.Count - 1
                    'S'il n'y a pas un detail non masqué, on peut ajouter nos colonnes
                    If j <> 1 Then
                        FPS_PN.Sheets(j).Columns.Add(SAVE_FPS_COL_QUOTATION_PN_CHARACTERISTIC + FPS_COL_QUOTATION_PN_NBCHARACTERISTIC, NombreCaracteristiquesAAjouter)
                    End If
                Next

                ' Une fois les colonnes ajoutées, on boucle sur la liste pour mettre à jour les en-têtes
                For i As Integer = 0 To ListeCaracteristiquesAAjouter.Count - 1
                    ' This is a position in the quotation line's Caracteristiques array, not in
                    ' TabCaracteristiques.
                    Dim IndexElementDeQuotationAAjouter As Integer = CType(ListeCaracteristiquesAAjouter(i), Integer)
                    Dim Combo As CSpreadCombo = Nothing
                    ' A characteristic flagged as a list becomes a combo built from its allowed
                    ' values, with each value's ID and label. Any other characteristic gets a
                    ' plain text cell type.
                    If CType(Quotation.Lignes(indexLigne), CLigneDevisClient).Caracteristiques(IndexElementDeQuotationAAjouter).Caracteristique.Liste Then
                        ' A VB array is declared with its upper bound, so it holds exactly one
                        ' item per value.
                        Dim LstComboCaract(CType(Quotation.Lignes(indexLigne), CLigneDevisClient).Caracteristiques(IndexElementDeQuotationAAjouter).Caracteristique.Valeurs.GetUpperBound(0)) As ComboItem
                        For j As Integer = 0 To CType(Quotation.Lignes(indexLigne), CLigneDevisClient).Caracteristiques(IndexElementDeQuotationAAjouter).Caracteristique.Valeurs.GetUpperBound(0)
                            LstComboCaract(j) = Nothing
                            LstComboCaract(j).m_ID = CType(Quotation.Lignes(indexLigne), CLigneDevisClient).Caracteristiques(IndexElementDeQuotationAAjouter).Caracteristique.Valeurs(j).IDValeur
                            LstComboCaract(j).m_Libelle = CType(Quotation.Lignes(indexLigne), CLigneDevisClient).Caracteristiques(IndexElementDeQuotationAAjouter).Caracteristique.Valeurs(j).Libelle
                        Next
                        ' One combo instance is built per characteristic and assigned to that
                        ' column on every sheet that receives it.
                        Combo = New CSpreadCombo(LstComboCaract, -1)
                    End If
                    ' The target column is the block start plus the number of characteristics
                    ' displayed so far. TabCaracteristiques grows by one at the end of each pass,
                    ' so successive new characteristics fill consecutive inserted columns. This
                    ' relies on the TabCaracteristiques count matching
                    ' FPS_COL_QUOTATION_PN_NBCHARACTERISTIC.
                    Dim IndiceADonner As Integer = SAVE_FPS_COL_QUOTATION_PN_CHARACTERISTIC + TabCaracteristiques.Count
                    For j As Integer = 0 To FPS_PN.Sheets.Count - 1
                        'S'il n'y a pas un detail non masqué, on peut ajouter nos colonnes
                        If j <> 1 Then
                            FPS_PN.Sheets(j).Columns(IndiceADonner).Width = FPS_COLWIDTH_CHARACTERISTIC
                            FPS_PN.Sheets(j).Columns(IndiceADonner).Label = CType(Quotation.Lignes(indexLigne), CLigneDevisClient).Caracteristiques(IndexElementDeQuotationAAjouter).Caracteristique.Caracteristique
                            ' A new column is shown only when the global characteristic flag is
                            ' set and the PN header cell's tag marks its group as open. New
                            ' columns therefore follow the current collapsed or expanded state of
                            ' that group.
                            FPS_PN.Sheets(j).Columns(IndiceADonner).Visible = _
                                                                           FPS_COL_QUOTATION_PN_CHARACTERISTIC_VISIBLE _
                                                                            AndAlso FPS_PN.Sheets(j).ColumnHeader.Cells(0, SAVE_FPS_COL_QUOTATION_PN_PN).Tag = EtatColonne.Ouvert
                            FPS_PN.Sheets(j).Columns(IndiceADonner).HorizontalAlignment = CellHorizontalAlignment.Right
                            ' Characteristic cells are read-only in the grid.
                            FPS_PN.Sheets(j).Columns(IndiceADonner).Locked = True
                            If Combo IsNot Nothing Then
                                FPS_PN.Sheets(j).Columns(IndiceADonner).CellType = Combo
                            Else
                                FPS_PN.Sheets(j).Columns(IndiceADonner).CellType = New TextCellType()
                            End If
                            ' The PN header cell is widened when the new column falls past the
                            ' last column it spans. Example: PN at 2 with a span of 4 covers
                            ' columns 2 to 5, so a column added at 6 raises the span to 5. The
                            ' header then keeps covering the whole group.
                            If IndiceADonner > SAVE_FPS_COL_QUOTATION_PN_PN + FPS_PN.Sheets(j).ColumnHeader.Cells(0, SAVE_FPS_COL_QUOTATION_PN_PN).ColumnSpan - 1 Then
                                FPS_PN.Sheets(j).ColumnHeader.Cells(0, SAVE_FPS_COL_QUOTATION_PN_PN).ColumnSpan += 1
                            End If
                        End If
                    Next
                    'Ajout de la caracteristique dans la liste des caracteristiques afficjées
                    TabCaracteristiques.Add(CType(Quotation.Lignes(indexLigne), CLigneDevisClient).Caracteristiques(CType(ListeCaracteristiquesAAjouter(i), Integer)).Caracteristique)
                Next
                ' The count is updated only after both loops, because the insertion position was
                ' computed from the old value. After this step it again equals the
                ' TabCaracteristiques count, which the next call depends on.
                FPS_COL_QUOTATION_PN_NBCHARACTERISTIC += NombreCaracteristiquesAAjouter
            End If
        End If
    End Sub

#End Region


#End Region

#Region "CALCULS"

    ''' <summary>
    ''' The row total is quantity times sale unit price, both read from the cells of the given
    ''' sheet. Example: 4 × 12.5 = 50.
    ''' </summary>
    Private Sub CalculPrixTotal(ByVal indexLigne As Integer, ByVal indexSheetView As Integer)
        FPS_PN.Sheets(indexSheetView).Cells(indexLigne, SAVE_FPS_COL_QUOTATION_PN_TOTALSALEPRICE).Value _
        = FPS_PN.Sheets(indexSheetView).Cells(indexLigne, SAVE_FPS_COL_QUOTATION_PN_QTY).Value _
        * FPS_PN.Sheets(indexSheetView).Cells(indexLigne, SAVE_FPS_COL_QUOTATION_PN_SALEUNITPRICE).Value
    End Sub

    ''' <summary>
    ''' The discount cell holds a fraction. Example: a total of 50 with a discount of 0.1 gives 45.
    ''' This reads the total cell, so CalculPrixTotal must run first for the row or a stale total is
    ''' used.
    ''' </summary>
    Private Sub CalculPrixTotalRemise(ByVal indexLigne As Integer, ByVal indexSheetView As Integer)
        FPS_PN.Sheets(indexSheetView).Cells(indexLigne, SAVE_FPS_COL_QUOTATION_PN_TOTALDISCOUNTEDSALEPRICE).Value _
    = FPS_PN.Sheets(indexSheetView).Cells(indexLigne, SAVE_FPS_COL_QUOTATION_PN_TOTALSALEPRICE).Value _
    * (1 - FPS_PN.Sheets(indexSheetView).Cells(indexLigne, SAVE_FPS_COL_QUOTATION_PN_DISCOUNT).Value)
    End Sub

    ''' <summary>
    ''' Conversion d'un prix en devise vers une autre devise
    ''' </summary>
    ''' <param name="price">Prix à convertir</param>
    ''' <param name="iddevise1">identifiant de la devise de conversion</param>
    ''' <param name="iddevise2">identifiant de la devise résultat</param>
    ''' <param name="DateConversion">Date à laquelle la conversion est effectuée</param>
    ''' <returns>prix converti</returns>
    ''' <remarks></remarks>
    Private Function ConvertPrice(ByVal price As Decimal, ByVal iddevise1 As Integer, ByVal iddevise2 As Integer, ByVal DateConversion As Date) As Decimal
        ' Converts from iddevise1 into iddevise2 at the given date, using the shared
        ' conversion-rate data.
        Return m_InfosTauxConversion.ConversionDevise(price, iddevise1, iddevise2, DateConversion, True)
    End Function

    ''' <summary>
    ''' Calcul Marge
    ''' </summary>
    ''' <param name="indexLigne">index de la ligne à traiter</param>
    ''' <param name="indexSheetView">index du SheetView AFFICHE</param>
    ''' <remarks></remarks>
    Private Sub CalculMarge(ByVal indexLigne As Integer, ByVal indexSheetView As Integer)
        ' The margin is the net sale value per sale unit divided by the landed cost per purchase
        ' unit, minus one. Net sale value removes the discount and the agent commission; landed
        ' cost is purchase price plus per-unit costs, both converted into the sale currency.
        ' Example with unit factors of 1: sale 120, discount 0.05, commission 0.05 give 108.
        ' Purchase 80 plus costs 40 over quantity 4 give 90. The margin is 108 / 90 − 1 = 0.2.
        Dim SheetView As SheetView = FPS_PN.Sheets(indexSheetView)

        ' The index column maps the displayed row to its line in Quotation.Lignes. Line-level data
        ' such as the special-case type, the rate date and the UOM list comes from that line.
        Dim indexQ As Integer = CInt(SheetView.Cells(indexLigne, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value)
        ' A line with any special case other than Aucun gets a zero margin and no further
        ' computation.
        If CType(Quotation.Lignes(indexQ), CLigneDevisClient).m_CasParticulier <> CLigneDevisClient.TypeCasParticulier.Aucun Then
            SheetView.Cells(indexLigne, SAVE_FPS_COL_QUOTATION_PN_MARGIN).Value = 0
            Exit Sub
        End If

        'On récupère le sheetview ainsi que la ligne correspondante
        Dim PrixAchatUnitaire, PrixVenteUnitaire, PrixRevientUnitaire, CommissionAgent, Remise, QuantiteLigne As Decimal
        Dim IndexDevisePrixAchat, IndexDevisePrixRevient, IndexDevisePrixVente As Integer
        Dim DateTaux As Date

        'dans la colonne index est stocké l'index de la ligne toujours affichée de la cotation

        PrixAchatUnitaire = CDec(SheetView.Cells(indexLigne, SAVE_FPS_COL_QUOTATION_PN_PURCHASEUNITPRICE).Value)
        ' A purchase price of zero or below gives a zero margin. The rest of the computation runs
        ' only when there is a positive purchase price to divide by.
        If PrixAchatUnitaire <= Decimal.Zero Then
            SheetView.Cells(indexLigne, SAVE_FPS_COL_QUOTATION_PN_MARGIN).Value = 0
            Exit Sub
        End If

        'Ici, on sait que PA>0 donc on prend le temps de faire tous les calculs
        PrixVenteUnitaire = CDec(SheetView.Cells(indexLigne, SAVE_FPS_COL_QUOTATION_PN_SALEUNITPRICE).Value)
        Remise = CDec(SheetView.Cells(indexLigne, SAVE_FPS_COL_QUOTATION_PN_DISCOUNT).Value)
        CommissionAgent = CDec(SheetView.Cells(indexLigne, SAVE_FPS_COL_QUOTATION_PN_AGENTMARGIN).Value)

        'on va savoir si on a une dev de revient et si oui quel est son index
        IndexDevisePrixAchat = ComboSpreadQuotationSaleUnitCurr.SearchText(SheetView.Cells(indexLigne, SAVE_FPS_COL_QUOTATION_PN_PURCHASEUNITPRICE_CURRENCY).Value)
        IndexDevisePrixVente = CInt(SheetView.Cells(indexLigne, SAVE_FPS_COL_QUOTATION_PN_SALEUNITPRICE_CURRENCY).Value)

        ' The rate date stored on the quotation line is used for every conversion in this margin,
        ' so the margin follows that date rather than the current one.
        DateTaux = CType(Quotation.Lignes(indexQ), CLigneDevisClient).m_ExchangeRateDate

        ' The purchase price is converted into the sale currency so that the final ratio compares
        ' amounts in a single currency.
        PrixAchatUnitaire = ConvertPrice(PrixAchatUnitaire, _
                                         IndexDevisePrixAchat, _
                                         IndexDevisePrixVente, _
                                         DateTaux)

        'ici on calcule le prix de revient unitaire
        PrixRevientUnitaire = CDec(SheetView.Cells(indexLigne, SAVE_FPS_COL_QUOTATION_PN_COSTS).Value)
        QuantiteLigne = CDec(SheetView.Cells(indexLigne, SAVE_FPS_COL_QUOTATION_PN_QTY).Value)
        ' The costs cell holds a total for the row, so it is divided by the quantity to get a unit
        ' cost. That cost is converted from its own currency and added to the purchase price.
        ' Example: costs 40 for quantity 4 add 10 per unit. With no positive cost or no positive
        ' quantity, nothing is added.
        If PrixRevientUnitaire > 0 AndAlso QuantiteLigne > Decimal.Zero Then
            PrixRevientUnitaire /= QuantiteLigne
            IndexDevisePrixRevient = ComboSpreadQuotationSaleUnitCurr.SearchText(SheetView.Cells(indexLigne, SAVE_FPS_COL_QUOTATION_PN_COSTS_CURRENCY).Value)
            PrixAchatUnitaire += ConvertPrice(PrixRevientUnitaire, _
                                                    IndexDevisePrixRevient, _
                                                    IndexDevisePrixVente, _
                                                    DateTaux)
        End If

        ' Conversions UOM
        Dim UOMSaleFactor, UOMPurchaseFactor As Decimal
        ' Both factors stay at one when the sale UOM cell is not a combo, so the prices are
        ' compared without any unit conversion.
        UOMSaleFactor = Decimal.One
        UOMPurchaseFactor = Decimal.One
        Dim intQ As Integer = CInt(SheetView.Cells(indexLigne, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value)
        If TypeOf SheetView.Cells(indexLigne, SAVE_FPS_COL_QUOTATION_PN_SALEUOM).CellType Is CSpreadCombo Then
            Dim SaleUOMIndex, PurchaseUOMIndex As Integer
            ' Both positions are found in the sale UOM combo: the sale UOM cell value and the
            ' purchase UOM identifier column. The purchase unit must therefore be one of that
            ' combo's items to be found.
            SaleUOMIndex = CType(CType(SheetView.Cells(indexLigne, SAVE_FPS_COL_QUOTATION_PN_SALEUOM).CellType, CSpreadCombo). _
                getIndexFromValue(CInt(SheetView.Cells(indexLigne, SAVE_FPS_COL_QUOTATION_PN_SALEUOM).Value)), Integer)
            PurchaseUOMIndex = CType(CType(SheetView.Cells(indexLigne, SAVE_FPS_COL_QUOTATION_PN_SALEUOM).CellType, CSpreadCombo). _
                getIndexFromValue(CInt(SheetView.Cells(indexLigne, SAVE_FPS_COL_QUOTATION_PN_IDPURCHASEUOM).Value)), Integer)

            ' If either unit is not found, the routine returns without writing to the margin cell,
            ' so the cell keeps its previous value.
            If SaleUOMIndex < 0 Or PurchaseUOMIndex < 0 Then
                Exit Sub
            End If

            ' Each factor is the Valeur of the line's UOM entry at the combo position. This relies
            ' on the combo items being in the same order as the line's UOM array.
            UOMSaleFactor = CType(Quotation.Lignes(CInt(SheetView.Cells(indexLigne, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value)), CLigneDevisClient).UOM(SaleUOMIndex).Valeur
            UOMPurchaseFactor = CType(Quotation.Lignes(CInt(SheetView.Cells(indexLigne, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value)), CLigneDevisClient).UOM(PurchaseUOMIndex).Valeur
        End If

        Dim Dernier As Double = CDbl(0)
        ' The conversions can bring the landed cost to zero, so the division is guarded. A zero
        ' cost leaves the margin at zero.
        If PrixAchatUnitaire <> 0 Then
            Dernier = CDbl(((PrixVenteUnitaire * UOMSaleFactor * (Decimal.One - (Remise + CommissionAgent))) / (PrixAchatUnitaire * UOMPurchaseFactor)) - Decimal.One)
        End If
        ' The margin is written as a Double ratio, for example 0.2 for twenty percent, not as a
        ' percentage figure.
        SheetView.Cells(indexLigne, SAVE_FPS_COL_QUOTATION_PN_MARGIN).Value = Dernier
        SheetView = Nothing
    End Sub

    ''' <summary>
    ''' Calcul prix vente en devises client
    ''' </summary>
    ''' <param name="indexLigne">Index de la ligne à traiter</param>
    ''' <param name="indexSheetView">index du SheetView affiché</param>
    ''' <remarks></remarks>
    Private Sub CalculPrixDeviseClient(ByVal indexLigne As Integer, ByVal indexSheetView As Integer)
        ' With no customer-currency columns there is nothing to fill.
        If FPS_COL_QUOTATION_PN_NBCUSTOMERCURRENCY > 0 Then
            ' On récupère l'index de la ligne de la quote (toujours stocké dans la colonne index)
            Dim indexQ As Integer = CInt(FPS_PN.Sheets(indexSheetView).Cells(indexLigne, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value)
            ' There is one column per customer currency, and the column's offset from the block
            ' start selects the entry in Client.Devises. Example: a block at 20 with two
            ' currencies fills column 20 from Devises(0) and column 21 from Devises(1). Each one
            ' converts the unit sale price, not the total, at the line's rate date.
            For col As Integer = SAVE_FPS_COL_QUOTATION_PN_CUSTOMERCURRENCY To SAVE_FPS_COL_QUOTATION_PN_CUSTOMERCURRENCY + FPS_COL_QUOTATION_PN_NBCUSTOMERCURRENCY - 1
                FPS_PN.Sheets(indexSheetView).Cells(indexLigne, col).Value = _
                                        m_InfosTauxConversion.ConversionDevise(CDec( _
                                            FPS_PN.Sheets(indexSheetView).Cells(indexLigne, SAVE_FPS_COL_QUOTATION_PN_SALEUNITPRICE).Value), _
                                            CInt(FPS_PN.Sheets(indexSheetView).Cells(indexLigne, SAVE_FPS_COL_QUOTATION_PN_SALEUNITPRICE_CURRENCY).Value), _
                                            Client.Devises(col - SAVE_FPS_COL_QUOTATION_PN_CUSTOMERCURRENCY), CType(Quotation.Lignes(indexQ), CLigneDevisClient).m_ExchangeRateDate, True)
            Next
        End If
    End Sub

#End Region


End Class
