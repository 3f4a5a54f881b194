Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports TalvoVia

Partial Public Class frm_customerInvoice

#Region "Informations générales"
    ''' <summary>
    ''' Affiche l'en-tête de la facture (numéro, client, dates, site, devise, TVA, paiement,
    ''' note, banette, statut) puis ses lignes.
    ''' </summary>
    Private Sub AfficheGeneralInfos()
        TBX_NUMBER.Text = Facture.Numero
        TBX_CUSTOMER.Text = Facture.Tiers
        TBX_CUSTOMER.initIdTiers(Facture.IDTiers)
        TBX_CUSTOMERREF.Text = Facture.ReferenceTiers
        TBX_NRVAT.Text = Facture.NRTVA
        TBX_USER.Text = Facture.Operateur
        RTB_NOTE.Text = Facture.Commentaire
        TBX_TRAY.Text = Facture.Banette
        ' A Date compared with Nothing is the default Date value, so an unset date leaves the
        ' picker showing what it already had.
        If Facture.DateCaptured <> Nothing Then DTP_DATE.Value = Facture.DateCaptured
        If Facture.DateDebutEcheance <> Nothing Then DTP_STARTINGDATE.Value = Facture.DateDebutEcheance
        If Facture.DateEcheance <> Nothing Then DTP_DATEOFPAYMENT.Value = Facture.DateEcheance
        ' SelectionneValeur returns without touching the combo when the ID is 0, so an invoice
        ' with no site, currency, VAT or payment data keeps the combos' current selection.
        SelectionneValeur(CBX_SITE, Facture.IDSite)
        SelectionneValeur(CBX_CURRENCY, Facture.IDDevise)
        SelectionneValeur(CBX_VAT, Facture.IDTVA)
        SelectionneValeur(CBX_PAYMENTMODE, Facture.IDModePaiement)
        SelectionneValeur(CBX_DELAY_PAYMENT, Facture.IDDelaisPaiement)
        ' The status ID is looked up in the status combo to get a resource key, and that key is
        ' then localized. The text is skipped when the ID is 0 or the combo is not yet built.
        If Facture.InfosStatut.IDStatut <> 0 AndAlso ComboSpreadStatus IsNot Nothing Then TBX_STATUS.Text = ressource.GetString(ComboSpreadStatus.SearchValue(Facture.InfosStatut.IDStatut))
        ' The stored option counts from 1 and the combo index counts from 0, so option 2 selects
        ' index 1. A value below 1 leaves the combo as it is.
        If Facture.m_ExchangeRateDateOption >= 1 Then CBX_OPTIONEXCHANGERATEDATE.SelectedIndex = Facture.m_ExchangeRateDateOption - 1
        ' The rows are emptied first so that AfficheLignes does not add the lines after rows left
        ' from an earlier display.
        FPS_INVOICE_Sheet1.RowCount = 0
        AfficheLignes()
    End Sub

    ''' <summary>
    ''' Choisit dans la liste l'élément de valeur Valeur (0 : la liste reste telle quelle).
    ''' </summary>
    Private Sub SelectionneValeur(ByVal Liste As ComboBox, ByVal Valeur As Integer)
        ' An ID of 0 stands for "no value". Treating it as a search would end with some unrelated
        ' item selected.
        If Valeur = 0 Then Exit Sub
        ' Each item is made the selection in turn, and the loop stops on the first one whose
        ' SelectedValue equals Valeur. With no match the loop ends with the last item selected,
        ' and an empty list changes nothing.
        For Each Item As Object In Liste.Items
            Liste.SelectedItem = Item
            If Liste.SelectedValue = Valeur Then Exit For
        Next
    End Sub
#End Region

#Region "Affichage des lignes"
    ''' <summary>
    ''' Copie dans la ligne du spread les informations de la ligne de facture : identifiants,
    ''' commande et mouvement, traçabilité, unités (combo des unités de la ligne), quantités
    ''' (la quantité restante ne dépasse pas ce qui reste à facturer), prix, frais et certificat.
    ''' </summary>
    Private Sub AfficheInfosCommunesLigne(ByVal IndexLigne As Integer, ByVal IndexSpread As Integer, ByVal SheetView As SheetView)
        ' IndexLigne is the position in Facture.Lignes and IndexSpread is the row in SheetView.
        ' The two differ because group rows and split rows also take sheet rows.
        Dim Ligne As CLigneInvoice = Facture.Lignes(IndexLigne)
        ' CalculMontantFrais takes a sheet position rather than a SheetView, so the position is
        ' looked up once here.
        Dim IndexSheet As Integer = FPS_INVOICE.Sheets.IndexOf(SheetView)
        Dim ComboUOM As CSpreadCombo = Nothing
        ' When the line has no unit list, the unit cell keeps its current cell type and ComboUOM
        ' stays Nothing, which later skips the base-unit labels.
        If Ligne.UOM IsNot Nothing Then
            ' There is one ComboItem per unit, filled with the unit's ID and label. The elements
            ' are assigned field by field without New.
            Dim Unites(Ligne.UOM.GetUpperBound(0)) As ComboItem
            For i As Integer = 0 To Ligne.UOM.GetUpperBound(0)
                Unites(i).m_ID = Ligne.UOM(i).IDUOM
                Unites(i).m_Libelle = Ligne.UOM(i).UOM
            Next
            ComboUOM = New CSpreadCombo(Unites, -1)
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_INVOICE_UOM).CellType = ComboUOM
        End If

        ' The INDEX column links the sheet row back to Facture.Lignes. ReComputeQtyForLgnGr,
        ' ValidateFacture and the removal code read it to find the line.
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_INVOICE_INDEX).Value = IndexLigne
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_INVOICE_IDLIGNE).Value = Ligne.IDLigne
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_INVOICE_IDPN).Value = Ligne.IDPN
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_INVOICE_SELECTION).Value = Ligne.m_SelectionCreditNote
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_INVOICE_DESCRIPTION).Value = Ligne.Description
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_INVOICE_ORDERNUMBER).Value = Ligne.NumeroCommande
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_INVOICE_DELIVERYNUMBER).Value = Ligne.NumeroMouvement
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_INVOICE_COND).Value = Ligne.Condition
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_INVOICE_SN).Value = Ligne.SN
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_INVOICE_BN).Value = Ligne.BN
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_INVOICE_MANUFDATE).Value = Ligne.DateFab
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_INVOICE_CUREDATE).Value = Ligne.DateSortie
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_INVOICE_EXPDATE).Value = Ligne.DatePeremption

        ' An IDUOM of 0 leaves the unit cell empty rather than selecting a missing entry.
        If Ligne.IDUOM <> 0 Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_INVOICE_UOM).Value = Ligne.IDUOM
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_INVOICE_QTY).Value = Ligne.Qte
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_INVOICE_INVOICEDQTY).Value = Ligne.QteTotale
        ' La quantité restante est en unité de base : ce qui restait avant cette facture au plus. Celle d'un
        ' avoir est, comme à la saisie, la quantité facturée plus celle (négative) de l'avoir.
        Dim Restante As New NumberCellType
        ' Qte is in the line's unit, and dividing it by ValeurUOM gives base units. With
        ' QteRestante 10 and Qte 24 in a unit worth 12, the cap is 10 + 2 = 12, so the user can
        ' re-enter this invoice's own quantity.
        Restante.MaximumValue = CDbl(Ligne.QteRestante + Ligne.Qte / ValeurUOM(IndexLigne, Ligne.IDUOM))
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_INVOICE_REMAININGQTY).CellType = Restante
        ' For a credit note with QteTotale 5 and Qte -24 in a unit worth 12, the value shown is 5
        ' - 2 = 3. For a normal invoice the stored QteRestante is shown as it is.
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_INVOICE_REMAININGQTY).Value = If(m_flagCN, Ligne.QteTotale + Ligne.Qte / ValeurUOM(IndexLigne, Ligne.IDUOM), Ligne.QteRestante)
        If ComboUOM IsNot Nothing Then
            ' Both quantity unit labels show the base unit, found by IDUOMBase in the line's own
            ' unit combo, because those quantities are held in base units.
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_INVOICE_INVOICEDQTY_UOM).Value = ComboUOM.SearchValue(Ligne.IDUOMBase)
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_INVOICE_REMAININGQTY_UOM).Value = ComboUOM.SearchValue(Ligne.IDUOMBase)
        End If

        SheetView.Cells(IndexSpread, SAVE_FPS_COL_INVOICE_UNITPRICE).Value = Ligne.PrixUnitaire
        ' With IDDevise 0 the currency cells stay empty. The labels for the total and the costs
        ' are written only once ComboSpreadCurrency exists.
        If Ligne.IDDevise <> 0 Then
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_INVOICE_CURRENCY).Value = Ligne.IDDevise
            If ComboSpreadCurrency IsNot Nothing Then
                SheetView.Cells(IndexSpread, SAVE_FPS_COL_INVOICE_TOTALPRICE_CURRENCY).Value = ComboSpreadCurrency.SearchValue(Ligne.IDDevise)
                SheetView.Cells(IndexSpread, SAVE_FPS_COL_INVOICE_COSTS_CURRENCY).Value = ComboSpreadCurrency.SearchValue(Ligne.IDDevise)
            End If
        End If
        ' La remise est la fraction retirée du prix unitaire.
        If Ligne.PrixUnitaire <> 0 Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_INVOICE_DISCOUNT).Value = 1 - Ligne.PrixUnitaireRemise / Ligne.PrixUnitaire
        ' This call comes after the price, currency and discount cells are written. It fills the
        ' costs cell and then calls CalculPrixTotal.
        CalculMontantFrais(IndexLigne, IndexSpread, IndexSheet)
        ' The certification cell is filled last, through afficheCertif, from Ligne.Certif.
        afficheCertif(SheetView.Cells(IndexSpread, SAVE_FPS_COL_INVOICE_CERTIFICATION), Ligne.Certif)
    End Sub

    ''' <summary>
    ''' Vider PN et description fait de la ligne une ligne du groupe (LigneSplit).
    ''' </summary>
    Private Sub AfficheLigneSplit(ByVal indexLigne As Integer, ByRef SheetView As SheetView)
        ' LigneSplit tests whether the PN cell holds Nothing, so clearing PN is what makes this
        ' row count as a split row from now on.
        SheetView.Cells(indexLigne, SAVE_FPS_COL_INVOICE_PN).ResetValue()
        SheetView.Cells(indexLigne, SAVE_FPS_COL_INVOICE_DESCRIPTION).ResetValue()
        ' The thin top border sets the split row apart visually from the row above it.
        SheetView.Rows(indexLigne).Border = BordureFineTop
    End Sub

    ''' <summary>
    ''' La valeur (en unité de base) de l'unité IDUOM de la ligne ; 1 si elle est inconnue.
    ''' </summary>
    Private Function ValeurUOM(ByVal IndexLigne As Integer, ByVal IDUOM As Integer) As Decimal
        ' The function returns 1 when there is no unit list, no matching unit, or a matching unit
        ' whose Valeur is 0. Callers divide by the result, so it never divides by zero, and an
        ' unknown unit passes the quantity through unchanged.
        If Facture.Lignes(IndexLigne).UOM IsNot Nothing Then
            For Each Unite As CUOM In Facture.Lignes(IndexLigne).UOM
                If Unite.IDUOM = IDUOM AndAlso Unite.Valeur <> 0 Then Return Unite.Valeur
            Next
        End If
        Return 1D
    End Function

    ''' <summary>
    ''' La ligne de groupe reprend la somme des quantités de ses lignes (en unité de base).
    ''' </summary>
    Private Sub ReComputeQtyForLgnGr(ByVal LigneGroupeSpread As Integer)
        ' Only group rows, whose INDEX is -1, hold totals. Any other row is left untouched.
        If Not LigneGroupe(LigneGroupeSpread, FPS_INVOICE_Sheet1) Then Exit Sub
        Dim Qte, Facturee, Restante As Decimal
        ' Only the consecutive split rows directly under the group row are summed. The loop stops
        ' at the first non-split row or at the end of the sheet.
        Dim i As Integer = LigneGroupeSpread + 1
        Do While i < FPS_INVOICE_Sheet1.RowCount AndAlso LigneSplit(i, FPS_INVOICE_Sheet1)
            Dim Index As Integer = CInt(FPS_INVOICE_Sheet1.Cells(i, SAVE_FPS_COL_INVOICE_INDEX).Value)
            ' Qte is read from the line and converted to base units, so 24 in a unit worth 12 adds
            ' 2. The invoiced and remaining quantities are read from the cells, which already hold
            ' base units, and an empty cell counts as 0.
            Qte += Facture.Lignes(Index).Qte / ValeurUOM(Index, Facture.Lignes(Index).IDUOM)
            Facturee += CDec(ConvertDBNull(FPS_INVOICE_Sheet1.Cells(i, SAVE_FPS_COL_INVOICE_INVOICEDQTY).Value, 0D))
            Restante += CDec(ConvertDBNull(FPS_INVOICE_Sheet1.Cells(i, SAVE_FPS_COL_INVOICE_REMAININGQTY).Value, 0D))
            i += 1
        Loop
        ' The previous value of ChargementEnCours is restored rather than set to False, so a
        ' caller that is already loading stays in loading state after the writes.
        Dim Chargement As Boolean = ChargementEnCours
        ChargementEnCours = True
        FPS_INVOICE_Sheet1.Cells(LigneGroupeSpread, SAVE_FPS_COL_INVOICE_QTY).Value = Qte
        FPS_INVOICE_Sheet1.Cells(LigneGroupeSpread, SAVE_FPS_COL_INVOICE_INVOICEDQTY).Value = Facturee
        FPS_INVOICE_Sheet1.Cells(LigneGroupeSpread, SAVE_FPS_COL_INVOICE_REMAININGQTY).Value = Restante
        ChargementEnCours = Chargement
    End Sub
#End Region

#Region "Montants"
    ''' <summary>
    ''' Les frais de la ligne, chacun converti dans la devise de la ligne à sa date de cours, puis
    ''' le total de la ligne.
    ''' </summary>
    Private Sub CalculMontantFrais(ByVal IndexLigne As Integer, ByVal IndexSpread As Integer, ByVal IndexSheetView As Integer)
        Dim Ligne As CLigneInvoice = Facture.Lignes(IndexLigne)
        ' A line with no exchange-rate date of its own uses the invoice date from DTP_DATE.
        Dim DateCours As Date = If(Ligne.m_ExchangeRateDate = Nothing, DTP_DATE.Value, Ligne.m_ExchangeRateDate)
        Dim Total As Decimal = 0D
        If Ligne.Frais IsNot Nothing Then
            For Each Frais As CFrais In Ligne.Frais
                ' Each cost is converted from its own currency into the line's currency at
                ' DateCours before it is added, so costs in different currencies can be summed.
                Total += m_InfosTauxConversion.ConversionDevise(Frais.Valeur, Frais.IDDevise, Ligne.IDDevise, DateCours, True)
            Next
        End If
        ' A line with no costs gets 0 here, and CalculPrixTotal runs in every case.
        FPS_INVOICE.Sheets(IndexSheetView).Cells(IndexSpread, SAVE_FPS_COL_INVOICE_COSTS).Value = Total
        CalculPrixTotal(IndexSpread, IndexSheetView)
    End Sub

    ''' <summary>
    ''' Nouvelle date de cours de la ligne : ses frais et les montants de la facture sont recalculés.
    ''' </summary>
    Private Sub UpdateColonneFromDateTauxChange(ByVal idxSpread As Integer, ByVal idxLigne As Integer, ByVal DateTaux As Date)
        ' A negative index means the row carries no invoice line, so there is nothing to update.
        If idxLigne < 0 Then Exit Sub
        Facture.Lignes(idxLigne).m_ExchangeRateDate = DateTaux
        ' The line is marked Change in EtatsLignes as well as having its date set.
        EtatsLignes(idxLigne) = Etat.Change
        Dim Chargement As Boolean = ChargementEnCours
        ChargementEnCours = True
        ' Sheet 0 is always passed here, so idxSpread must be a row of the first sheet.
        CalculMontantFrais(idxLigne, idxSpread, 0)
        ' Credit notes and invoices each have their own total routine.
        If m_flagCN Then CalculMontantTotalHT_CN() Else CalculMontantTotalHT()
        ChargementEnCours = Chargement
        ' Changement is raised after ChargementEnCours is restored, so it is set even when the
        ' caller was loading.
        Changement = True
    End Sub

    ''' <summary>
    ''' Le coefficient (saisi en %) et le mode de compensation passent dans la facture.
    ''' </summary>
    Private Sub updateCompensation()
        Dim Coefficient As Decimal
        ' Decimal.TryParse reads the text with the current culture, and an entry of 15 becomes
        ' 0.15. Text that does not parse leaves the stored coefficient as it was.
        If Decimal.TryParse(tbx_coeffinvoice.Text, Coefficient) Then Facture.CoeffInvoice = Coefficient / 100
        ' The stored option counts from 1, so index 0 gives option 1. With no selection the value
        ' is left unchanged.
        If cbx_optioncalculinvoice.SelectedIndex >= 0 Then Facture.optionCalculInvoice = cbx_optioncalculinvoice.SelectedIndex + 1
    End Sub
#End Region

#Region "Validation et enregistrement"
    ''' <summary>
    ''' Chaque ligne doit avoir une quantité positive (un avoir : au moins une ligne choisie, de quantité négative). Une
    ''' ligne en défaut porte une icône et son texte dans l'entête de ligne.
    ''' </summary>
    Private Function ValidateFacture() As Boolean
        Dim Valide As Boolean = True
        Dim LigneChoisie As Boolean = False
        ' The warning icon goes in the second header column, so at least two header columns must
        ' exist.
        FPS_INVOICE_Sheet1.RowHeader.ColumnCount = Math.Max(FPS_INVOICE_Sheet1.RowHeader.ColumnCount, 2)
        For Ligne As Integer = 0 To FPS_INVOICE_Sheet1.RowCount - 1
            ' Earlier warnings are cleared on every row first, so a row that has been corrected
            ' loses its icon.
            FPS_INVOICE_Sheet1.RowHeader.Cells(Ligne, 1).CellType = Nothing
            FPS_INVOICE_Sheet1.RowHeader.Cells(Ligne, 1).Note = Nothing
            If LigneGroupe(Ligne, FPS_INVOICE_Sheet1) Then Continue For
            ' A missing or DBNull index becomes -1, and such rows are skipped just like group
            ' rows.
            Dim Index As Integer = CInt(ConvertDBNull(FPS_INVOICE_Sheet1.Cells(Ligne, SAVE_FPS_COL_INVOICE_INDEX).Value, -1))
            If Index < 0 Then Continue For
            ' For a credit note only the selected lines are checked. Unselected lines are neither
            ' validated nor counted as chosen.
            If m_flagCN AndAlso Not Facture.Lignes(Index).m_SelectionCreditNote Then Continue For
            LigneChoisie = True
            ' On an invoice a quantity of 0 or less fails, and on a credit note a quantity of 0 or
            ' more fails. A credit line left at 0 is therefore flagged.
            If If(m_flagCN, Facture.Lignes(Index).Qte >= 0, Facture.Lignes(Index).Qte <= 0) Then
                Valide = False
                Dim Icone As New GeneralCellType
                ' When the image is missing, the cell type and note are still set, so the warning
                ' text remains without the picture.
                Dim Image As Object = Module1.images.GetObject("Warning")
                If Image IsNot Nothing Then Icone.BackgroundImage = New FarPoint.Win.Picture(Image)
                FPS_INVOICE_Sheet1.RowHeader.Cells(Ligne, 1).CellType = Icone
                FPS_INVOICE_Sheet1.RowHeader.Cells(Ligne, 1).Note = ressource.GetString("Various_FieldCompulsory") & " : " & ressource.GetString("Header_Qty")
                ' The column is only ever made visible here. This method does not hide it again
                ' when every row passes.
                FPS_INVOICE_Sheet1.RowHeader.Columns(1).Visible = True
            End If
        Next
        ' A normal invoice does not need a chosen line, so an invoice with no rows passes
        ' validation.
        If m_flagCN AndAlso Not LigneChoisie Then
            MessageBox.Show(ressource.GetString("Message_SelectOnePN"), ressource.GetString("Title_CustomerInvoice"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Valide = False
        End If
        Return Valide
    End Function

    ''' <summary>
    ''' Envoie la facture au serveur : création (IDFacture 0) ou modification. Un numéro déjà pris
    ''' est signalé et l'enregistrement échoue.
    ''' </summary>
    Private Function EnregistreFacture() As Boolean
        ' An IDFacture of 0 means the invoice has never been saved.
        Dim Creation As Boolean = (Facture.IDFacture = 0)
        Dim NumeroPris As Boolean
        Try
            If Creation Then
                Dim IDFacture As Integer = webCustomerInvoice.save(Facture, Facture.IDNumDoc, User.IDUser)
                ' The server returns -1 when the document number is already taken. Otherwise it
                ' returns the new ID, which is stored on the invoice.
                NumeroPris = (IDFacture = -1)
                If Not NumeroPris Then Facture.IDFacture = IDFacture
            Else
                ' An update reports a taken number through CodeRetour -1 of the returned object.
                NumeroPris = (webCustomerInvoice.modify(Facture, Facture.IDNumDoc, User.IDUser).CodeRetour = -1)
            End If
        Catch ex As Exception
            ' Any exception shows the message and stack trace and returns False. DialogResult is
            ' not changed.
            Dim FRM As New FRM_Erreur(ressource.GetString(If(Creation, "Error_SavingInvoice", "Error_ModifyingInvoice")), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_CustomerInvoice"), FRM_Erreur.MessageErreurIcone.Error)
            FRM.ShowDialog()
            FRM.Dispose()
            Return False
        End Try
        If NumeroPris Then
            ' The invoice is kept in the creation state, so the next save tries a creation again.
            If Creation Then Facture.IDFacture = 0
            Dim FRM_Warning As New FRM_InfoErreur(ressource.GetString("Title_CustomerInvoice"), ressource.GetString("Error_NumDocUsed"), 0, FRM_InfoErreur.MessageErreurIcone.Warning, 0, False)
            FRM_Warning.ShowDialog()
            FRM_Warning.Dispose()
            ' The form's DialogResult is No when the number is taken and Yes on success.
            DialogResult = Windows.Forms.DialogResult.No
            Return False
        End If
        DialogResult = Windows.Forms.DialogResult.Yes
        Return True
    End Function
#End Region

#Region "Commandes et avoir"
    ''' <summary>
    ''' Les réquisitions choisies dans la liste : leurs lignes viennent à la suite de la facture et
    ''' elles s'ajoutent aux commandes (sauf celles déjà présentes).
    ''' </summary>
    Private Sub FRM_LISTE_REQUISITION_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ' Each selected entry is an Object array: element 0 is the order ID, element 1 is its
        ' number and element 2 is the client PO.
        Dim Selection As ArrayList = CType(sender, FRM_Liste).GetSelectedID
        If Selection Is Nothing Then Exit Sub
        For Each Requisition As Object() In Selection
            Dim IDCmdClient As Integer = CInt(Requisition(0))
            Dim DejaLa As Boolean = False
            ' Orders already listed in FPS_ORDERS are skipped, so the same order's lines are not
            ' added twice.
            For j As Integer = 0 To FPS_ORDERS_Sheet1.RowCount - 1
                If CInt(ConvertDBNull(FPS_ORDERS_Sheet1.Cells(j, Constantes.FPS_COL_CUSTOMERINVOICE_ORDER_IDORDER).Value, 0)) = IDCmdClient Then DejaLa = True
            Next
            If DejaLa Then Continue For
            Try
                Dim Lignes() As CLigneInvoice = webCustomerInvoice.getInfosLignesCmd(IDCmdClient, "CUSTOMERINVOICE_PN", User.IDUser)
                If Lignes IsNot Nothing Then
                    Dim Rang As Integer = 1
                    Dim Debut As Integer = 0
                    If Facture.Lignes IsNot Nothing Then
                        For Each Existante As CLigneInvoice In Facture.Lignes
                            ' New ranks continue after the highest existing rank. Existing ranks
                            ' 1, 2 and 5 give new ranks from 6, and with no lines the ranks start
                            ' at 1.
                            Rang = Math.Max(Rang, Existante.Rang + 1)
                        Next
                        Debut = Facture.Lignes.Length
                        ' Debut is the first index of the appended lines, and the preserved array
                        ' keeps the existing lines in front.
                        ReDim Preserve Facture.Lignes(Debut + Lignes.Length - 1)
                    Else
                        ReDim Facture.Lignes(Lignes.Length - 1)
                    End If
                    For k As Integer = 0 To Lignes.GetUpperBound(0)
                        Lignes(k).Rang = Rang + k
                        Facture.Lignes(Debut + k) = Lignes(k)
                    Next
                    ' ChargementEnCours is set to False afterwards, not restored to its earlier
                    ' value.
                    ChargementEnCours = True
                    AfficheLignes(True, Debut, Nothing)
                    ChargementEnCours = False
                End If
            Catch ex As Exception
                ' Execution continues after the error message, so the order row below is still
                ' added.
                Dim frm_err As New FRM_Erreur(ressource.GetString("Error_GettingRequisitionInfo"), ex.Message & ControlChars.Cr & ex.StackTrace, ressource.GetString("Title_CustomerInvoice"), FRM_Erreur.MessageErreurIcone.Error)
                frm_err.ShowDialog()
                frm_err.Dispose()
            End Try
            ' The order row is appended whether or not lines came back from the server.
            FPS_ORDERS_Sheet1.RowCount += 1
            FPS_ORDERS_Sheet1.Cells(FPS_ORDERS_Sheet1.RowCount - 1, Constantes.FPS_COL_CUSTOMERINVOICE_ORDER_IDORDER).Value = IDCmdClient
            FPS_ORDERS_Sheet1.Cells(FPS_ORDERS_Sheet1.RowCount - 1, Constantes.FPS_COL_CUSTOMERINVOICE_ORDER_NUMBER).Value = Requisition(1)
            FPS_ORDERS_Sheet1.Cells(FPS_ORDERS_Sheet1.RowCount - 1, Constantes.FPS_COL_CUSTOMERINVOICE_ORDER_CLIENTPO).Value = Requisition(2)
            ChangementListeCommande = True
            Changement = True
        Next
    End Sub

    ''' <summary>
    ''' Un avoir sur la facture idFactureParent : il en reprend le client, le site, la devise et
    ''' les lignes (aucune choisie, quantité 0, lien vers la ligne d'origine).
    ''' </summary>
    Public Sub setIdFactureParent(ByVal idFactureParent As Integer)
        ' The credit-note flag and the parent ID are set on the invoice and on the form before the
        ' parent is fetched.
        Facture.m_isCN = True
        Facture.m_idFactureParent = idFactureParent
        m_idFactureParent = idFactureParent
        FactureParent = webCustomerInvoice.getGeneralInfos(idFactureParent, "CUSTOMERINVOICE_PN", User.IDUser, False)

        ' The parent's lines are copied only when the credit note has no lines yet. Values from
        ' the parent are read from FactureParent.Lignes.
        If Facture.Lignes Is Nothing AndAlso FactureParent.Lignes IsNot Nothing Then
            Facture.Lignes = CopyObject(FactureParent.Lignes)
            ' EtatsLignes is sized to the copied lines so that every line can be marked Change.
            ReDim EtatsLignes(Facture.Lignes.GetUpperBound(0))
            For iLigne As Integer = 0 To Facture.Lignes.GetUpperBound(0)
                Dim Ligne As CLigneInvoice = Facture.Lignes(iLigne)
                Ligne.m_SelectionCreditNote = False
                ' The parent quantity is converted to base units, so 24 in a unit worth 12 gives
                ' QteTotale 2 and QteRestante 2.
                Ligne.QteTotale = FactureParent.Lignes(iLigne).Qte / ValeurUOM(iLigne, Ligne.IDUOM)
                Ligne.QteRestante = Ligne.QteTotale
                Ligne.m_idlgnfactureorigine = FactureParent.Lignes(iLigne).IDLigne
                Ligne.Qte = 0
                ' IDLigne 0 makes each copied line a new line, and m_idlgnfactureorigine keeps the
                ' link to the parent's line.
                Ligne.IDLigne = 0
                EtatsLignes(iLigne) = Etat.Change
            Next
        End If

        Facture.IDDevise = FactureParent.IDDevise
        Facture.IDSite = FactureParent.IDSite
        Facture.IDTiers = FactureParent.IDTiers
        Facture.ReferenceTiers = FactureParent.ReferenceTiers
        Facture.Tiers = FactureParent.Tiers
        ' The credit note starts with an empty number rather than the parent's number.
        Facture.Numero = ""

        ChargementEnCours = True
        TBX_CUSTOMER.Text = Facture.Tiers
        TBX_CUSTOMER.initIdTiers(Facture.IDTiers)
        TBX_USER.Text = User.Prenom & " " & User.Nom
        SetClient(Facture.IDTiers)
        ' This is the same search as SelectionneValeur but without its 0 check.
        For Each Item As Object In CBX_SITE.Items
            CBX_SITE.SelectedItem = Item
            If CBX_SITE.SelectedValue = Facture.IDSite Then Exit For
        Next
        For Each Item As Object In CBX_CURRENCY.Items
            CBX_CURRENCY.SelectedItem = Item
            If CBX_CURRENCY.SelectedValue = Facture.IDDevise Then Exit For
        Next
        FPS_INVOICE_Sheet1.RowCount = 0
        AfficheLignes(True)
        TBX_Linked.Text = FactureParent.Numero
        LBL_Linked.Text = GetLocalStr("Invoice_Number")
        LBL_NUMBER.Text = GetLocalStr("CreditNote_Number")
        Me.Text = "Credit Note  -- " & Facture.Tiers
        ChargementEnCours = False
        ' The site-change handler is called directly with Nothing arguments after loading ends, so
        ' its work runs once with ChargementEnCours off.
        CBX_SITE_SelectedValueChanged(Nothing, Nothing)
    End Sub
#End Region

End Class
