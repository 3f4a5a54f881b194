' Copies the quotation header from the form controls into the Quotation object. It also removes
' product lines from the FPS_PN sheets, renumbers row headers, resets column positions, adds sheet
' views and turns a split row into a main row. Each sheet row's INDEX cell holds its position in
' Quotation.Lignes, which lines up with EtatsLignes and EtatsCommentaires; -1 marks a row with no
' entry. Deleting a line shifts ranks first, then compacts the arrays and renumbers the INDEX
' cells. Every loop over the sheets skips sheet index 1.
Imports System.IO, System.Globalization, System.Threading, System.ComponentModel
Imports VB = Microsoft.VisualBasic

Partial Public Class FRM_QUOTATION
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument, I_Document_InfosAble

#Region "Fonctions diverses"
    ''' <summary>Met à jour la classe Quotation avec les valeurs saisies dans l'entête du devis</summary>
    Private Sub MiseAJourClasseQuotation()
        ' Fills Quotation from the header controls; each combo falls back to ID 0 when it counts
        ' as empty.
        Quotation.Numero = TBX_NUMBER.Text
        Quotation.Commentaire = RTB_COMMENT.Text
        Quotation.DateDevis = DTP_DATE.Value
        Quotation.m_ExpiryDate = DTP_EXPIRYDATE.Value
        Quotation.Operateur = TBX_USER.Text
        Quotation.RefClient = TBX_CUSTOMER_REF.Text

        ' Priority and site treat SelectedIndex -1 (nothing selected) as empty. Payment delay,
        ' payment mode and VAT below treat index 0 as empty instead, so their first list item is
        ' stored as 0 whatever its value. Example: CBX_VAT on index 0 gives IDTVA = 0.
        If CBX_PRIORITYLEVEL.SelectedIndex <> -1 Then
            Quotation.IDCriticite = CInt(CBX_PRIORITYLEVEL.SelectedValue)
        Else
            Quotation.IDCriticite = 0
        End If

        If CBX_DELAY_PAYMENT.SelectedIndex <> 0 Then
            Quotation.IDDelaisPaiement = CInt(CBX_DELAY_PAYMENT.SelectedValue)
        Else
            Quotation.IDDelaisPaiement = 0
        End If

        ' Currency has no fallback branch: its SelectedValue is always converted and stored.
        Quotation.IDDevise = CInt(CBX_CURRENCY.SelectedValue)

        If CBX_MODE_PAYMENT.SelectedIndex <> 0 Then
            Quotation.IDModePaiement = CInt(CBX_MODE_PAYMENT.SelectedValue)
        Else
            Quotation.IDModePaiement = 0
        End If

        If CBX_SITE.SelectedIndex <> -1 Then
            Quotation.IDSite = CInt(CBX_SITE.SelectedValue)
        Else
            Quotation.IDSite = 0
        End If

        If CBX_VAT.SelectedIndex <> 0 Then
            Quotation.IDTVA = CInt(CBX_VAT.SelectedValue)
        Else
            Quotation.IDTVA = 0
        End If

        ' Statut des cases de validation ; un devis envoyé ou clôturé garde le sien.
        If Quotation.InfosStatut.IDStatut < Global.TalvoVia.Statut.Quotation.Envoyée Then
            ' Validated takes precedence over waiting-for-validation. Both boxes checked gives
            ' Validée, only the second gives EnAttenteDeValidation, and neither gives EnCours.
            Quotation.InfosStatut.IDStatut = If(CHB_VALIDATED.Checked, Global.TalvoVia.Statut.Quotation.Validée, If(CHB_WAITINGVALIDATION.Checked, Global.TalvoVia.Statut.Quotation.EnAttenteDeValidation, Global.TalvoVia.Statut.Quotation.EnCours))
        End If
    End Sub

    ''' <summary>Ajoute les icônes aux menus contextuels</summary>
    Private Sub AfficheIcones()
        ' All four context menus go through the same MenuExtender1 instance.
        AjouteIcones(CTXMNU_QUOTATION, MenuExtender1)
        AjouteIcones(CTXMNU_CONTACT, MenuExtender1)
        AjouteIcones(CTXMNU_COMMENT, MenuExtender1)
        AjouteIcones(CTXMNU_KIT, MenuExtender1)
    End Sub

    ''' <summary>en ligne nouvelle, initialise la quantité et la remise par défaut</summary>
    Private Sub InitDefautLigneQuot(ByVal Ligne As Integer)
        ' The quantity is written to the sheet and then read back into the matching Quotation
        ' line. The discount is written only to the sheet here.
        FPS_PN.ActiveSheet.Cells(Ligne, SAVE_FPS_COL_QUOTATION_PN_QTY).Value = 1
        ' The INDEX cell must already hold a valid position in Quotation.Lignes; a row marked -1
        ' would fail this lookup.
        Quotation.Lignes(FPS_PN.ActiveSheet.Cells(Ligne, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value).Qte = FPS_PN.ActiveSheet.Cells(Ligne, SAVE_FPS_COL_QUOTATION_PN_QTY).Value
        FPS_PN.ActiveSheet.Cells(Ligne, SAVE_FPS_COL_QUOTATION_PN_DISCOUNT).Value = 0
    End Sub

#End Region

#Region "Fonction de modification des spreads"


#Region "Suppression d'entité"

    ''' <summary>Supprime une ou plusieurs ligne du spread quotation</summary>
    Private Sub SupprimerLigneQuot(ByVal SheetView As FarPoint.Win.Spread.SheetView, ByVal Ligne As Integer)
        ' indexLigne is the deleted line's position in Quotation.Lignes; its Rang is the pivot for
        ' the renumbering loop below. Rows whose INDEX is -1 are skipped. Example: deleting Rang 3
        ' turns Rang 5 into 4, and a child with RangParent 4 becomes 3.
        Dim indexLigne As Integer = SheetView.Cells(Ligne, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value
        'décaler les rangs en fonction de celui de l'element supprimé
        For k As Integer = 0 To FPS_PN.Sheets.Count - 1
            ' Sheet index 1 is never renumbered, here or in RetireLignesTableau.
            If k = 1 Then Continue For
            For lgn As Integer = 0 To FPS_PN.Sheets(k).RowCount - 1
                If FPS_PN.Sheets(k).Cells(lgn, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value <> -1 Then
                    If Quotation.Lignes(FPS_PN.Sheets(k).Cells(lgn, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value).RangParent > Quotation.Lignes(indexLigne).Rang Then
                        Quotation.Lignes(FPS_PN.Sheets(k).Cells(lgn, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value).RangParent -= 1
                        ' The IDLIGNEPARENT cell mirrors RangParent on the sheet, so it is
                        ' decremented in the same step to stay equal.
                        FPS_PN.Sheets(k).Cells(lgn, SAVE_FPS_COL_QUOTATION_PN_IDLIGNEPARENT).Value -= 1
                        ' Any line whose rank or parent rank moved is flagged Change, so the new
                        ' ranks are part of the modified state.
                        EtatsLignes(FPS_PN.Sheets(k).Cells(lgn, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value) = Etat.Change
                    End If
                    If Quotation.Lignes(FPS_PN.Sheets(k).Cells(lgn, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value).Rang > Quotation.Lignes(indexLigne).Rang Then
                        Quotation.Lignes(FPS_PN.Sheets(k).Cells(lgn, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value).Rang -= 1
                        EtatsLignes(FPS_PN.Sheets(k).Cells(lgn, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value) = Etat.Change
                    End If
                End If
            Next
        Next

        ' One line fewer exists, so the rank handed to the next new line drops by one to keep
        ' ranks contiguous. Unsaved lines (IDLigne 0) are then removed from the arrays; saved ones
        ' are kept and flagged.
        RangNouvelleLigne -= 1

        'suppression
        If Quotation.Lignes(indexLigne).IDLigne = 0 Then
            'si la ligne vient d'etre crée, on la supprime du tableau
            RetireLignesTableau(SheetView, indexLigne)

            ' RetireLignesTableau only shifts INDEX values above indexLigne, so this row still
            ' pointed at the removed slot. Setting -1 detaches it, and every INDEX-based loop
            ' skips it from then on.
            SheetView.Cells(Ligne, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value = -1

        Else
            'sinon, on met a jour la classe Qutation avec les elements enlevés, l'état de la ligne change
            Quotation.Lignes(indexLigne).IDPN = 0

            ' A saved line stays in the arrays with IDPN reset to 0 and state Change. Its comments
            ' are removed one position at a time, from 0 to the upper bound read when the loop
            ' starts, with False as the third argument.
            EtatsLignes(indexLigne) = Etat.Change
            If Quotation.Lignes(indexLigne).Commentaires IsNot Nothing Then
                For CommentIndex As Integer = 0 To Quotation.Lignes(indexLigne).Commentaires.GetUpperBound(0)
                    RetireCommentaireTableau(indexLigne, CommentIndex, False)
                Next
            End If
        End If


        ' Both flags are raised before SetChangement marks the document as modified.
        ChangementQuotation = True
        RefreshComment = True

        'rend le document modifié 
        SetChangement()
    End Sub

    ''' <summary>Retire une ligne des tableaux Quotation.lignes etats et commentaires</summary>
    ''' <param name="index">index de la ligne dans le tableau quotation.lignes</param>
    Private Sub RetireLignesTableau(ByVal SheetView As FarPoint.Win.Spread.SheetView, ByVal index As Integer)
        ' First lowers by one every INDEX cell above the removed position, on every sheet but
        ' index 1. Then it shifts the three parallel arrays left and drops their last slot.
        ' Example: removing position 2 of 5 turns cells 3 and 4 into 2 and 3, copies Lignes(3) to
        ' (2) and (4) to (3), then shrinks the upper bound to 3.
        For k As Integer = 0 To FPS_PN.Sheets.Count - 1
            If k = 1 Then Continue For
            For lgn As Integer = 0 To FPS_PN.Sheets(k).RowCount - 1
                If FPS_PN.Sheets(k).Cells(lgn, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value > index Then
                    FPS_PN.Sheets(k).Cells(lgn, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value -= 1
                End If
            Next
        Next
        ' The bound comes from Quotation.Lignes alone, so EtatsLignes and EtatsCommentaires must
        ' have at least as many slots.
        For t As Integer = index + 1 To Quotation.Lignes.GetUpperBound(0)
            Quotation.Lignes(t - 1) = Quotation.Lignes(t)
            EtatsLignes(t - 1) = EtatsLignes(t)
            EtatsCommentaires(t - 1) = EtatsCommentaires(t)
        Next

        ' When the last remaining entry is removed (upper bound 0), each array becomes Nothing
        ' rather than an empty array. Code reading these arrays afterwards has to handle Nothing.
        If Quotation.Lignes.GetUpperBound(0) > 0 Then ReDim Preserve Quotation.Lignes(Quotation.Lignes.GetUpperBound(0) - 1) Else Quotation.Lignes = Nothing
        If EtatsLignes.GetUpperBound(0) > 0 Then ReDim Preserve EtatsLignes(EtatsLignes.GetUpperBound(0) - 1) Else EtatsLignes = Nothing
        If EtatsCommentaires.GetUpperBound(0) > 0 Then ReDim Preserve EtatsCommentaires(EtatsCommentaires.GetUpperBound(0) - 1) Else EtatsCommentaires = Nothing


    End Sub

#End Region

#Region "Numéro et entéte de lignes"

    ''' <summary>Affiche ou réaffiche les numéros d'item.</summary>
    ''' <param name="SheetView">spread ciblé</param>
    Private Sub AfficheNumerosItem(ByRef SheetView As FarPoint.Win.Spread.SheetView)

        Dim indexlgn As Integer
        ' Split rows keep whatever header they have. Every other row gets its item number from
        ' GetNrItem, which receives only the row index and not the sheet. The Integer is converted
        ' implicitly to the String parameter of AfficheRowHeader.
        For iLignes As Integer = 0 To SheetView.RowCount - 1

            'on affiche pas les lignes split
            If Not IsLigneSplit(iLignes, SheetView) Then
                Dim FlgAlt As Boolean = IsLigneInterchange(iLignes, SheetView)
                indexlgn = GetNrItem(iLignes)

                AfficheRowHeader(FlgAlt, SheetView, iLignes, indexlgn)
            End If
        Next

    End Sub

    ''' <summary>affiche le numéro d'item de la ligne</summary>
    ''' <param name="FlgAlt">si c'est une ligne d'alternative</param>
    ''' <param name="SheetView">sheetView du spread concerné</param>
    ''' <param name="numLgn">index de la ligne</param>
    ''' <param name="NumeroItem">numéro d'item</param>
    Private Sub AfficheRowHeader(ByVal FlgAlt As Boolean, ByRef SheetView As FarPoint.Win.Spread.SheetView, ByVal numLgn As Integer, ByVal NumeroItem As String)

        ' Alternative rows are prefixed with the HEADER_ALT resource text and a space. Example:
        ' item "3" on an alternative row shows as that text followed by " 3".
        Dim Affichage As String = NumeroItem
        'affichage du numéro
        If FlgAlt = False Then
            Affichage = NumeroItem
        Else
            Affichage = ressource.GetString("HEADER_ALT") & " " & NumeroItem
        End If

        ' An existing button header is reused, so only its text changes and its picture is kept.
        ' Any other cell type is replaced by the one getRowHeader builds, with Nothing as the
        ' second argument.
        If TypeOf SheetView.RowHeader.Cells(numLgn, 0).CellType Is FarPoint.Win.Spread.CellType.ButtonCellType Then
            DirectCast(SheetView.RowHeader.Cells(numLgn, 0).CellType, FarPoint.Win.Spread.CellType.ButtonCellType).Text = Affichage
        Else
            SheetView.RowHeader.Cells(numLgn, 0).CellType = getRowHeader(Affichage, Nothing)
        End If

        ' Main rows get a bold, left-aligned header and alternatives an italic, right-aligned one.
        ' A new Font is built from the header's default font on each call.
        If FlgAlt = False Then
            SheetView.RowHeader.Cells(numLgn, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            SheetView.RowHeader.Cells(numLgn, 0).Font = New System.Drawing.Font(SheetView.RowHeader.DefaultStyle.Font, System.Drawing.FontStyle.Bold)
        Else
            SheetView.RowHeader.Cells(numLgn, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
            SheetView.RowHeader.Cells(numLgn, 0).Font = New System.Drawing.Font(SheetView.RowHeader.DefaultStyle.Font, System.Drawing.FontStyle.Italic)
        End If
    End Sub
#End Region
#End Region

#Region "Fonctions d'affichage des spreads"

    ''' <summary>Réinitialise les constantes d'affichage du spread produit.</summary>
    Private Sub ReinitConstantes()
        ' Every cell access in this file goes through the SAVE_ column fields. This routine copies
        ' each one back from Constantes, restoring the default column layout for any code that
        ' uses them afterwards.
        SAVE_FPS_COL_QUOTATION_PN_INDEX = Constantes.FPS_COL_QUOTATION_PN_INDEX
        SAVE_FPS_COL_QUOTATION_PN_IDLIGNE = Constantes.FPS_COL_QUOTATION_PN_IDLIGNE
        SAVE_FPS_COL_QUOTATION_PN_IDLIGNEPARENT = Constantes.FPS_COL_QUOTATION_PN_IDLIGNEPARENT
        SAVE_FPS_COL_QUOTATION_PN_IDPN = Constantes.FPS_COL_QUOTATION_PN_IDPN
        SAVE_FPS_COL_QUOTATION_PN_IDTIERSORIGIN = Constantes.FPS_COL_QUOTATION_PN_IDTIERSORIGIN
        SAVE_FPS_COL_QUOTATION_PN_IDCOND = Constantes.FPS_COL_QUOTATION_PN_IDCOND
        SAVE_FPS_COL_QUOTATION_PN_IDPURCHASEUOM = Constantes.FPS_COL_QUOTATION_PN_IDPURCHASEUOM
        SAVE_FPS_COL_QUOTATION_PN_KIT = Constantes.FPS_COL_QUOTATION_PN_KIT
        SAVE_FPS_COL_QUOTATION_PN_IDKITPARENT = Constantes.FPS_COL_QUOTATION_PN_IDKITPARENT
        SAVE_FPS_COL_QUOTATION_PN_IDLGNE = Constantes.FPS_COL_QUOTATION_PN_IDLGNE
        SAVE_FPS_COL_QUOTATION_PN_SELECTION = Constantes.FPS_COL_QUOTATION_PN_SELECTION
        SAVE_FPS_COL_QUOTATION_PN_PN = Constantes.FPS_COL_QUOTATION_PN_PN
        SAVE_FPS_COL_QUOTATION_PN_DESCRIPTION = Constantes.FPS_COL_QUOTATION_PN_DESCRIPTION
        SAVE_FPS_COL_QUOTATION_PN_TYPEALTERNATE = Constantes.FPS_COL_QUOTATION_PN_TYPEALTERNATE
        SAVE_FPS_COL_QUOTATION_PN_CHARACTERISTIC = Constantes.FPS_COL_QUOTATION_PN_CHARACTERISTIC
        SAVE_FPS_COL_QUOTATION_PN_COND = Constantes.FPS_COL_QUOTATION_PN_COND
        SAVE_FPS_COL_QUOTATION_PN_SALEUOM = Constantes.FPS_COL_QUOTATION_PN_SALEUOM
        SAVE_FPS_COL_QUOTATION_PN_QTY = Constantes.FPS_COL_QUOTATION_PN_QTY
        SAVE_FPS_COL_QUOTATION_PN_ORIGIN = Constantes.FPS_COL_QUOTATION_PN_ORIGIN
        SAVE_FPS_COL_QUOTATION_PN_PURCHASEUNITPRICE = Constantes.FPS_COL_QUOTATION_PN_PURCHASEUNITPRICE
        SAVE_FPS_COL_QUOTATION_PN_PURCHASEUNITPRICE_CURRENCY = Constantes.FPS_COL_QUOTATION_PN_PURCHASEUNITPRICE_CURRENCY
        SAVE_FPS_COL_QUOTATION_PN_PURCHASEUOM = Constantes.FPS_COL_QUOTATION_PN_PURCHASEUOM
        SAVE_FPS_COL_QUOTATION_PN_PURCHASELEADTIME = Constantes.FPS_COL_QUOTATION_PN_PURCHASELEADTIME
        SAVE_FPS_COL_QUOTATION_PN_PURCHASELEADTIMEUNIT = Constantes.FPS_COL_QUOTATION_PN_PURCHASELEADTIMEUNIT
        SAVE_FPS_COL_QUOTATION_PN_PURCHASEMOQ = Constantes.FPS_COL_QUOTATION_PN_PURCHASEMOQ
        SAVE_FPS_COL_QUOTATION_PN_PURCHASEMOV = Constantes.FPS_COL_QUOTATION_PN_PURCHASEMOV
        SAVE_FPS_COL_QUOTATION_PN_PURCHASEMLV = Constantes.FPS_COL_QUOTATION_PN_PURCHASEMLV
        SAVE_FPS_COL_QUOTATION_PN_COSTS = Constantes.FPS_COL_QUOTATION_PN_COSTS
        SAVE_FPS_COL_QUOTATION_PN_COSTS_CURRENCY = Constantes.FPS_COL_QUOTATION_PN_COSTS_CURRENCY
        SAVE_FPS_COL_QUOTATION_PN_COSTS_BUTTON = Constantes.FPS_COL_QUOTATION_PN_COSTS_BUTTON
        SAVE_FPS_COL_QUOTATION_PN_SALEUNITPRICE = Constantes.FPS_COL_QUOTATION_PN_SALEUNITPRICE
        SAVE_FPS_COL_QUOTATION_PN_SALEUNITPRICE_CURRENCY = Constantes.FPS_COL_QUOTATION_PN_SALEUNITPRICE_CURRENCY
        SAVE_FPS_COL_QUOTATION_PN_CUSTOMERCURRENCY = Constantes.FPS_COL_QUOTATION_PN_CUSTOMERCURRENCY
        SAVE_FPS_COL_QUOTATION_PN_TOTALSALEPRICE = Constantes.FPS_COL_QUOTATION_PN_TOTALSALEPRICE
        SAVE_FPS_COL_QUOTATION_PN_TOTALSALEPRICE_CURRENCY = Constantes.FPS_COL_QUOTATION_PN_TOTALSALEPRICE_CURRENCY
        SAVE_FPS_COL_QUOTATION_PN_TOTALDISCOUNTEDSALEPRICE = Constantes.FPS_COL_QUOTATION_PN_TOTALDISCOUNTEDSALEPRICE
        SAVE_FPS_COL_QUOTATION_PN_TOTALDISCOUNTEDSALEPRICE_CURRENCY = Constantes.FPS_COL_QUOTATION_PN_TOTALDISCOUNTEDSALEPRICE_CURRENCY
        SAVE_FPS_COL_QUOTATION_PN_SALELEADTIME = Constantes.FPS_COL_QUOTATION_PN_SALELEADTIME
        SAVE_FPS_COL_QUOTATION_PN_SALELEADTIMEUNIT = Constantes.FPS_COL_QUOTATION_PN_SALELEADTIMEUNIT
        SAVE_FPS_COL_QUOTATION_PN_SALEMOQ = Constantes.FPS_COL_QUOTATION_PN_SALEMOQ
        SAVE_FPS_COL_QUOTATION_PN_SALEMINQTY = Constantes.FPS_COL_QUOTATION_PN_SALEMINQTY
        SAVE_FPS_COL_QUOTATION_PN_SALEMAXQTY = Constantes.FPS_COL_QUOTATION_PN_SALEMAXQTY
        SAVE_FPS_COL_QUOTATION_PN_CERTIFICATION = Constantes.FPS_COL_QUOTATION_PN_CERTIFICATION
        SAVE_FPS_COL_QUOTATION_PN_CERTIFICATION_BUTTON = Constantes.FPS_COL_QUOTATION_PN_CERTIFICATION_BUTTON
        SAVE_FPS_COL_QUOTATION_PN_INCOTERM = Constantes.FPS_COL_QUOTATION_PN_INCOTERM
        SAVE_FPS_COL_QUOTATION_PN_MARGIN = Constantes.FPS_COL_QUOTATION_PN_MARGIN
        SAVE_FPS_COL_QUOTATION_PN_AGENTMARGIN = Constantes.FPS_COL_QUOTATION_PN_AGENTMARGIN
        SAVE_FPS_COL_QUOTATION_PN_DISCOUNT = Constantes.FPS_COL_QUOTATION_PN_DISCOUNT
        SAVE_FPS_COL_QUOTATION_PN_REQUISITION_NUMBER = Constantes.FPS_COL_QUOTATION_PN_REQUISITION_NUMBER
    End Sub

    ''' <summary>Initialise les combo des spreads quotation dans la sheetview en entrée.</summary>
    ''' <param name="SheetView">SheetView ciblée</param>
    ''' <remarks>Méthode appelée lors de l'ajout de spread (ajouter un alternatif)</remarks>
    Private Sub InitComboSpread(ByVal SheetView As FarPoint.Win.Spread.SheetView)
        'COMBO MONNAIE SPREAD QUOTATION
        SheetView.Columns(SAVE_FPS_COL_QUOTATION_PN_SALEUNITPRICE_CURRENCY).CellType = ComboSpreadQuotationSaleUnitCurr
        'COMBO INCOTERM SPREAD QUOTATION
        SheetView.Columns(SAVE_FPS_COL_QUOTATION_PN_INCOTERM).CellType = ComboSpreadQuotationIncoterm
        'combo leadtime
        SheetView.Columns(SAVE_FPS_COL_QUOTATION_PN_SALELEADTIMEUNIT).CellType = ComboSpreadQuotationLeadTimeUnit
    End Sub

    ''' <summary>Ajoute une sheetview dans le spread FPS_PN et retourne l'index de la sheetview créée.</summary>
    ''' <returns>Integer</returns>
    Private Function AjouteSheetView(ByVal Name As String) As Integer
        'création et ajout d'un sheet view pour l'alternatif sélectionné
        Dim SheetView As FarPoint.Win.Spread.SheetView = New FarPoint.Win.Spread.SheetView(Name)
        ' Sheets.Add returns the new sheet's index, which becomes the function result and is used
        ' for every later access. The new sheet shares FPS_PN_Sheet1's CellChanged handler.
        ' InitComboSpread runs after MiseEnFormeSpreadQuotation, so the three combo columns end up
        ' with the combo cell types. The operation mode and selection settings are then copied
        ' from FPS_PN_Sheet1.
        AjouteSheetView = FPS_PN.Sheets.Add(SheetView)
        AddHandler SheetView.CellChanged, AddressOf FPS_PN_Sheet1_CellChanged

        MiseEnFormeSpreadQuotation(FPS_PN.Sheets(AjouteSheetView))
        InitComboSpread(FPS_PN.Sheets(AjouteSheetView))

        FPS_PN.Sheets(AjouteSheetView).OperationMode = FPS_PN_Sheet1.OperationMode
        FPS_PN.Sheets(AjouteSheetView).SelectionPolicy = FPS_PN_Sheet1.SelectionPolicy
        FPS_PN.Sheets(AjouteSheetView).SelectionUnit = FPS_PN_Sheet1.SelectionUnit
    End Function

    ''' <summary>supprime une ligne kit</summary>
    Private Function SupprimerKit(ByVal SheetView As FarPoint.Win.Spread.SheetView, ByVal indexLigne As Integer) As Object
        ' Acts only on rows whose KIT cell is True. It looks for the kit's sheet among indexes 2
        ' and above, matching the sheet name against the row's PN value.
        If SheetView.Cells(indexLigne, SAVE_FPS_COL_QUOTATION_PN_KIT).Value = True Then 'si c'est une ligne kit
            'supprimer la feuille du kit et ses lignes
            If FPS_PN.Sheets.Count > 2 Then
                For IndexSheet As Integer = 2 To FPS_PN.Sheets.Count - 1
                    If FPS_PN.Sheets(IndexSheet).SheetName = SheetView.Cells(indexLigne, SAVE_FPS_COL_QUOTATION_PN_PN).Value Then

                        ' RemovePNQuotation is called on the kit sheet with every one of its cells
                        ' selected and False as its second argument. Only after that is the sheet
                        ' itself removed.
                        FPS_PN.Sheets(IndexSheet).AddSelection(0, 0, FPS_PN.Sheets(IndexSheet).RowCount, FPS_PN.Sheets(IndexSheet).ColumnCount)
                        RemovePNQuotation(FPS_PN.Sheets(IndexSheet), False)
                        ' RemoveAt shifts the sheet indexes while the loop bound stays fixed, so
                        ' Exit For stops at the first match. Only the first sheet carrying that
                        ' name is removed.
                        FPS_PN.Sheets.RemoveAt(IndexSheet)

                        Exit For
                    End If
                Next
            End If
        End If
    End Function

    ''' <summary>Transforme une ligne split en ligne principale</summary>
    ''' <param name="IndexLigneSplit">index de la ligne split dans le spread en entrée</param>
    ''' <param name="IndexLignePrincipale">index de la ligne principale dans le spread en entrée</param>
    ''' <param name="SheetView">Spread dans lequel la modification est effectuée</param>
    ''' <remarks>Méthode appelée par supprimer un produit et par transformer alternatif en principal (menu contextuel)</remarks>
    Private Sub TransformSplitToMain(ByVal IndexLigneSplit As Integer, ByVal IndexLignePrincipale As Integer, ByVal SheetView As FarPoint.Win.Spread.SheetView, ByRef LignesARetirer As ArrayList, ByRef LignesASupprimer As ArrayList)
        'copier les valeurs de la ligne split dans la ligne principale, et supprime la ligne split en changeant son indexligne à -1 

        'adapter le type de cellule de la ligne principale pour pouvoir la cocher
        SheetView.Cells(IndexLignePrincipale, SAVE_FPS_COL_QUOTATION_PN_SELECTION).CellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType

        ' The main row's selection cell becomes a checkbox. It is right-aligned if the split being
        ' promoted is an interchange row and left-aligned otherwise, the same as alternative and
        ' main headers.
        If IsLigneInterchange(IndexLigneSplit, SheetView) Then
            SheetView.Cells(IndexLignePrincipale, SAVE_FPS_COL_QUOTATION_PN_SELECTION).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Else
            SheetView.Cells(IndexLignePrincipale, SAVE_FPS_COL_QUOTATION_PN_SELECTION).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        End If

        'copier le pn et la sélection de la ligne split dans la ligne principale
        SheetView.MoveRange(IndexLigneSplit, 0, IndexLignePrincipale, 0, 1, SAVE_FPS_COL_QUOTATION_PN_SELECTION + 1, False)
        'copie reste (hors description)
        SheetView.MoveRange(IndexLigneSplit, SAVE_FPS_COL_QUOTATION_PN_PN + SheetView.Cells(IndexLigneSplit, SAVE_FPS_COL_QUOTATION_PN_PN).ColumnSpan + 1, IndexLignePrincipale, SAVE_FPS_COL_QUOTATION_PN_PN + SheetView.Cells(IndexLigneSplit, SAVE_FPS_COL_QUOTATION_PN_PN).ColumnSpan + 1, 1, SheetView.ColumnCount - (SAVE_FPS_COL_QUOTATION_PN_PN + SheetView.Cells(IndexLigneSplit, SAVE_FPS_COL_QUOTATION_PN_PN).ColumnSpan + 1), False)

        ' The two MoveRange calls copy columns 0 through SELECTION, then everything to the right
        ' of the PN cell's span. Example: PN at column 10 with ColumnSpan 2 copies from column 13
        ' onward, so the main row keeps its own columns in between. The split row is then marked
        ' -1 so index-based loops ignore it.
        SheetView.Cells(IndexLigneSplit, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value = -1

        'supprimer toutes les autres lignes split
        Dim SheetIndex As Integer = IndexLignePrincipale + 1
        ' Scans from the row under the main row until the sheet ends or a non-split row appears.
        ' Every split except the promoted one goes into both lists; the promoted one goes only
        ' into LignesARetirer. Example: main at 4, splits 5, 6 and 7, promoting 6, gives
        ' LignesASupprimer 5 and 7 and LignesARetirer 5, 7 and 6. Contains prevents duplicates
        ' when the same lists are passed across several calls.
        Do Until SheetIndex = SheetView.RowCount OrElse Not IsLigneSplit(SheetIndex, SheetView)
            If SheetIndex <> IndexLigneSplit Then
                If Not LignesASupprimer.Contains(SheetIndex) Then
                    LignesASupprimer.Add(SheetIndex)
                End If
                If Not LignesARetirer.Contains(SheetIndex) Then
                    LignesARetirer.Add(SheetIndex)
                End If
            End If
            SheetIndex += 1
        Loop

        If Not LignesARetirer.Contains(IndexLigneSplit) Then
            LignesARetirer.Add(IndexLigneSplit)
        End If

        'permettre les saisies dans les cellules editables
        SheetView.Cells(IndexLignePrincipale, SAVE_FPS_COL_QUOTATION_PN_QTY).Locked = False
        ' The promoted main row gets its editable sale-side cells unlocked, this one and the
        ' following through CERTIFICATION_BUTTON.
        SheetView.Cells(IndexLignePrincipale, SAVE_FPS_COL_QUOTATION_PN_SALEUOM).Locked = False
        SheetView.Cells(IndexLignePrincipale, SAVE_FPS_COL_QUOTATION_PN_SALEMOQ).Locked = False
        SheetView.Cells(IndexLignePrincipale, SAVE_FPS_COL_QUOTATION_PN_SALEUNITPRICE).Locked = False
        SheetView.Cells(IndexLignePrincipale, SAVE_FPS_COL_QUOTATION_PN_SALEUNITPRICE_CURRENCY).Locked = False
        SheetView.Cells(IndexLignePrincipale, SAVE_FPS_COL_QUOTATION_PN_AGENTMARGIN).Locked = False
        SheetView.Cells(IndexLignePrincipale, SAVE_FPS_COL_QUOTATION_PN_DISCOUNT).Locked = False
        SheetView.Cells(IndexLignePrincipale, SAVE_FPS_COL_QUOTATION_PN_INCOTERM).Locked = False
        SheetView.Cells(IndexLignePrincipale, SAVE_FPS_COL_QUOTATION_PN_SALELEADTIME).Locked = False
        SheetView.Cells(IndexLignePrincipale, SAVE_FPS_COL_QUOTATION_PN_SALELEADTIMEUNIT).Locked = False
        SheetView.Cells(IndexLignePrincipale, SAVE_FPS_COL_QUOTATION_PN_MARGIN).Locked = False
        SheetView.Cells(IndexLignePrincipale, SAVE_FPS_COL_QUOTATION_PN_SALEMAXQTY).Locked = False
        SheetView.Cells(IndexLignePrincipale, SAVE_FPS_COL_QUOTATION_PN_SALEMINQTY).Locked = False
        ' After this last unlock, the DirectCast that follows requires the main row header to
        ' already hold a ButtonCellType. Only its Picture is cleared; its text stays.
        SheetView.Cells(IndexLignePrincipale, SAVE_FPS_COL_QUOTATION_PN_CERTIFICATION_BUTTON).Locked = False

        'effacer l'entête de la ligne principale
        DirectCast(SheetView.RowHeader.Cells(IndexLignePrincipale, 0).CellType, FarPoint.Win.Spread.CellType.ButtonCellType).Picture = Nothing
    End Sub

#End Region

End Class
