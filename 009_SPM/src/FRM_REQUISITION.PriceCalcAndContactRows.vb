' Recomputes the pricing cells of a requisition row in the FPS_REQUISITION grid and keeps the
' requisition's contact list in step with the FPS_CONTACT grid. CalculMarge and
' CalculPrixUnitaireVente are inverses of each other. Both compare a sale price with the purchase
' price plus per-unit costs, converted into the sale currency at the line's exchange-rate date.
' One derives the margin from the sale price, the other the sale price from the margin, and both
' then call CalculMontantTotalHT. CalculPrixRemise and CalculRemise form a similar pair around the
' discounted price stored on the requisition line. Grid rows reach their requisition line or
' contact through an index column, so Requisition.Contact, EtatsContacts and that column must stay
' aligned when contacts are added or removed.
Imports System.Data
Imports VB = Microsoft.VisualBasic
Imports CrystalDecisions.Shared


Partial Public Class FRM_REQUISITION
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument
    Implements I_Document_InfosAble

    '--------------------------------------------------------------------------------------------
    ' Nom: CalculMarge
    ' Description: Résultat de la fonction:  Marge   
    '--------------------------------------------------------------------------------------------
    Private Sub CalculMarge(ByVal indexLigne As Integer, ByVal indexSheetView As Integer)
        ' Writes a margin ratio into the margin cell: net revenue per sale unit, divided by full
        ' cost per purchase unit, minus one. A zero purchase price or a non-Normal special case
        ' gives a margin of 0.
        Dim aft_PrixUnitaireNetVente As Decimal
        Dim l_PrixUnitaireRevient As Decimal
        Dim l_IndexLigneRequisition As Integer
        Dim l_remise, AgentMargin As Decimal
        Dim aft_PrixUnitaireAchat_2 As Decimal
        Dim afp_ModeEffective As DateTime
        Dim l_CoefficientPoids_Car1 As Decimal = 1
        Dim l_CoefficientPoids_Car2 As Decimal = 1

        ' With a zero purchase price there is nothing to divide by, so the margin is forced to 0.
        ' This branch still falls through to CalculMontantTotalHT.
        If FPS_REQUISITION.Sheets(indexSheetView).Cells(indexLigne, SAVE_FPS_COL_REQUISITION_PN_PURCHASEUNITPRICE).Value <> 0 Then
            ' The grid row's index column gives the position of the matching entry in
            ' Requisition.Lignes.
            l_IndexLigneRequisition = FPS_REQUISITION.Sheets(indexSheetView).Cells(indexLigne, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value

            '-->cas particulier:  si on a un cas particulier on met la marge de la ligne à 0 
            ' cas ou ce n'est pas une marge qui est mentionné
            If (Requisition.Lignes(l_IndexLigneRequisition).m_CasParticulier = TalvoVia.CLigneCmdClient.TypeCasParticulier.Normal) Then

                ' The same exchange-rate date is used for every conversion on this line, so
                ' repeated recalculations give stable results.
                afp_ModeEffective = Requisition.Lignes(l_IndexLigneRequisition).m_ExchangeRateDate

                aft_PrixUnitaireNetVente = CDec(FPS_REQUISITION.Sheets(indexSheetView).Cells(indexLigne, SAVE_FPS_COL_REQUISITION_PN_SALEUNITPRICE).Value)
                l_remise = CDec(FPS_REQUISITION.Sheets(indexSheetView).Cells(indexLigne, SAVE_FPS_COL_REQUISITION_PN_DISCOUNT).Value)
                AgentMargin = CDec(FPS_REQUISITION.Sheets(indexSheetView).Cells(indexLigne, SAVE_FPS_COL_REQUISITION_PN_AGENTMARGIN).Value)

                ' Spreads the row's total costs over its quantity to get a per-unit cost. When
                ' this test fails, the unit cost stays 0 and only the purchase price counts.
                If FPS_REQUISITION.Sheets(indexSheetView).Cells(indexLigne, SAVE_FPS_COL_REQUISITION_PN_QTY).Value <> Nothing Then
                    l_PrixUnitaireRevient = FPS_REQUISITION.Sheets(indexSheetView).Cells(indexLigne, SAVE_FPS_COL_REQUISITION_PN_COSTS).Value / FPS_REQUISITION.Sheets(indexSheetView).Cells(indexLigne, SAVE_FPS_COL_REQUISITION_PN_QTY).Value
                End If

                ' Costs are added before conversion, so they are treated as being in the purchase
                ' currency. The purchase-currency cell value is first resolved through the
                ' sale-currency combo's SearchText, while the sale-currency cell value is passed
                ' as it is.
                aft_PrixUnitaireAchat_2 = m_InfosTauxConversion.ConversionDevise(FPS_REQUISITION.Sheets(indexSheetView).Cells(indexLigne, SAVE_FPS_COL_REQUISITION_PN_PURCHASEUNITPRICE).Value + l_PrixUnitaireRevient, ComboSpreadRequisitionSaleUnitCurr.SearchText(FPS_REQUISITION.Sheets(indexSheetView).Cells(indexLigne, SAVE_FPS_COL_REQUISITION_PN_PURCHASEUNITPRICE_CURRENCY).Value), FPS_REQUISITION.Sheets(indexSheetView).Cells(indexLigne, SAVE_FPS_COL_REQUISITION_PN_SALEUNITPRICE_CURRENCY).Value, afp_ModeEffective, True)

                ' UOM coefficients apply only when the sale-UOM cell is a combo; otherwise both
                ' stay 1. Both the sale UOM and the purchase UOM values are turned into indexes of
                ' the line's UOM list through the sale-UOM combo.
                If TypeOf FPS_REQUISITION.Sheets(indexSheetView).Cells(indexLigne, SAVE_FPS_COL_REQUISITION_PN_SALEUOM).CellType Is CSpreadCombo Then
                    l_CoefficientPoids_Car1 = Requisition.Lignes(FPS_REQUISITION.Sheets(indexSheetView).Cells(indexLigne, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).UOM(CType(FPS_REQUISITION.Sheets(indexSheetView).Cells(indexLigne, SAVE_FPS_COL_REQUISITION_PN_SALEUOM).CellType, CSpreadCombo).getIndexFromValue(FPS_REQUISITION.Sheets(indexSheetView).Cells(indexLigne, SAVE_FPS_COL_REQUISITION_PN_SALEUOM).Value)).Valeur
                    l_CoefficientPoids_Car2 = Requisition.Lignes(FPS_REQUISITION.Sheets(indexSheetView).Cells(indexLigne, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).UOM(CType(FPS_REQUISITION.Sheets(indexSheetView).Cells(indexLigne, SAVE_FPS_COL_REQUISITION_PN_SALEUOM).CellType, CSpreadCombo).getIndexFromValue(FPS_REQUISITION.Sheets(indexSheetView).Cells(indexLigne, SAVE_FPS_COL_REQUISITION_PN_IDPURCHASEUOM).Value)).Valeur
                End If
                If aft_PrixUnitaireAchat_2 <> 0 Then
                    ' Example with both coefficients 1: sale 150, discount 0.1, agent margin 0,
                    ' purchase 100, costs 200 over quantity 10. The unit cost is 20, so the
                    ' purchase amount is 120 if the conversion keeps it. The margin is 150 × 0.9 /
                    ' 120 − 1 = 0.125.
                    FPS_REQUISITION.Sheets(indexSheetView).Cells(indexLigne, SAVE_FPS_COL_REQUISITION_PN_MARGIN).Value = (aft_PrixUnitaireNetVente * l_CoefficientPoids_Car1 * (1 - (l_remise + AgentMargin))) / (aft_PrixUnitaireAchat_2 * l_CoefficientPoids_Car2) - 1
                Else
                    FPS_REQUISITION.Sheets(indexSheetView).Cells(indexLigne, SAVE_FPS_COL_REQUISITION_PN_MARGIN).Value = 0
                End If
            Else
                ' A special-case line leaves here before CalculMontantTotalHT, so the totals are
                ' not refreshed on this path.
                FPS_REQUISITION.Sheets(indexSheetView).Cells(indexLigne, SAVE_FPS_COL_REQUISITION_PN_MARGIN).Value = 0
                Exit Sub
            End If

        Else
            FPS_REQUISITION.Sheets(indexSheetView).Cells(indexLigne, SAVE_FPS_COL_REQUISITION_PN_MARGIN).Value = 0
        End If


        ' Totals are refreshed only after the margin cell holds its new value.
        CalculMontantTotalHT()
    End Sub

    '--------------------------------------------------------------------------------------------
    ' Nom: CalculPrixDeviseClient
    ' Description: Calcul l'ensemble des cases correspondant au prix dans les différentes devises client   en fonction    Finance!Prix
    ' 
    ' Postcondition: les colonnes des différentes devises client  sont recalculées
    '--------------------------------------------------------------------------------------------
    Private Sub CalculPrixDeviseClient(ByVal indexLigne As Integer, ByVal indexSheetView As Integer)
        ' Customer-currency columns are contiguous from
        ' SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY. The column at offset k shows the price in
        ' Client.Devises(k); with three columns, they map to Devises(0), (1) and (2). Each is
        ' converted from the sale unit price, so this must run after that cell is final. It does
        ' not refresh the totals.
        Dim l_IndexLigneRequisition As Integer
        If FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY > 0 Then
            l_IndexLigneRequisition = FPS_REQUISITION.Sheets(indexSheetView).Cells(indexLigne, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value
            Dim index As Integer
            For index = SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY To SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY + FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY - 1
                FPS_REQUISITION.Sheets(indexSheetView).Cells(indexLigne, index).Value = m_InfosTauxConversion.ConversionDevise(FPS_REQUISITION.Sheets(indexSheetView).Cells(indexLigne, SAVE_FPS_COL_REQUISITION_PN_SALEUNITPRICE).Value, FPS_REQUISITION.Sheets(indexSheetView).Cells(indexLigne, SAVE_FPS_COL_REQUISITION_PN_SALEUNITPRICE_CURRENCY).Value, Client.Devises(index - SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY), Requisition.Lignes(l_IndexLigneRequisition).m_ExchangeRateDate, True)
            Next
        End If
    End Sub

    '--------------------------------------------------------------------------------------------
    'calcul la colonne prix unitaire net de vente   en fonction de la colonne prix unitaire après application de la remise et du taux de change
    '--------------------------------------------------------------------------------------------
    Private Sub CalculPrixUnitaireVente(ByVal indexGrid As Integer, ByVal indexSheetView As Integer)
        '==============================================
        Dim IndexLigneRequisition As Integer
        ' Solves the CalculMarge formula for the sale price: purchase amount × purchase-UOM
        ' coefficient × (1 + margin) / (1 − (discount + agent margin)) / sale-UOM coefficient.
        ' Unlike CalculMarge, it does not test the special-case flag or a zero purchase price.
        Dim l_PrixUnitaireRevient, PrixUnitaireNetVente_1 As Decimal
        Dim marge, remise, agentMargin As Decimal
        Dim aft_PrixUnitaireAchat_2 As Decimal
        Dim l_CoefficientPoids_Car1 As Decimal = 1

        IndexLigneRequisition = FPS_REQUISITION.Sheets(indexSheetView).Cells(indexGrid, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value

        ' Same per-unit cost guard as in CalculMarge; when it is skipped, the unit cost stays 0.
        If FPS_REQUISITION.Sheets(indexSheetView).Cells(indexGrid, SAVE_FPS_COL_REQUISITION_PN_QTY).Value <> Nothing Then
            l_PrixUnitaireRevient = FPS_REQUISITION.Sheets(indexSheetView).Cells(indexGrid, SAVE_FPS_COL_REQUISITION_PN_COSTS).Value / FPS_REQUISITION.Sheets(indexSheetView).Cells(indexGrid, SAVE_FPS_COL_REQUISITION_PN_QTY).Value
        End If

        ' The conversion matches CalculMarge exactly (same amount, currency lookup and date), so a
        ' margin computed there reproduces this sale price.
        aft_PrixUnitaireAchat_2 = m_InfosTauxConversion.ConversionDevise(FPS_REQUISITION.Sheets(indexSheetView).Cells(indexGrid, SAVE_FPS_COL_REQUISITION_PN_PURCHASEUNITPRICE).Value + l_PrixUnitaireRevient, ComboSpreadRequisitionSaleUnitCurr.SearchText(FPS_REQUISITION.Sheets(indexSheetView).Cells(indexGrid, SAVE_FPS_COL_REQUISITION_PN_PURCHASEUNITPRICE_CURRENCY).Value), FPS_REQUISITION.Sheets(indexSheetView).Cells(indexGrid, SAVE_FPS_COL_REQUISITION_PN_SALEUNITPRICE_CURRENCY).Value, Requisition.Lignes(IndexLigneRequisition).m_ExchangeRateDate, True)

        '21/05/2008
        '+ changement taux de marge
        '+ changement taux de remise
        '--> si une devise de l'utilisateur a changé alors on applique le taux a partir de cette devise
        marge = CDec(FPS_REQUISITION.Sheets(indexSheetView).Cells(indexGrid, SAVE_FPS_COL_REQUISITION_PN_MARGIN).Value)
        ' Discount and agent margin are subtracted together from 1, so their sum is the share of
        ' the gross price that is not kept.
        remise = FPS_REQUISITION.Sheets(indexSheetView).Cells(indexGrid, SAVE_FPS_COL_REQUISITION_PN_DISCOUNT).Value
        agentMargin = FPS_REQUISITION.Sheets(indexSheetView).Cells(indexGrid, SAVE_FPS_COL_REQUISITION_PN_AGENTMARGIN).Value
        ' Both coefficients default to 1 when the sale-UOM cell is not a combo, which reduces the
        ' formula to purchase × (1 + margin) / (1 − deductions).
        PrixUnitaireNetVente_1 = 1
        l_CoefficientPoids_Car1 = 1
        If TypeOf FPS_REQUISITION.Sheets(indexSheetView).Cells(indexGrid, SAVE_FPS_COL_REQUISITION_PN_SALEUOM).CellType Is CSpreadCombo Then

            ' Despite its name, PrixUnitaireNetVente_1 holds the sale-UOM coefficient and
            ' l_CoefficientPoids_Car1 the purchase-UOM one, the reverse of CalculMarge's Car1.
            ' Round trip with the CalculMarge example: 120 × 1.125 / 0.9 = 150.
            PrixUnitaireNetVente_1 = Requisition.Lignes(FPS_REQUISITION.Sheets(indexSheetView).Cells(indexGrid, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).UOM(CType(FPS_REQUISITION.Sheets(indexSheetView).Cells(indexGrid, SAVE_FPS_COL_REQUISITION_PN_SALEUOM).CellType, CSpreadCombo).getIndexFromValue(FPS_REQUISITION.Sheets(indexSheetView).Cells(indexGrid, SAVE_FPS_COL_REQUISITION_PN_SALEUOM).Value)).Valeur
            l_CoefficientPoids_Car1 = Requisition.Lignes(FPS_REQUISITION.Sheets(indexSheetView).Cells(indexGrid, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).UOM(CType(FPS_REQUISITION.Sheets(indexSheetView).Cells(indexGrid, SAVE_FPS_COL_REQUISITION_PN_SALEUOM).CellType, CSpreadCombo).getIndexFromValue(FPS_REQUISITION.Sheets(indexSheetView).Cells(indexGrid, SAVE_FPS_COL_REQUISITION_PN_IDPURCHASEUOM).Value)).Valeur
        End If
        ' Pour avoir le prix unitaire il faut diviser par le coeffecient qui a permis de passer du PUN Achat au PUN vente
        FPS_REQUISITION.Sheets(indexSheetView).Cells(indexGrid, SAVE_FPS_COL_REQUISITION_PN_SALEUNITPRICE).Value = aft_PrixUnitaireAchat_2 * l_CoefficientPoids_Car1 * (1 + marge) / (1 - (remise + agentMargin)) / PrixUnitaireNetVente_1

        '<--
        CalculMontantTotalHT()
    End Sub

    '--------------------------------------------------------------------------------------------
    ' Nom: CalculPrixRemise
    '--------------------------------------------------------------------------------------------
    Private Sub CalculPrixRemise(ByVal indexLigne As Integer, ByVal indexSheetView As Integer)
        ' Stores the discounted price on the requisition line, not in the grid. For example, sale
        ' 150 with discount 0.1 stores 135. CalculRemise later reads this value back.
        Dim l_PrixUnitaireNetVente, l_remise As Decimal

        l_PrixUnitaireNetVente = FPS_REQUISITION.Sheets(indexSheetView).Cells(indexLigne, SAVE_FPS_COL_REQUISITION_PN_SALEUNITPRICE).Value
        l_remise = FPS_REQUISITION.Sheets(indexSheetView).Cells(indexLigne, SAVE_FPS_COL_REQUISITION_PN_DISCOUNT).Value
        Requisition.Lignes(FPS_REQUISITION.Sheets(indexSheetView).Cells(indexLigne, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).PrixUnitaireRemise = l_PrixUnitaireNetVente * (1 - l_remise)
    End Sub

    '--------------------------------------------------------------------------------------------
    ' Nom: CalculRemise
    '--------------------------------------------------------------------------------------------
    Private Sub CalculRemise(ByVal indexLigne As Integer, ByVal indexSheetView As Integer)
        ' Recomputes the discount so that the stored discounted price stays fixed when the sale
        ' price changes. With 135 stored and the sale price changed to 180, the discount becomes 1
        ' − 135/180 = 0.25. The sale price cell must be nonzero.
        Dim l_PrixUnitaireNetVenteRemise, l_PrixUnitaireNetVente As Decimal

        l_PrixUnitaireNetVenteRemise = Requisition.Lignes(FPS_REQUISITION.Sheets(indexSheetView).Cells(indexLigne, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).PrixUnitaireRemise
        l_PrixUnitaireNetVente = FPS_REQUISITION.Sheets(indexSheetView).Cells(indexLigne, SAVE_FPS_COL_REQUISITION_PN_SALEUNITPRICE).Value
        FPS_REQUISITION.Sheets(indexSheetView).Cells(indexLigne, SAVE_FPS_COL_REQUISITION_PN_DISCOUNT).Value = 1 - (l_PrixUnitaireNetVenteRemise / l_PrixUnitaireNetVente)

    End Sub

    '--------------------------------------------------------------------------------------------
    ' Précondition:  Devise principale
    '--------------------------------------------------------------------------------------------
    Private Sub CalculMontantFrais(ByVal indexLigneRequisition As Integer, ByVal indexLigneSpread As Integer, ByVal indexSheetView As Integer)
        ' Sums every fee of the line, each converted from its own currency into the purchase
        ' currency at the line's exchange-rate date, and writes the total as the row's costs. The
        ' fees and the date come from indexLigneRequisition, while the target currency comes from
        ' the line that the grid row's index column points to.
        Dim index As Integer
        Dim montantFrais As Decimal
        ' A line without a fee array leaves the costs cell untouched.
        If Requisition.Lignes(indexLigneRequisition).Frais IsNot Nothing Then
            montantFrais = 0

            For index = 0 To Requisition.Lignes(indexLigneRequisition).Frais.GetUpperBound(0)
                '=>devise principale
                montantFrais += m_InfosTauxConversion.ConversionDevise( _
                                                     Requisition.Lignes(indexLigneRequisition).Frais(index).Valeur, _
                                                     Requisition.Lignes(indexLigneRequisition).Frais(index).IDDevise, _
                                                     Requisition.Lignes(FPS_REQUISITION.Sheets(indexSheetView).Cells(indexLigneSpread, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).IDDeviseAchat, _
                                                     Requisition.Lignes(indexLigneRequisition).m_ExchangeRateDate, True)
            Next
            ' A zero total leaves the costs cell at its previous value instead of writing 0.
            If montantFrais <> 0 Then
                FPS_REQUISITION.Sheets(indexSheetView).Cells(indexLigneSpread, SAVE_FPS_COL_REQUISITION_PN_COSTS).Value = montantFrais
            End If

        End If
    End Sub

    '--------------------------------------------------------------------------------------------
    ' Description: Décale et efface un contact dans le tableau des contacts et de l'FpSpread
    '--------------------------------------------------------------------------------------------
    Private Sub RetireContactTableau(ByVal index As Integer)
        ' Removes the contact at position index from Requisition.Contact and EtatsContacts, and
        ' renumbers the grid's index column. Grid rows themselves are not removed here. Example:
        ' removing 1 from [A,B,C] gives [A,C], and grid indexes 0,1,2 become 0,1,1.
        Dim r As Integer
        For r = 0 To FPS_CONTACT_Sheet1.RowCount - 1
            ' Only indexes above the removed one shift down. The row that pointed to the removed
            ' contact keeps its value.
            If FPS_CONTACT_Sheet1.Cells(r, Constantes.FPS_COL_REQUISITION_CONTACT_INDEX).Value > index Then
                FPS_CONTACT_Sheet1.Cells(r, Constantes.FPS_COL_REQUISITION_CONTACT_INDEX).Value -= 1
            End If
        Next
        ' Shifts every later entry down one place in both arrays. This relies on both arrays
        ' having the same length.
        For r = index + 1 To Requisition.Contact.GetUpperBound(0)
            Requisition.Contact(r - 1) = Requisition.Contact(r)
            EtatsContacts(r - 1) = EtatsContacts(r)
        Next

        ' When a single element remains, the array becomes Nothing rather than an empty array, so
        ' readers must check for Nothing.
        If Requisition.Contact.GetUpperBound(0) > 0 Then
            ReDim Preserve Requisition.Contact(Requisition.Contact.GetUpperBound(0) - 1)
        Else
            Requisition.Contact = Nothing
        End If
        ' EtatsContacts is shrunk the same way so that its length keeps matching
        ' Requisition.Contact.
        If EtatsContacts.GetUpperBound(0) > 0 Then
            ReDim Preserve EtatsContacts(EtatsContacts.GetUpperBound(0) - 1)
        Else
            EtatsContacts = Nothing
        End If

    End Sub

    '--------------------------------------------------------------------------------------------
    ' Description: Ajout d'un Contact
    '--------------------------------------------------------------------------------------------
    Private Sub AjouterContact(ByVal Contact As TalvoVia.Third.CContact, Optional ByVal Suppression As Boolean = False)
        ' Appends a copy of the given contact to Requisition.Contact, marks it as changed in
        ' EtatsContacts, and adds a grid row pointing to it. With Suppression set, existing
        ' contacts and grid rows are cleared first.
        Dim i As Integer
        Dim NouvelleLigne As Integer
        If Suppression = True Then
            ' The input fields are cleared before the contacts are removed, per the existing note,
            ' so the next display really reassigns them.
            AfficheInfosContact()  ' il est nécessaire de vider les zones de saisies afin que lors du prochain affichages elles soient réelement affecté
            If Not Requisition.Contact Is Nothing Then
                ' The For bound is evaluated once, so the loop calls SupprimerContact for each
                ' position that existed at the start.
                For i = 0 To Requisition.Contact.GetUpperBound(0)
                    SupprimerContact(i)
                Next
            End If
            ' Empties the contact grid so that the new row becomes the only one.
            FPS_CONTACT_Sheet1.RowCount = 0
        End If


        ' An empty list is created with one slot; otherwise it grows by one, keeping the existing
        ' entries.
        If Requisition.Contact Is Nothing Then
            ReDim Requisition.Contact(0)
        Else
            ReDim Preserve Requisition.Contact(Requisition.Contact.GetUpperBound(0) + 1)
        End If
        ' The contact is copied field by field into a new object, so the stored entry is not the
        ' caller's instance.
        Requisition.Contact(Requisition.Contact.GetUpperBound(0)) = New TalvoVia.Third.CContact
        Requisition.Contact(Requisition.Contact.GetUpperBound(0)).Adresse1 = Contact.Adresse1
        Requisition.Contact(Requisition.Contact.GetUpperBound(0)).Adresse2 = Contact.Adresse2
        Requisition.Contact(Requisition.Contact.GetUpperBound(0)).Adresse3 = Contact.Adresse3
        Requisition.Contact(Requisition.Contact.GetUpperBound(0)).Defaut = Contact.Defaut
        Requisition.Contact(Requisition.Contact.GetUpperBound(0)).Fax = Contact.Fax
        Requisition.Contact(Requisition.Contact.GetUpperBound(0)).Fonction = Contact.Fonction
        Requisition.Contact(Requisition.Contact.GetUpperBound(0)).IDDepartement = Contact.IDDepartement
        Requisition.Contact(Requisition.Contact.GetUpperBound(0)).Departement = Contact.Departement
        Requisition.Contact(Requisition.Contact.GetUpperBound(0)).IDPays = Contact.IDPays
        Requisition.Contact(Requisition.Contact.GetUpperBound(0)).IDSite = Contact.IDSite
        Requisition.Contact(Requisition.Contact.GetUpperBound(0)).Mail = Contact.Mail
        Requisition.Contact(Requisition.Contact.GetUpperBound(0)).Nom = Contact.Nom
        Requisition.Contact(Requisition.Contact.GetUpperBound(0)).NomSite = Contact.NomSite
        Requisition.Contact(Requisition.Contact.GetUpperBound(0)).Note = Contact.Note
        Requisition.Contact(Requisition.Contact.GetUpperBound(0)).Portable = Contact.Portable
        Requisition.Contact(Requisition.Contact.GetUpperBound(0)).Prenom = Contact.Prenom
        Requisition.Contact(Requisition.Contact.GetUpperBound(0)).SITA = Contact.SITA
        Requisition.Contact(Requisition.Contact.GetUpperBound(0)).Tel = Contact.Tel
        Requisition.Contact(Requisition.Contact.GetUpperBound(0)).Ville = Contact.Ville
        Requisition.Contact(Requisition.Contact.GetUpperBound(0)).ZC = Contact.ZC
        ' A contact with a site ID but no site name is shown with the localized main-site label.
        If Contact.IDSite <> 0 And Contact.NomSite = "" Then
            Requisition.Contact(Requisition.Contact.GetUpperBound(0)).NomSite = ressource.GetString("Various_MainSite")
        Else
            Requisition.Contact(Requisition.Contact.GetUpperBound(0)).NomSite = Contact.NomSite
        End If
        ' Contact is passed ByVal, so this clears only the local reference; the caller's object is
        ' unaffected.
        Contact = Nothing

        ' Keeps EtatsContacts the same length as Requisition.Contact. ReDim Preserve also creates
        ' the array when it is Nothing.
        ReDim Preserve EtatsContacts(Requisition.Contact.GetUpperBound(0))
        EtatsContacts(Requisition.Contact.GetUpperBound(0)) = Etat.Change


        ' The grid row stores the new contact's array position in its index column;
        ' RetireContactTableau renumbers that column on removal.
        NouvelleLigne = Requisition.Contact.GetUpperBound(0)
        i = FPS_CONTACT_Sheet1.RowCount
        FPS_CONTACT_Sheet1.RowCount += 1
        FPS_CONTACT_Sheet1.Cells(i, Constantes.FPS_COL_REQUISITION_CONTACT_INDEX).Value = NouvelleLigne
        FPS_CONTACT_Sheet1.Cells(i, Constantes.FPS_COL_REQUISITION_CONTACT_LASTNAME).Value = Requisition.Contact(NouvelleLigne).Nom
        FPS_CONTACT_Sheet1.Cells(i, Constantes.FPS_COL_REQUISITION_CONTACT_FIRSTNAME).Value = Requisition.Contact(NouvelleLigne).Prenom
        FPS_CONTACT_Sheet1.Cells(i, Constantes.FPS_COL_REQUISITION_CONTACT_PHONE).Value = Requisition.Contact(NouvelleLigne).Tel
        FPS_CONTACT_Sheet1.Cells(i, Constantes.FPS_COL_REQUISITION_CONTACT_MOBILE).Value = Requisition.Contact(NouvelleLigne).Portable
        FPS_CONTACT_Sheet1.Cells(i, Constantes.FPS_COL_REQUISITION_CONTACT_FAX).Value = Requisition.Contact(NouvelleLigne).Fax
        FPS_CONTACT_Sheet1.Cells(i, Constantes.FPS_COL_REQUISITION_CONTACT_MAIL).Value = Requisition.Contact(NouvelleLigne).Mail
        FPS_CONTACT_Sheet1.Cells(i, Constantes.FPS_COL_REQUISITION_CONTACT_SITE).Value = Requisition.Contact(NouvelleLigne).NomSite
        FPS_CONTACT_Sheet1.Cells(i, Constantes.FPS_COL_REQUISITION_CONTACT_FUNCTION).Value = Requisition.Contact(NouvelleLigne).Fonction
        FPS_CONTACT_Sheet1.Cells(i, Constantes.FPS_COL_REQUISITION_CONTACT_DEPARTMENT).Value = Requisition.Contact(NouvelleLigne).Departement
        FPS_CONTACT_Sheet1.Cells(i, Constantes.FPS_COL_REQUISITION_CONTACT_DEFAULT).Value = Requisition.Contact(NouvelleLigne).Defaut
        ' Marks the contacts and the document as modified so that the change is picked up later.
        ChangementContact = True
        SetChangement(True)
    End Sub

End Class
