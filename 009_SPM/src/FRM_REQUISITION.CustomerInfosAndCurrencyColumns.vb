' Rebuilds the customer-specific currency price columns of the requisition spread and, on request,
' fills the header combos with the customer's defaults. The method first strips any currency
' columns added for a previous customer and shifts every saved column index back. It then loads
' the customer record through the web customer service and sizes the new column block from the
' customer's currency list. Finally it shifts the saved indices forward again, inserts the columns
' and recalculates every row's currency prices. The saved column indices, the column count field
' and the Client field are form state, so the removal step relies on the count recorded by the
' previous call.
Imports TalvoVia
Imports SPM_Core.Constantes
Imports SPM_Core.Cell
Imports System.Collections.Generic
Imports FarPoint.Win.Spread
Imports SPM_Core.Data_Core
Imports System.Windows.Forms
Imports SPM_Core.Structure_Global
Imports SPM_Core.Enregistrements
Imports SPM_Core.Controle

Partial Public Class FRM_REQUISITION
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Récupère les informations client
    ''' </summary>
    ''' <remarks>Appeler aprés le chargement de la requisition</remarks>
    Private Sub GetCustomerInfos(Optional ByVal prevent As Boolean = False)
        ' A zero customer ID skips everything: the grid, the combos and the Client field are left
        ' untouched, so currency columns from an earlier customer stay in place.
        If Requisition.IDClient <> 0 Then
            Try
                Dim i As Integer
                Dim j As Integer
                ' A count above zero means an earlier call inserted a currency block at
                ' SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY. That block has to be removed with
                ' the old count before the new customer's block is added, otherwise blocks would
                ' pile up on each call.
                If FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY > 0 Then
                    For i = 0 To FPS_REQUISITION.Sheets.Count - 1
                        ' Every sheet except the one at index 1 receives the currency block, so
                        ' only those sheets lose it here; the removed range starts at the saved
                        ' anchor column and spans the old count.
                        If i <> 1 Then FPS_REQUISITION.Sheets(i).Columns.Remove(SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY, FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY)
                    Next
                    ' Each saved index at or after the anchor moves left by the removed count.
                    ' Example: anchor 5, count 2, quantity column 8 becomes 6 once columns 5 and 6
                    ' are gone. The anchor itself is never shifted, so it stays the insertion
                    ' point for the next block. The <= test also catches a column sitting exactly
                    ' at the anchor, which the earlier insertion had pushed right.
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_SELECTION Then SAVE_FPS_COL_REQUISITION_PN_SELECTION -= FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_PN Then SAVE_FPS_COL_REQUISITION_PN_PN -= FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_DESCRIPTION Then SAVE_FPS_COL_REQUISITION_PN_DESCRIPTION -= FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC Then SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC -= FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_TYPEALTERNATE Then SAVE_FPS_COL_REQUISITION_PN_TYPEALTERNATE -= FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_COND Then SAVE_FPS_COL_REQUISITION_PN_COND -= FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_SALEUOM Then SAVE_FPS_COL_REQUISITION_PN_SALEUOM -= FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_QTY Then SAVE_FPS_COL_REQUISITION_PN_QTY -= FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_ORIGIN Then SAVE_FPS_COL_REQUISITION_PN_ORIGIN -= FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_PURCHASEUNITPRICE Then SAVE_FPS_COL_REQUISITION_PN_PURCHASEUNITPRICE -= FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_PURCHASEUNITPRICE_CURRENCY Then SAVE_FPS_COL_REQUISITION_PN_PURCHASEUNITPRICE_CURRENCY -= FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_PURCHASEUOM Then SAVE_FPS_COL_REQUISITION_PN_PURCHASEUOM -= FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_PURCHASELEADTIME Then SAVE_FPS_COL_REQUISITION_PN_PURCHASELEADTIME -= FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_PURCHASELEADTIMEUNIT Then SAVE_FPS_COL_REQUISITION_PN_PURCHASELEADTIMEUNIT -= FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_PURCHASEMOQ Then SAVE_FPS_COL_REQUISITION_PN_PURCHASEMOQ -= FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_PURCHASEMOV Then SAVE_FPS_COL_REQUISITION_PN_PURCHASEMOV -= FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_PURCHASEMLV Then SAVE_FPS_COL_REQUISITION_PN_PURCHASEMLV -= FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_COSTS Then SAVE_FPS_COL_REQUISITION_PN_COSTS -= FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_COSTS_CURRENCY Then SAVE_FPS_COL_REQUISITION_PN_COSTS_CURRENCY -= FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_COSTS_BUTTON Then SAVE_FPS_COL_REQUISITION_PN_COSTS_BUTTON -= FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_SALEUNITPRICE Then SAVE_FPS_COL_REQUISITION_PN_SALEUNITPRICE -= FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_SALEUNITPRICE_CURRENCY Then SAVE_FPS_COL_REQUISITION_PN_SALEUNITPRICE_CURRENCY -= FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_TOTALSALEPRICE Then SAVE_FPS_COL_REQUISITION_PN_TOTALSALEPRICE -= FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_TOTALSALEPRICE_CURRENCY Then SAVE_FPS_COL_REQUISITION_PN_TOTALSALEPRICE_CURRENCY -= FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_TOTALDISCOUNTEDSALEPRICE Then SAVE_FPS_COL_REQUISITION_PN_TOTALDISCOUNTEDSALEPRICE -= FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_TOTALDISCOUNTEDSALEPRICE_CURRENCY Then SAVE_FPS_COL_REQUISITION_PN_TOTALDISCOUNTEDSALEPRICE_CURRENCY -= FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_DROPSHIPMENT Then SAVE_FPS_COL_REQUISITION_PN_DROPSHIPMENT -= FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_SALELEADTIME Then SAVE_FPS_COL_REQUISITION_PN_SALELEADTIME -= FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_SALELEADTIMEUNIT Then SAVE_FPS_COL_REQUISITION_PN_SALELEADTIMEUNIT -= FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_SALEMOQ Then SAVE_FPS_COL_REQUISITION_PN_SALEMOQ -= FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_SALEMINQTY Then SAVE_FPS_COL_REQUISITION_PN_SALEMINQTY -= FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_SALEMAXQTY Then SAVE_FPS_COL_REQUISITION_PN_SALEMAXQTY -= FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_CERTIFICATION Then SAVE_FPS_COL_REQUISITION_PN_CERTIFICATION -= FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_CERTIFICATION_BUTTON Then SAVE_FPS_COL_REQUISITION_PN_CERTIFICATION_BUTTON -= FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_INCOTERM Then SAVE_FPS_COL_REQUISITION_PN_INCOTERM -= FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_MARGIN Then SAVE_FPS_COL_REQUISITION_PN_MARGIN -= FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_AGENTMARGIN Then SAVE_FPS_COL_REQUISITION_PN_AGENTMARGIN -= FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_DISCOUNT Then SAVE_FPS_COL_REQUISITION_PN_DISCOUNT -= FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_QUOTATION_NUMBER Then SAVE_FPS_COL_REQUISITION_PN_QUOTATION_NUMBER -= FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    ' Resetting the count before the service call keeps the field in step with the
                    ' grid. If loading the customer throws, the Catch runs with no block recorded
                    ' and none present, and the next call skips the removal.
                    FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY = 0
                End If

                ' Client is a field rather than a local, so the fetched record stays available
                ' after this method returns; a failure in this call jumps straight to the error
                ' dialog.
                Client = webCustomer.getInfosDiversClient(Requisition.IDClient)


                If Not Client.Devises Is Nothing Then
                    ' The new block has one column per entry in the customer's currency array.
                    ' GetUpperBound(0) + 1 is the array length, e.g. 3 for an array indexed 0 to
                    ' 2.
                    FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY = Client.Devises.GetUpperBound(0) + 1
                    ' With customer currencies present the currency combo is disabled, and without
                    ' them it is enabled again; this choice is made whatever the prevent argument
                    ' is.
                    CBX_CURRENCY.Enabled = False
                Else
                    FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY = 0
                    CBX_CURRENCY.Enabled = True
                End If


                'Message Fiabilitée
                If Client.Prevention <> Nothing AndAlso prevent Then System.Windows.Forms.MessageBox.Show(ressource.GetString("Message_CustomerReliability").Replace("%", Client.Prevention), ressource.GetString("Title_Requisition"), MessageBoxButtons.OK, MessageBoxIcon.Information)

                'Valeur par défaut Client
                If prevent Then
                    'dans le cas ou on demande les valeur par defaut car le client n'est util pour le PO
                    'charge delais de reglement par defaut
                    If Client.IDDelaisPaiement <> Nothing Then
                        ' These default-filling steps run only when prevent is True. Each item is
                        ' selected in turn until SelectedValue equals the customer's payment
                        ' delay. If no item matches, the loop ends with the last item selected.
                        ' Setting SelectedItem on each pass can raise the combo's selection events
                        ' once per item.
                        For Each o As Object In CBX_PAYMENT_DELAY.Items()
                            CBX_PAYMENT_DELAY.SelectedItem = o
                            If CBX_PAYMENT_DELAY.SelectedValue = Client.IDDelaisPaiement Then Exit For
                        Next
                    End If
                    'charge mode paiement par defaut
                    If Client.IDModePaiment <> Nothing Then
                        ' Same select-and-compare scan as for the payment delay, applied to the
                        ' payment mode; the last item stays selected when no value matches.
                        For Each o As Object In CBX_PAYMENT_MODE.Items()
                            CBX_PAYMENT_MODE.SelectedItem = o
                            If CBX_PAYMENT_MODE.SelectedValue = Client.IDModePaiment Then Exit For
                        Next
                    End If
                    'charge Tva par defaut
                    If Client.IDTVA <> Nothing Then
                        ' Same scan for the VAT entry, stopping at the first item whose value
                        ' equals Client.IDTVA.
                        For Each o As Object In CBX_VAT.Items()
                            CBX_VAT.SelectedItem = o
                            If CBX_VAT.SelectedValue = Client.IDTVA Then Exit For
                        Next
                    End If
                    'charge devise par defaut
                    If Not Client.Devises Is Nothing AndAlso Client.Devises(0) <> Nothing Then
                        ' The first entry of the customer's currency array is the value matched
                        ' here, so its order in the array decides the requisition's currency.
                        For Each o As Object In CBX_CURRENCY.Items()
                            CBX_CURRENCY.SelectedItem = o
                            If CBX_CURRENCY.SelectedValue = Client.Devises(0) Then Exit For
                        Next
                    Else
                        ' When the customer has no currency list, or its first entry is Nothing,
                        ' the currency falls back to GetIDDeviseDefaut, assigned directly through
                        ' SelectedValue rather than by scanning the items.
                        CBX_CURRENCY.SelectedValue = GetIDDeviseDefaut()
                    End If
                End If


                ' Insertion mirrors the removal above. Indices are shifted first so that each
                ' saved index already points at its column's position once the block is inserted.
                If FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY > 0 Then
                    ' Example continued: anchor 5, new count 3. The quantity column at 6 moves to
                    ' 9, which is its place once columns 5, 6 and 7 are added.
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_SELECTION Then SAVE_FPS_COL_REQUISITION_PN_SELECTION += FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_PN Then SAVE_FPS_COL_REQUISITION_PN_PN += FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_DESCRIPTION Then SAVE_FPS_COL_REQUISITION_PN_DESCRIPTION += FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC Then SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC += FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_TYPEALTERNATE Then SAVE_FPS_COL_REQUISITION_PN_TYPEALTERNATE += FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_COND Then SAVE_FPS_COL_REQUISITION_PN_COND += FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_SALEUOM Then SAVE_FPS_COL_REQUISITION_PN_SALEUOM += FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_QTY Then SAVE_FPS_COL_REQUISITION_PN_QTY += FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_ORIGIN Then SAVE_FPS_COL_REQUISITION_PN_ORIGIN += FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_PURCHASEUNITPRICE Then SAVE_FPS_COL_REQUISITION_PN_PURCHASEUNITPRICE += FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_PURCHASEUNITPRICE_CURRENCY Then SAVE_FPS_COL_REQUISITION_PN_PURCHASEUNITPRICE_CURRENCY += FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_PURCHASEUOM Then SAVE_FPS_COL_REQUISITION_PN_PURCHASEUOM += FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_PURCHASELEADTIME Then SAVE_FPS_COL_REQUISITION_PN_PURCHASELEADTIME += FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_PURCHASELEADTIMEUNIT Then SAVE_FPS_COL_REQUISITION_PN_PURCHASELEADTIMEUNIT += FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_PURCHASEMOQ Then SAVE_FPS_COL_REQUISITION_PN_PURCHASEMOQ += FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_PURCHASEMOV Then SAVE_FPS_COL_REQUISITION_PN_PURCHASEMOV += FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_PURCHASEMLV Then SAVE_FPS_COL_REQUISITION_PN_PURCHASEMLV += FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_COSTS Then SAVE_FPS_COL_REQUISITION_PN_COSTS += FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_COSTS_CURRENCY Then SAVE_FPS_COL_REQUISITION_PN_COSTS_CURRENCY += FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_COSTS_BUTTON Then SAVE_FPS_COL_REQUISITION_PN_COSTS_BUTTON += FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_SALEUNITPRICE Then SAVE_FPS_COL_REQUISITION_PN_SALEUNITPRICE += FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_SALEUNITPRICE_CURRENCY Then SAVE_FPS_COL_REQUISITION_PN_SALEUNITPRICE_CURRENCY += FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_TOTALSALEPRICE Then SAVE_FPS_COL_REQUISITION_PN_TOTALSALEPRICE += FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_TOTALSALEPRICE_CURRENCY Then SAVE_FPS_COL_REQUISITION_PN_TOTALSALEPRICE_CURRENCY += FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_TOTALDISCOUNTEDSALEPRICE Then SAVE_FPS_COL_REQUISITION_PN_TOTALDISCOUNTEDSALEPRICE += FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_TOTALDISCOUNTEDSALEPRICE_CURRENCY Then SAVE_FPS_COL_REQUISITION_PN_TOTALDISCOUNTEDSALEPRICE_CURRENCY += FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_DROPSHIPMENT Then SAVE_FPS_COL_REQUISITION_PN_DROPSHIPMENT += FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_SALELEADTIME Then SAVE_FPS_COL_REQUISITION_PN_SALELEADTIME += FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_SALELEADTIMEUNIT Then SAVE_FPS_COL_REQUISITION_PN_SALELEADTIMEUNIT += FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_SALEMOQ Then SAVE_FPS_COL_REQUISITION_PN_SALEMOQ += FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_SALEMINQTY Then SAVE_FPS_COL_REQUISITION_PN_SALEMINQTY += FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_SALEMAXQTY Then SAVE_FPS_COL_REQUISITION_PN_SALEMAXQTY += FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_CERTIFICATION Then SAVE_FPS_COL_REQUISITION_PN_CERTIFICATION += FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_CERTIFICATION_BUTTON Then SAVE_FPS_COL_REQUISITION_PN_CERTIFICATION_BUTTON += FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_INCOTERM Then SAVE_FPS_COL_REQUISITION_PN_INCOTERM += FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_MARGIN Then SAVE_FPS_COL_REQUISITION_PN_MARGIN += FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_AGENTMARGIN Then SAVE_FPS_COL_REQUISITION_PN_AGENTMARGIN += FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_DISCOUNT Then SAVE_FPS_COL_REQUISITION_PN_DISCOUNT += FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    If SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY <= SAVE_FPS_COL_REQUISITION_PN_QUOTATION_NUMBER Then SAVE_FPS_COL_REQUISITION_PN_QUOTATION_NUMBER += FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
                    ' Sheet index 1 is skipped again, matching the removal loop, so it never
                    ' carries the currency block.
                    For i = 0 To FPS_REQUISITION.Sheets.Count - 1
                        If i <> 1 Then
                            ' Columns.Add inserts the given number of columns at the anchor and
                            ' pushes existing columns right by that number. This is why the
                            ' indices were shifted above.
                            FPS_REQUISITION.Sheets(i).Columns.Add(SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY, FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY)
                            ' The j loop walks the new block. Subtracting the anchor from j gives
                            ' the position in Client.Devises, so with anchor 5, columns 5, 6 and 7
                            ' take currencies 0, 1 and 2.
                            For j = SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY To SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY + FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY - 1
                                ' The header text is whatever SearchValue on the spread's sale
                                ' unit currency combo returns for that currency ID.
                                FPS_REQUISITION.Sheets(i).Columns(j).Label = ComboSpreadRequisitionSaleUnitCurr.SearchValue(Client.Devises(j - SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY))
                                FPS_REQUISITION.Sheets(i).Columns(j).Width = FPS_COLWIDTH_PRICE
                                ' Cell type, alignment and lock state are set on the whole column,
                                ' so every row of the sheet gets the price cell in these columns.
                                ' Locked = False keeps those cells editable.
                                FPS_REQUISITION.Sheets(i).Columns(j).CellType = PriceCell
                                FPS_REQUISITION.Sheets(i).Columns(j).HorizontalAlignment = CellHorizontalAlignment.Right
                                FPS_REQUISITION.Sheets(i).Columns(j).Locked = False
                            Next
                            ' The inserted columns start empty, so every row of the sheet is
                            ' recalculated, passing the row index and then the sheet index to
                            ' CalculPrixDeviseClient.
                            For j = 0 To FPS_REQUISITION.Sheets(i).RowCount - 1
                                ' ChargementEnCours is raised only around each row's calculation.
                                ' If that calculation throws, control reaches the Catch with the
                                ' flag still True.
                                ChargementEnCours = True
                                CalculPrixDeviseClient(j, i)
                                ChargementEnCours = False
                            Next
                        End If
                    Next
                End If
            Catch ex As Exception
                ' Any exception in the steps above ends here, with the message and stack trace
                ' shown in a modal error form. The grid and index state stay wherever the steps
                ' had reached, for example with columns already removed but no new block added.
                Dim f_erreur As New FRM_Erreur(ressource.GetString("Error_GettingCustomerInfo"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Requisition"), FRM_Erreur.MessageErreurIcone.Error)
                f_erreur.ShowDialog()
                ' The error form is disposed as soon as its modal display closes, because
                ' ShowDialog does not dispose the form on its own.
                f_erreur.Dispose()
            End Try
        End If
    End Sub

End Class
