' Prices a quotation's part-number grid and keeps its contact list in step with the contact grid.
' Fee totals are written into a row's costs cell, the sale unit price is built from purchase
' price, costs, margins, discount and unit-of-measure factors, and each price change flows on to
' the pre-tax total and then the VAT-inclusive total. The grid's index column ties each row to its
' entry in Quotation.Lignes or Quotation.Contact. EtatsContacts is a parallel array that must keep
' the same length and order as Quotation.Contact, so every add or remove changes both.
Partial Public Class FRM_QUOTATION
    Inherits System.Windows.Forms.Form

#Region " Gestion Contact "


#End Region

#Region " Positionnement des colonnes pour la mise a jour des données de la grille "

#End Region
    ''' <summary>
    ''' Builds a row's sale unit price and then refreshes the totals. Per-unit costs are added to
    ''' the purchase price and converted to the row's sale currency. Margin, discount and agent
    ''' margin are applied, and the result is scaled between purchase and sale units of measure.
    ''' </summary>
    Private Sub CalculPrixUnitaireVente(ByVal indexGrid As Integer, ByVal indexSheetView As Integer)
        ' The index column points to this row's entry in Quotation.Lignes, which supplies the
        ' exchange rate date and the UOM factors.
        Dim indexArticle As Integer = CInt(FPS_PN.Sheets(indexSheetView).Cells(indexGrid, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value)
        Dim negoce As Decimal
        Dim totalVenteHT As Decimal = 0
        Dim tauxMargeAgence As Decimal
        Dim tauxMargeVendeur As Decimal
        Dim tauxRemiseClient As Decimal
        Dim tauxConversionUOM As Decimal = 1
        Dim tauxConversionUOMVente As Decimal = 1

        ' Costs are spread over the quantity to give a per-unit cost; with no quantity, negoce
        ' keeps its default of 0.
        If FPS_PN.Sheets(indexSheetView).Cells(indexGrid, SAVE_FPS_COL_QUOTATION_PN_QTY).Value <> Nothing Then
            negoce = CDec(FPS_PN.Sheets(indexSheetView).Cells(indexGrid, SAVE_FPS_COL_QUOTATION_PN_COSTS).Value / FPS_PN.Sheets(indexSheetView).Cells(indexGrid, SAVE_FPS_COL_QUOTATION_PN_QTY).Value)
        End If

        ' The purchase currency cell is matched by its text in the sale currency combo to get the
        ' source currency id, and the price is converted at the line's own exchange rate date.
        totalVenteHT = m_InfosTauxConversion.ConversionDevise(FPS_PN.Sheets(indexSheetView).Cells(indexGrid, SAVE_FPS_COL_QUOTATION_PN_PURCHASEUNITPRICE).Value + negoce, ComboSpreadQuotationSaleUnitCurr.SearchText(CStr(FPS_PN.Sheets(indexSheetView).Cells(indexGrid, SAVE_FPS_COL_QUOTATION_PN_PURCHASEUNITPRICE_CURRENCY).Value)), CInt(FPS_PN.Sheets(indexSheetView).Cells(indexGrid, SAVE_FPS_COL_QUOTATION_PN_SALEUNITPRICE_CURRENCY).Value), Quotation.Lignes(indexArticle).m_ExchangeRateDate, True)
        tauxMargeVendeur = CDec(FPS_PN.Sheets(indexSheetView).Cells(indexGrid, SAVE_FPS_COL_QUOTATION_PN_MARGIN).Value)
        tauxRemiseClient = CDec(FPS_PN.Sheets(indexSheetView).Cells(indexGrid, SAVE_FPS_COL_QUOTATION_PN_DISCOUNT).Value)
        tauxMargeAgence = CDec(FPS_PN.Sheets(indexSheetView).Cells(indexGrid, SAVE_FPS_COL_QUOTATION_PN_AGENTMARGIN).Value)

        'Application du taux de conversion de la cellule prix unitaire de vente / Taux conversion Qté UOM Vente 

        If TypeOf FPS_PN.Sheets(indexSheetView).Cells(indexGrid, SAVE_FPS_COL_QUOTATION_PN_SALEUOM).CellType Is CSpreadCombo Then
            ' Both factors use the sale UOM combo to turn a unit id into a position in the line's
            ' UOM list. If the cell is not a combo, both stay 1 and no unit scaling happens.
            tauxConversionUOMVente = Quotation.Lignes(indexArticle).UOM(CType(FPS_PN.Sheets(indexSheetView).Cells(indexGrid, SAVE_FPS_COL_QUOTATION_PN_SALEUOM).CellType, CSpreadCombo).getIndexFromValue(CInt(FPS_PN.Sheets(indexSheetView).Cells(indexGrid, SAVE_FPS_COL_QUOTATION_PN_SALEUOM).Value))).Valeur
            tauxConversionUOM = Quotation.Lignes(indexArticle).UOM(CType(FPS_PN.Sheets(indexSheetView).Cells(indexGrid, SAVE_FPS_COL_QUOTATION_PN_SALEUOM).CellType, CSpreadCombo).getIndexFromValue(CInt(FPS_PN.Sheets(indexSheetView).Cells(indexGrid, SAVE_FPS_COL_QUOTATION_PN_IDPURCHASEUOM).Value))).Valeur

        End If
        ' The margin is added on cost, while discount and agent margin are taken off the sale
        ' price, so their sum must not equal 1. Example: 100 converted, factors 1, margin 0.2,
        ' discount 0.1, agent 0.1 gives 100 × 1.2 / 0.8 = 150.
        FPS_PN.Sheets(indexSheetView).Cells(indexGrid, SAVE_FPS_COL_QUOTATION_PN_SALEUNITPRICE).Value = totalVenteHT * tauxConversionUOM * (1 + tauxMargeVendeur) / (1 - (tauxRemiseClient + tauxMargeAgence)) / tauxConversionUOMVente


        ' Any unit price change refreshes both grand totals.
        CalculMontantTotalHT()

    End Sub

    ''' <summary>
    ''' Derives the discounted unit price from the row's sale price and discount rate, e.g. 150 × (1
    ''' − 0.1) = 135.
    ''' </summary>
    Private Sub CalculPrixRemise(ByVal indexLigne As Integer, ByVal indexSheetView As Integer)
        Dim prixUnitaire As Decimal
        Dim prixRemise As Decimal

        prixUnitaire = CDec(FPS_PN.Sheets(indexSheetView).Cells(indexLigne, SAVE_FPS_COL_QUOTATION_PN_SALEUNITPRICE).Value)
        prixRemise = CDec(FPS_PN.Sheets(indexSheetView).Cells(indexLigne, SAVE_FPS_COL_QUOTATION_PN_DISCOUNT).Value)
        ' The result is stored on the quotation line rather than in the grid, and CalculRemise
        ' reads it back from there.
        Quotation.Lignes(CInt(FPS_PN.Sheets(indexSheetView).Cells(indexLigne, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value)).PrixUnitaireRemise = prixUnitaire * (1 - prixRemise)

    End Sub

    ''' <summary>
    ''' Inverse of CalculPrixRemise: it recovers the discount rate from the stored discounted price.
    ''' For example, 1 − 135 / 150 = 0.1. A zero sale unit price makes the Decimal division throw.
    ''' </summary>
    Private Sub CalculRemise(ByVal indexLigne As Integer, ByVal indexSheetView As Integer)
        Dim prixUnitaireRemise As Decimal
        Dim prixUnitaire As Decimal

        prixUnitaireRemise = CDec(Quotation.Lignes(CInt(FPS_PN.Sheets(indexSheetView).Cells(indexLigne, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value)).PrixUnitaireRemise)
        prixUnitaire = CDec(FPS_PN.Sheets(indexSheetView).Cells(indexLigne, SAVE_FPS_COL_QUOTATION_PN_SALEUNITPRICE).Value)
        FPS_PN.Sheets(indexSheetView).Cells(indexLigne, SAVE_FPS_COL_QUOTATION_PN_DISCOUNT).Value = 1 - (prixUnitaireRemise / prixUnitaire)


    End Sub

    ''' <summary>
    ''' Sums the quotation's pre-tax total in the currency chosen in CBX_CURRENCY. Each row's
    ''' discounted total is converted from its own sale currency at its line's exchange rate date. A
    ''' group block adds every selected row, while a principal-line block adds a single chosen row.
    ''' </summary>
    Private Sub CalculMontantTotalHT()

        Dim prixIndex As Integer
        Dim montantTotalHT As Decimal = 0
        Dim numLigneDebut As Integer
        Dim numLigneFin As Integer
        Dim exchangeRateDateDU As Date
        Dim exchangeRateDateAu As Date
        Dim numPrice As Integer
        Dim idxCurrentLine As Integer

        ' Only FPS_PN_Sheet1 is scanned. The loop variable is reassigned inside the body to skip
        ' whole blocks.
        For idxCurrentLine = 0 To Me.FPS_PN_Sheet1.RowCount - 1 'parcourt du spread

            If IsLigneGroupe(idxCurrentLine, Me.FPS_PN_Sheet1) Then

                numLigneDebut = idxCurrentLine + 1
                numLigneFin = numLigneDebut

                ' A block runs until the next principal row that is not a split row, or the end of
                ' the sheet. Split rows and nested group rows stay inside the block.
                While (numLigneDebut < Me.FPS_PN_Sheet1.RowCount) AndAlso Not (IsLignePrincipale(numLigneDebut, Me.FPS_PN_Sheet1) AndAlso Not (IsLigneSplit(numLigneDebut, Me.FPS_PN_Sheet1)))

                    ' Group header rows carry no price and are skipped.
                    If Not IsLigneGroupe(numLigneDebut, Me.FPS_PN_Sheet1) Then

                        prixIndex = CInt(Me.FPS_PN_Sheet1.Cells(numLigneDebut, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value)
                        exchangeRateDateDU = Quotation.Lignes(prixIndex).m_ExchangeRateDate
                        numPrice = CInt(Me.FPS_PN_Sheet1.Cells(numLigneFin, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value)
                        exchangeRateDateAu = Quotation.Lignes(numPrice).m_ExchangeRateDate

                        If CBool(Me.FPS_PN_Sheet1.Cells(numLigneDebut, SAVE_FPS_COL_QUOTATION_PN_SELECTION).Value) = True Then

                            ' Every selected line of a group is added, converted from its own
                            ' sale currency at its own exchange rate
                            ' date.
                            montantTotalHT += m_InfosTauxConversion.ConversionDevise(CDec(Me.FPS_PN_Sheet1.Cells(numLigneDebut, SAVE_FPS_COL_QUOTATION_PN_TOTALDISCOUNTEDSALEPRICE).Value), CInt(Me.FPS_PN_Sheet1.Cells(numLigneDebut, SAVE_FPS_COL_QUOTATION_PN_SALEUNITPRICE_CURRENCY).Value), CInt(CBX_CURRENCY.SelectedValue), exchangeRateDateDU, True)

                        End If

                    End If
                    numLigneDebut = numLigneDebut + 1
                End While
                ' Moving back one row makes Next land on the row that ended the block, so that
                ' principal row is then handled as its own block.
                idxCurrentLine = numLigneDebut - 1

            ElseIf IsLignePrincipale(idxCurrentLine, Me.FPS_PN_Sheet1) Then

                ' -1 means no candidate row has been chosen yet.
                Dim getAuLine As Integer = -1
                numLigneDebut = idxCurrentLine + 1 'corrige lorsque groupe dans groupe -> cause -1

                ' The principal row starts as the candidate only when its discounted total is
                ' positive.
                If Me.FPS_PN_Sheet1.Cells(idxCurrentLine, SAVE_FPS_COL_QUOTATION_PN_TOTALDISCOUNTEDSALEPRICE).Value > 0 Then
                    getAuLine = idxCurrentLine
                End If

                While (numLigneDebut < Me.FPS_PN_Sheet1.RowCount) AndAlso Not (IsLignePrincipale(numLigneDebut, Me.FPS_PN_Sheet1) AndAlso Not (IsLigneSplit(numLigneDebut, Me.FPS_PN_Sheet1)))

                    If Not IsLigneGroupe(numLigneDebut, Me.FPS_PN_Sheet1) Then

                        ' The first row with a positive total becomes the candidate, whether or
                        ' not it is selected.
                        If getAuLine < 0 Then
                            If Me.FPS_PN_Sheet1.Cells(numLigneDebut, SAVE_FPS_COL_QUOTATION_PN_TOTALDISCOUNTEDSALEPRICE).Value > 0 Then
                                getAuLine = numLigneDebut
                            End If
                        Else

                            prixIndex = CInt(Me.FPS_PN_Sheet1.Cells(numLigneDebut, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value)
                            exchangeRateDateDU = Quotation.Lignes(prixIndex).m_ExchangeRateDate
                            numPrice = CInt(Me.FPS_PN_Sheet1.Cells(getAuLine, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value)
                            exchangeRateDateAu = Quotation.Lignes(numPrice).m_ExchangeRateDate

                            ' Once there is a candidate, a later row replaces it only if it is
                            ' selected, its total is not empty, and it is cheaper once both are
                            ' converted into the quotation currency, each at its own date.
                            ' Example: candidate 50, then a selected row at 40 gives 40.
                            If (CBool(Me.FPS_PN_Sheet1.Cells(numLigneDebut, SAVE_FPS_COL_QUOTATION_PN_SELECTION).Value) AndAlso _
                                CBool(Me.FPS_PN_Sheet1.Cells(numLigneDebut, SAVE_FPS_COL_QUOTATION_PN_TOTALDISCOUNTEDSALEPRICE).Text <> "") AndAlso _
                                CBool(m_InfosTauxConversion.ConversionDevise(CDec(Me.FPS_PN_Sheet1.Cells(numLigneDebut, SAVE_FPS_COL_QUOTATION_PN_TOTALDISCOUNTEDSALEPRICE).Value), CInt(Me.FPS_PN_Sheet1.Cells(numLigneDebut, SAVE_FPS_COL_QUOTATION_PN_SALEUNITPRICE_CURRENCY).Value), CInt(CBX_CURRENCY.SelectedValue), exchangeRateDateDU, True) < _
                                m_InfosTauxConversion.ConversionDevise(CDec(Me.FPS_PN_Sheet1.Cells(getAuLine, SAVE_FPS_COL_QUOTATION_PN_TOTALDISCOUNTEDSALEPRICE).Value), CInt(Me.FPS_PN_Sheet1.Cells(getAuLine, SAVE_FPS_COL_QUOTATION_PN_SALEUNITPRICE_CURRENCY).Value), CInt(CBX_CURRENCY.SelectedValue), exchangeRateDateAu, True))) Then
                                getAuLine = numLigneDebut
                            End If

                        End If

                    End If


                    numLigneDebut = numLigneDebut + 1
                End While


                ' If no row had a positive total, the principal row is used anyway, so each
                ' principal block adds exactly one amount.
                If getAuLine < 0 Then
                    getAuLine = idxCurrentLine
                End If

                prixIndex = CInt(Me.FPS_PN_Sheet1.Cells(getAuLine, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value)
                exchangeRateDateAu = Quotation.Lignes(prixIndex).m_ExchangeRateDate
                montantTotalHT += m_InfosTauxConversion.ConversionDevise(CDec(Me.FPS_PN_Sheet1.Cells(getAuLine, SAVE_FPS_COL_QUOTATION_PN_TOTALDISCOUNTEDSALEPRICE).Value), CInt(Me.FPS_PN_Sheet1.Cells(getAuLine, SAVE_FPS_COL_QUOTATION_PN_SALEUNITPRICE_CURRENCY).Value), CInt(CBX_CURRENCY.SelectedValue), exchangeRateDateAu, True) 'Montant Total HT
                idxCurrentLine = numLigneDebut - 1
            End If
        Next


        ' CalculMontantTotalTTC reads this text back after stripping spaces, so the total must
        ' stay parseable in this format.
        TBX_TOTAL_WT.Text = Format(montantTotalHT, "# ##0.0000")
        CalculMontantTotalTTC()

    End Sub

    ''' <summary>
    ''' Derives the VAT-inclusive total from the displayed pre-tax total and the selected VAT rate.
    ''' </summary>
    Private Sub CalculMontantTotalTTC()

        ' The first VAT entry is treated as no rate, and it clears the inclusive total along with
        ' an empty pre-tax total.
        If TBX_TOTAL_WT.Text = "" OrElse CBX_VAT.SelectedIndex = 0 Then
            TBX_TOTAL_IAT.Text = ""
        Else
            ' The combo text is read as a percentage. Example: 1000 with VAT 20 gives 1000 × 1.2 =
            ' 1200.
            TBX_TOTAL_IAT.Text = Format(TBX_TOTAL_WT.Text.Replace(" ", "") * (1 + CDbl(CBX_VAT.Text) / 100), "# ##0.0000")
        End If
    End Sub

    ''' <summary>
    ''' Sums a quotation line's fees into the grid row's costs cell. CalculPrixUnitaireVente then
    ''' divides that cell by the quantity.
    ''' </summary>
    Private Sub CalculMontantFrais(ByVal indexLigneQuotation As Integer, ByVal indexLigneSpread As Integer, ByVal indexSheetView As Integer) ' Ajour de frais

        If Not (Quotation.Lignes(indexLigneQuotation).Frais Is Nothing) Then
            Dim cout As Decimal

            cout = 0
            For i As Integer = 0 To Quotation.Lignes(indexLigneQuotation).Frais.GetUpperBound(0)
                ' Each fee is converted from its own currency into the purchase currency of the
                ' line the grid row points to, at the exchange rate date of indexLigneQuotation.
                cout = cout + m_InfosTauxConversion.ConversionDevise(Quotation.Lignes(indexLigneQuotation).Frais(i).Valeur, Quotation.Lignes(indexLigneQuotation).Frais(i).IDDevise, Quotation.Lignes(CInt(FPS_PN.Sheets(indexSheetView).Cells(indexLigneSpread, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value)).IDDeviseAchat, Quotation.Lignes(indexLigneQuotation).m_ExchangeRateDate, True)

            Next
            ' A zero total leaves any existing costs value in the cell unchanged.
            If cout <> 0 Then
                FPS_PN.Sheets(indexSheetView).Cells(indexLigneSpread, SAVE_FPS_COL_QUOTATION_PN_COSTS).Value = cout
            End If

        End If
    End Sub

    ''' <summary>
    ''' Removes contact number index from Quotation.Contact and EtatsContacts, and renumbers the
    ''' grid's index column to match. The grid row itself is not deleted here.
    ''' </summary>
    Private Sub RetireContactTableau(ByVal index As Integer)


        Dim i As Integer
        For i = 0 To Me.FPS_CONTACT_Sheet1.RowCount - 1

            ' Rows pointing past the removed slot move down one. Example: removing 1 from four
            ' contacts turns stored indexes 2 and 3 into 1 and 2.
            If Me.FPS_CONTACT_Sheet1.Cells(i, Constantes.FPS_COL_QUOTATION_CONTACT_INDEX).Value > index Then
                Me.FPS_CONTACT_Sheet1.Cells(i, Constantes.FPS_COL_QUOTATION_CONTACT_INDEX).Value -= 1
            End If
        Next

        ' Both arrays shift together so that states stay aligned with their contacts.
        For i = index + 1 To Me.Quotation.Contact.GetUpperBound(0)
            Me.Quotation.Contact(i - 1) = Me.Quotation.Contact(i)
            EtatsContacts(i - 1) = EtatsContacts(i)
        Next
        ' Removing the last contact leaves Nothing, not an empty array, so code elsewhere tests
        ' for Nothing.
        If Me.Quotation.Contact.GetUpperBound(0) > 0 Then
            ReDim Preserve Me.Quotation.Contact(Me.Quotation.Contact.GetUpperBound(0) - 1)
        Else
            Me.Quotation.Contact = Nothing
        End If

        If EtatsContacts.GetUpperBound(0) > 0 Then
            ReDim Preserve EtatsContacts(EtatsContacts.GetUpperBound(0) - 1)
        Else
            EtatsContacts = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Appends a copy of Contact to the quotation and adds a matching grid row. With Suppression
    ''' set, all existing contacts and grid rows are cleared first, so the new contact replaces
    ''' them.
    ''' </summary>
    Private Sub AjouterContact(ByVal Contact As TalvoVia.Third.CContact, Optional ByVal Suppression As Boolean = False)
        If Suppression Then
            AfficheInfosContact()
            If Me.Quotation.Contact IsNot Nothing Then
                For i As Integer = 0 To Me.Quotation.Contact.GetUpperBound(0)

                    SupprimerContact(i)

                Next
            End If

            ' Grid rows are cleared after the per-contact removal loop.
            Me.FPS_CONTACT_Sheet1.RowCount = 0

        End If

        ' The array grows by one, or is created with one slot when empty. The new contact always
        ' lands at the upper bound.
        If Me.Quotation.Contact Is Nothing Then
            ReDim Me.Quotation.Contact(0)
        Else
            ReDim Preserve Me.Quotation.Contact(Me.Quotation.Contact.GetUpperBound(0) + 1)

        End If


        ' A new instance is filled field by field, so the stored contact is a separate object from
        ' the one passed in.
        Me.Quotation.Contact(Me.Quotation.Contact.GetUpperBound(0)) = New TalvoVia.Third.CContact

        Me.Quotation.Contact(Me.Quotation.Contact.GetUpperBound(0)).Adresse1 = Contact.Adresse1
        Me.Quotation.Contact(Me.Quotation.Contact.GetUpperBound(0)).Adresse2 = Contact.Adresse2
        Me.Quotation.Contact(Me.Quotation.Contact.GetUpperBound(0)).Adresse3 = Contact.Adresse3
        Me.Quotation.Contact(Me.Quotation.Contact.GetUpperBound(0)).Defaut = Contact.Defaut
        Me.Quotation.Contact(Me.Quotation.Contact.GetUpperBound(0)).Departement = Contact.Departement
        Me.Quotation.Contact(Me.Quotation.Contact.GetUpperBound(0)).Fax = Contact.Fax
        Me.Quotation.Contact(Me.Quotation.Contact.GetUpperBound(0)).Fonction = Contact.Fonction
        Me.Quotation.Contact(Me.Quotation.Contact.GetUpperBound(0)).IDDepartement = Contact.IDDepartement
        Me.Quotation.Contact(Me.Quotation.Contact.GetUpperBound(0)).IDPays = Contact.IDPays
        Me.Quotation.Contact(Me.Quotation.Contact.GetUpperBound(0)).IDSite = Contact.IDSite
        Me.Quotation.Contact(Me.Quotation.Contact.GetUpperBound(0)).IDTiers = Contact.IDTiers
        Me.Quotation.Contact(Me.Quotation.Contact.GetUpperBound(0)).Mail = Contact.Mail
        Me.Quotation.Contact(Me.Quotation.Contact.GetUpperBound(0)).Nom = Contact.Nom
        Me.Quotation.Contact(Me.Quotation.Contact.GetUpperBound(0)).Note = Contact.Note
        Me.Quotation.Contact(Me.Quotation.Contact.GetUpperBound(0)).Portable = Contact.Portable
        Me.Quotation.Contact(Me.Quotation.Contact.GetUpperBound(0)).Prenom = Contact.Prenom
        Me.Quotation.Contact(Me.Quotation.Contact.GetUpperBound(0)).SITA = Contact.SITA
        Me.Quotation.Contact(Me.Quotation.Contact.GetUpperBound(0)).Tel = Contact.Tel
        Me.Quotation.Contact(Me.Quotation.Contact.GetUpperBound(0)).Ville = Contact.Ville
        Me.Quotation.Contact(Me.Quotation.Contact.GetUpperBound(0)).Etat = Contact.Etat
        Me.Quotation.Contact(Me.Quotation.Contact.GetUpperBound(0)).Domicile = Contact.Domicile
        Me.Quotation.Contact(Me.Quotation.Contact.GetUpperBound(0)).ZC = Contact.ZC

        ' This reads as (IDSite <> 0) And (NomSite = ""). A contact with a site but no site name
        ' gets the localized main-site label.
        If Not Contact.IDSite = 0 And Contact.NomSite = "" Then
            Me.Quotation.Contact(Me.Quotation.Contact.GetUpperBound(0)).NomSite = ressource.GetString("Various_MainSite")
        Else
            Me.Quotation.Contact(Me.Quotation.Contact.GetUpperBound(0)).NomSite = Contact.NomSite
        End If

        ' Only the local ByVal parameter is cleared; the caller's reference is not affected.
        Contact = Nothing

        ' ReDim Preserve also creates EtatsContacts when it is Nothing, keeping its upper bound
        ' equal to the contacts array. The new entry is marked Etat.Change.
        ReDim Preserve EtatsContacts(Me.Quotation.Contact.GetUpperBound(0))

        EtatsContacts(Me.Quotation.Contact.GetUpperBound(0)) = Etat.Change

        Dim Index As Integer
        Dim Row As Integer

        ' The grid row stores the array position in its index column, and RetireContactTableau
        ' later renumbers it.
        Index = Me.Quotation.Contact.GetUpperBound(0)
        Row = Me.FPS_CONTACT_Sheet1.RowCount
        Me.FPS_CONTACT_Sheet1.RowCount += 1

        Me.FPS_CONTACT_Sheet1.Cells(Row, Constantes.FPS_COL_QUOTATION_CONTACT_INDEX).Value = Index
        Me.FPS_CONTACT_Sheet1.Cells(Row, Constantes.FPS_COL_QUOTATION_CONTACT_LASTNAME).Value = Me.Quotation.Contact(Index).Nom
        Me.FPS_CONTACT_Sheet1.Cells(Row, Constantes.FPS_COL_QUOTATION_CONTACT_FIRSTNAME).Value = Me.Quotation.Contact(Index).Prenom
        Me.FPS_CONTACT_Sheet1.Cells(Row, Constantes.FPS_COL_QUOTATION_CONTACT_PHONE).Value = Me.Quotation.Contact(Index).Tel
        Me.FPS_CONTACT_Sheet1.Cells(Row, Constantes.FPS_COL_QUOTATION_CONTACT_MOBILE).Value = Me.Quotation.Contact(Index).Portable
        Me.FPS_CONTACT_Sheet1.Cells(Row, Constantes.FPS_COL_QUOTATION_CONTACT_FAX).Value = Me.Quotation.Contact(Index).Fax
        Me.FPS_CONTACT_Sheet1.Cells(Row, Constantes.FPS_COL_QUOTATION_CONTACT_MAIL).Value = Me.Quotation.Contact(Index).Mail
        Me.FPS_CONTACT_Sheet1.Cells(Row, Constantes.FPS_COL_QUOTATION_CONTACT_SITE).Value = Me.Quotation.Contact(Index).NomSite


        Me.FPS_CONTACT_Sheet1.Cells(Row, Constantes.FPS_COL_QUOTATION_CONTACT_FUNCTION).Value = Me.Quotation.Contact(Index).Fonction

        Me.FPS_CONTACT_Sheet1.Cells(Row, Constantes.FPS_COL_QUOTATION_CONTACT_DEPARTMENT).Value = Me.Quotation.Contact(Index).Departement

        Me.FPS_CONTACT_Sheet1.Cells(Row, Constantes.FPS_COL_QUOTATION_CONTACT_DEFAULT).Value = Me.Quotation.Contact(Index).Defaut

        ' Marks the contacts, and through SetChangement the form, as modified.
        ChangementContact = True

        SetChangement()

    End Sub

End Class
