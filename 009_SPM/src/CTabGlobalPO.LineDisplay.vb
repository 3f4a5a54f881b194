' Renders purchase-order lines held in GeneralPO.Lignes into rows of the FPS_PO spread sheets.
' AfficheLignePrincipale and AfficheLigneInterchange each find the insertion row by Rang, shift
' the Rang and RangParent of lines already shown at or after that rank, insert one row, and fill
' it through AfficheInfosCommunesLigne. When the row just above holds a line of the same kind with
' the same PN, condition and UOM, the two are gathered into a collapsible group:
' AfficheLigneGroupe inserts a locked header row and AfficheInfosLigneGroupe fills it. That header
' is marked with index -1 so later scans skip it. Every insertion ends by raising
' IndexLigneSpreadChanged with the number of rows added.
Imports System.Data.OleDb
Imports TalvoVia
Imports SPMStatus_Library
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Partial Public Class CTabGlobalPO
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Copies one line's data into the given sheet row: hidden ID columns, display values, lead
    ''' time, characteristics, then certifications. Cells for zero or empty values are left
    ''' untouched, so a freshly inserted row stays blank there. The INDEX column receives
    ''' IndexLigne, the position in GeneralPO.Lignes that the row scans in this file use to map a
    ''' row back to its line.
    ''' </summary>
    Private Sub AfficheInfosCommunesLigne(ByVal IndexLigne As Integer, ByVal IndexSpread As Integer, ByVal SheetView As SheetView)

        Dim j As Integer
        Dim i As Integer
        Dim IndexKit As Integer
        Dim testi As Integer

        ' Quantity, incoterm, costs and certification cells are unlocked only when the line has a
        ' condition; with IDCond 0 they keep whatever lock state the row already has.
        If GeneralPO.Lignes(IndexLigne).IDCond <> 0 Then
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_QTY).Locked = False
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_INCOTERM).Locked = False
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_COSTS_BUTTON).Locked = False
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_CERTIFICATION_BUTTON).Locked = False
        End If
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_INDEX).Value = IndexLigne
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_IDLIGNE).Value = GeneralPO.Lignes(IndexLigne).IDLigne
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_IDPN).Value = GeneralPO.Lignes(IndexLigne).IDPN
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_IDCOND).Value = GeneralPO.Lignes(IndexLigne).IDCond
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_IDUOM).Value = GeneralPO.Lignes(IndexLigne).IDUOM
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_IDCURRENCY).Value = GeneralPO.Lignes(IndexLigne).IDDevise
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_IDVENDOR).Value = GeneralPO.Lignes(IndexLigne).IDFournisseur

        SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_IDKITPARENT).Value = GeneralPO.Lignes(IndexLigne).RangKitParent
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_KIT).Value = GeneralPO.Lignes(IndexLigne).Kit
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_DESCRIPTION).Value = GeneralPO.Lignes(IndexLigne).Description

        SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_TYPEALTERNATE).Value = GeneralPO.Lignes(IndexLigne).TypeInterchange

        SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_VENDOR).Value = GeneralPO.Lignes(IndexLigne).Origine

        ' The conversion factor and divisibility are computed against the stock UOM, and the stock
        ' UOM cell is filled, only when a condition is set.
        If GeneralPO.Lignes(IndexLigne).IDCond <> 0 Then

            SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_CONVUOMREF).Value = GetFacteurConvUOMRef(IndexLigne, GeneralPO.Lignes(IndexLigne).IDStockUOM)
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_DIVUOM).Value = IsUOMDiv(IndexLigne, GeneralPO.Lignes(IndexLigne).IDStockUOM)

            SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_STOCKUOM).Value = GeneralPO.Lignes(IndexLigne).UOM

        End If

        If GeneralPO.Lignes(IndexLigne).Condition <> "" Then
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_COND).Value = GeneralPO.Lignes(IndexLigne).Condition
        End If
        If GeneralPO.Lignes(IndexLigne).UOM <> "" Then
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_UOM).Value = GeneralPO.Lignes(IndexLigne).UOM
        End If
        If GeneralPO.Lignes(IndexLigne).Qte <> 0 Then
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_QTY).Value = GeneralPO.Lignes(IndexLigne).Qte
        End If
        If GeneralPO.Lignes(IndexLigne).PrixUnitaire <> 0 Then
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_UNITPRICE).Value = GeneralPO.Lignes(IndexLigne).PrixUnitaire
        End If
        ' Currency goes into both currency columns only when a unit price exists, so a line
        ' without a price shows no currency.
        If GeneralPO.Lignes(IndexLigne).PrixUnitaire <> 0 Then
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_CURRENCY).Value = GeneralPO.Lignes(IndexLigne).Devise
        End If
        If GeneralPO.Lignes(IndexLigne).PrixUnitaire <> 0 Then
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_COSTS_CURRENCY).Value = GeneralPO.Lignes(IndexLigne).Devise
        End If
        If GeneralPO.Lignes(IndexLigne).MOQ <> 0 Then
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_MOQ).Value = GeneralPO.Lignes(IndexLigne).MOQ
        End If
        If GeneralPO.Lignes(IndexLigne).MOV <> 0 Then
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_MOV).Value = GeneralPO.Lignes(IndexLigne).MOV
        End If
        If GeneralPO.Lignes(IndexLigne).MLV <> 0 Then
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_MLV).Value = GeneralPO.Lignes(IndexLigne).MLV
        End If
        If GeneralPO.Lignes(IndexLigne).MinQte <> 0 Then
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_MIN).Value = GeneralPO.Lignes(IndexLigne).MinQte
        End If
        If GeneralPO.Lignes(IndexLigne).MaxQte <> 0 Then
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_MAX).Value = GeneralPO.Lignes(IndexLigne).MaxQte
        End If


        If GeneralPO.Lignes(IndexLigne).Delais <> 0 Then
            ' The stored Delais is shown divided by the unit that getLeadTimeUnit picks for it,
            ' and that unit goes into the next column; e.g. if the unit returned for Delais 14
            ' were 7, the cell would show 2 and the unit cell 7.
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_LEADTIME).Value = GeneralPO.Lignes(IndexLigne).Delais / getLeadTimeUnit(GeneralPO.Lignes(IndexLigne).Delais)
        End If
        If GeneralPO.Lignes(IndexLigne).Delais <> 0 Then
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_LEADTIMEUNIT).Value = getLeadTimeUnit(GeneralPO.Lignes(IndexLigne).Delais)
        End If
        If GeneralPO.Lignes(IndexLigne).Priorite <> 0 Then
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_PRIORITY).Value = GeneralPO.Lignes(IndexLigne).Priorite
        End If
        ' The expected date counts Delais days from the vendor PO's acknowledgement date when that
        ' PO is acknowledged, otherwise from today; with no PO array at all, today is used.
        ' Example: Delais 10 with an unacknowledged PO gives today plus 10 days.
        If GeneralPO.Lignes(IndexLigne).Delais <> 0 Then
            If Not PO Is Nothing Then
                j = GetIndexPO(GeneralPO.Lignes(IndexLigne).IDFournisseur)
                If PO(j).AccuseReception Then
                    SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_LEADTIMEDATE).Value = PO(j).DateAccRece.Date.AddDays(GeneralPO.Lignes(IndexLigne).Delais).Date
                Else
                    SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_LEADTIMEDATE).Value = Date.Now.Date.AddDays(GeneralPO.Lignes(IndexLigne).Delais).Date
                End If
            Else
                SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_LEADTIMEDATE).Value = Date.Now.Date.AddDays(GeneralPO.Lignes(IndexLigne).Delais).Date
            End If
        End If

        ' Each characteristic of the line is matched by ID against TabCaracteristiques to find its
        ' column offset from SAVE_FPS_COL_PO_PN_CHARACTERISTIC. The inner loop does not stop at a
        ' match, so if an ID appeared twice the last position would win; with no match the
        ' characteristic is not shown.
        If Not GeneralPO.Lignes(IndexLigne).Caracteristiques Is Nothing Then
            For i = 0 To GeneralPO.Lignes(IndexLigne).Caracteristiques.GetUpperBound(0)
                testi = -1
                For IndexKit = 0 To TabCaracteristiques.Count - 1
                    If CType(TabCaracteristiques(IndexKit), CCharacteristic).IDCaracteristique = GeneralPO.Lignes(IndexLigne).Caracteristiques(i).Caracteristique.IDCaracteristique Then
                        testi = IndexKit
                    End If
                Next
                If testi <> -1 Then
                    If GeneralPO.Lignes(IndexLigne).Caracteristiques(i).Valeur <> Nothing Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_CHARACTERISTIC + testi).Text = GeneralPO.Lignes(IndexLigne).Caracteristiques(i).Valeur
                    ' The characteristic cell is unlocked whenever a column matched, even when no
                    ' value was written, so the user can enter one.
                    SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_CHARACTERISTIC + testi).Locked = False
                End If
            Next
        End If
        ' Certifications are addressed by the sheet's position in FPS_PO, so SheetView must be one
        ' of FPS_PO.Sheets.
        AfficheCertifications(FPS_PO.Sheets.IndexOf(SheetView), IndexSpread)
    End Sub

    ''' <summary>
    ''' Inserts a main-PN row for GeneralPO.Lignes(indexLigne) and returns the row where it finally
    ''' sits. That row moves down by one if a group header had to be inserted above.
    ''' </summary>
    Private Function AfficheLignePrincipale(ByVal indexLigne As Integer, ByRef SheetView As SheetView) As Integer
        Dim IndexSpreadEcran As Integer
        Dim IndexBaseDeDonnees As Integer
        Dim indexSearch As Integer
        Dim i As Integer
        Dim compteurPN As Integer = 0

        ' Finds the insertion row by skipping group headers (INDEX -1) and rows whose line ranks
        ' below the new line. It stops at the first row of equal or higher Rang, or at the end.
        ' Example: rows ranked 1 and 2 with a new Rang 3 give row 2, i.e. append.
        If SheetView.RowCount > 0 Then
            While (IndexSpreadEcran <> SheetView.RowCount)
                If SheetView.Cells(IndexSpreadEcran, SAVE_FPS_COL_PO_PN_INDEX).Value = -1 Then
                    IndexSpreadEcran = IndexSpreadEcran + 1
                ElseIf GeneralPO.Lignes(CType(SheetView.Cells(IndexSpreadEcran, SAVE_FPS_COL_PO_PN_INDEX).Value, Integer)).Rang < GeneralPO.Lignes(indexLigne).Rang Then
                    IndexSpreadEcran = IndexSpreadEcran + 1
                Else
                    Exit While
                End If
            End While
        End If

        ' Makes room in the ranking. On every sheet except index 1, each shown line whose Rang or
        ' RangParent is at or above the new line's Rang is shifted up by one, and the
        ' IDLIGNEPARENT cell is kept in step with RangParent. The new line is not yet on
        ' SheetView, so its own Rang stays unchanged here.
        For i = 0 To FPS_PO.Sheets.Count - 1
            If i <> 1 Then
                For indexSearch = 0 To FPS_PO.Sheets(i).RowCount - 1
                    If FPS_PO.Sheets(i).Cells(indexSearch, SAVE_FPS_COL_PO_PN_INDEX).Value <> -1 Then
                        If GeneralPO.Lignes(CType(FPS_PO.Sheets(i).Cells(indexSearch, SAVE_FPS_COL_PO_PN_INDEX).Value, Integer)).RangParent >= GeneralPO.Lignes(indexLigne).Rang Then
                            GeneralPO.Lignes(CType(FPS_PO.Sheets(i).Cells(indexSearch, SAVE_FPS_COL_PO_PN_INDEX).Value, Integer)).RangParent = GeneralPO.Lignes(CType(FPS_PO.Sheets(i).Cells(indexSearch, SAVE_FPS_COL_PO_PN_INDEX).Value, Integer)).RangParent + 1
                            FPS_PO.Sheets(i).Cells(indexSearch, SAVE_FPS_COL_PO_PN_IDLIGNEPARENT).Value += 1
                        End If
                        If GeneralPO.Lignes(CType(FPS_PO.Sheets(i).Cells(indexSearch, SAVE_FPS_COL_PO_PN_INDEX).Value, Integer)).Rang >= GeneralPO.Lignes(indexLigne).Rang Then
                            GeneralPO.Lignes(CType(FPS_PO.Sheets(i).Cells(indexSearch, SAVE_FPS_COL_PO_PN_INDEX).Value, Integer)).Rang = GeneralPO.Lignes(CType(FPS_PO.Sheets(i).Cells(indexSearch, SAVE_FPS_COL_PO_PN_INDEX).Value, Integer)).Rang + 1
                        End If
                    End If
                Next
            End If
        Next

        SheetView.Rows.Add(IndexSpreadEcran, 1)
        ' The row just above the insertion point, or -1 when inserting at the top; it is reported
        ' with the row count through IndexLigneSpreadChanged.
        IndexBaseDeDonnees = IndexSpreadEcran - 1
        compteurPN += 1
        SheetView.Rows(IndexSpreadEcran).BackColor = Constantes.K_COLOR_SPREAD_MAINPNROWBACKCOLOR
        SheetView.Cells(IndexSpreadEcran, SAVE_FPS_COL_PO_PN_PN).Value = GeneralPO.Lignes(indexLigne).PN

        ' The top border marks PN boundaries. The code walks back past split rows and non-main
        ' rows to the nearest main line, or to row 0. A thin border follows a row with the same
        ' IDPN, and a medium border separates different PNs.
        If IndexSpreadEcran <> 0 Then
            indexSearch = IndexSpreadEcran - 1
            While LignePrincipale(indexSearch, SheetView) = False Or LigneSplit(indexSearch, SheetView)
                If indexSearch = 0 Then
                    Exit While
                Else  'Modif 2.04
                    indexSearch = indexSearch - 1
                End If
            End While
            If SheetView.Cells(indexSearch, SAVE_FPS_COL_PO_PN_IDPN).Value = GeneralPO.Lignes(indexLigne).IDPN Then
                SheetView.Rows(IndexSpreadEcran).Border = BordureFineTop
            Else
                SheetView.Rows(IndexSpreadEcran).Border = BordureMoyenneTop
            End If
        End If

        AfficheInfosCommunesLigne(indexLigne, IndexSpreadEcran, SheetView)
        ' The AndAlso guards keep row -1 and group header rows (INDEX -1) from being used as
        ' indexes into GeneralPO.Lignes.
        If IndexSpreadEcran > 0 AndAlso SheetView.Cells(IndexSpreadEcran - 1, SAVE_FPS_COL_PO_PN_INDEX).Value <> -1 Then
            ' Grouping happens only when the previous row is a main line with the same PN,
            ' condition and UOM as the new one.
            If LignePrincipale(GeneralPO.Lignes(SheetView.Cells(IndexSpreadEcran - 1, SAVE_FPS_COL_PO_PN_INDEX).Value)) Then
                'test ajout 16/04/2013 (Modif Version 2.8)
                If GeneralPO.Lignes(SheetView.Cells(IndexSpreadEcran - 1, SAVE_FPS_COL_PO_PN_INDEX).Value).PN = GeneralPO.Lignes(indexLigne).PN AndAlso SheetView.Cells(IndexSpreadEcran - 1, SAVE_FPS_COL_PO_PN_IDCOND).Value = GeneralPO.Lignes(indexLigne).IDCond AndAlso SheetView.Cells(IndexSpreadEcran - 1, SAVE_FPS_COL_PO_PN_IDUOM).Value = GeneralPO.Lignes(indexLigne).IDUOM Then
                    'Fin Modif Version 2.8
                    If LigneSplit(IndexSpreadEcran - 1, SheetView) Then
                        ' The previous row already belongs to a split group, so walk back past its
                        ' split rows to the row just above them. The spans grow by one only when
                        ' the new row closes the group, meaning it is the last row or the next row
                        ' is not split.
                        indexSearch = IndexSpreadEcran - 1
                        While LigneSplit(indexSearch, SheetView) = True
                            indexSearch = indexSearch - 1
                        End While
                        If IndexSpreadEcran = SheetView.RowCount - 1 OrElse Not LigneSplit(IndexSpreadEcran + 1, SheetView) Then
                            SheetView.Cells(indexSearch + 1, SAVE_FPS_COL_PO_PN_SELECTION).RowSpan += 1

                            If IndexSpreadEcran = SheetView.RowCount - 1 OrElse Not LigneSplit(IndexSpreadEcran + 1, SheetView) Then
                                SheetView.RowHeader.Cells(indexSearch, 0).RowSpan += 1
                            End If
                        End If
                        ' The new row takes its neighbour's visibility, so it stays hidden inside
                        ' a collapsed group.
                        SheetView.Rows(IndexSpreadEcran).Visible = SheetView.Rows(IndexSpreadEcran - 1).Visible
                    Else
                        AfficheLigneGroupe(IndexSpreadEcran - 1, SheetView, 3)
                        compteurPN = compteurPN + 1
                        IndexSpreadEcran = IndexSpreadEcran + 1
                        AfficheInfosLigneGroupe(indexLigne, IndexSpreadEcran - 2, SheetView)
                        '***** Newinterface issue 0025 *****
                        SheetView.AddSpanCell(IndexSpreadEcran - 1, SAVE_FPS_COL_PO_PN_SELECTION, 2, SAVE_FPS_COL_PO_PN_UOM - SAVE_FPS_COL_PO_PN_SELECTION + 1)
                        '****************
                        AfficheLigneSplit(IndexSpreadEcran - 1, SheetView)
                    End If
                    ' Both grouping paths end by marking the new row as a split row.
                    AfficheLigneSplit(IndexSpreadEcran, SheetView)
                End If
            End If
        End If
        ' compteurPN is at least 1 here, so the event fires for every insertion: 1 for a plain
        ' row, 2 when a header was added.
        If compteurPN > 0 Then
            RaiseEvent IndexLigneSpreadChanged(IndexBaseDeDonnees, compteurPN)
        End If
        AfficheLignePrincipale = IndexSpreadEcran

    End Function

    ''' <summary>
    ''' Performs the same insertion as AfficheLignePrincipale, but for an interchange line. The row
    ''' gets the alternate back colour, the PN indented by four spaces, the parent rank in
    ''' IDLIGNEPARENT, and always a thin top border. It returns the row where the line ends up.
    ''' </summary>
    Private Function AfficheLigneInterchange(ByVal indexLigne As Integer, ByRef SheetView As SheetView) As Integer
        Dim iSpreadEcran As Integer
        Dim iBaseDeDonnees As Integer
        Dim iSearch As Integer
        Dim i As Integer
        Dim compteurPNInterchange As Integer = 0

        If SheetView.RowCount > 0 Then
            While (iSpreadEcran <> SheetView.RowCount)
                If SheetView.Cells(iSpreadEcran, SAVE_FPS_COL_PO_PN_INDEX).Value = -1 Then
                    iSpreadEcran = iSpreadEcran + 1
                ElseIf GeneralPO.Lignes(CType(SheetView.Cells(iSpreadEcran, SAVE_FPS_COL_PO_PN_INDEX).Value, Integer)).Rang < GeneralPO.Lignes(indexLigne).Rang Then
                    iSpreadEcran = iSpreadEcran + 1
                Else
                    Exit While
                End If
            End While
        End If

        For i = 0 To FPS_PO.Sheets.Count - 1
            If i <> 1 Then
                For iSearch = 0 To FPS_PO.Sheets(i).RowCount - 1
                    If FPS_PO.Sheets(i).Cells(iSearch, SAVE_FPS_COL_PO_PN_INDEX).Value <> -1 Then
                        If GeneralPO.Lignes(CType(FPS_PO.Sheets(i).Cells(iSearch, SAVE_FPS_COL_PO_PN_INDEX).Value, Integer)).RangParent >= GeneralPO.Lignes(indexLigne).Rang Then
                            GeneralPO.Lignes(CType(FPS_PO.Sheets(i).Cells(iSearch, SAVE_FPS_COL_PO_PN_INDEX).Value, Integer)).RangParent = GeneralPO.Lignes(CType(FPS_PO.Sheets(i).Cells(iSearch, SAVE_FPS_COL_PO_PN_INDEX).Value, Integer)).RangParent + 1
                            FPS_PO.Sheets(i).Cells(iSearch, SAVE_FPS_COL_PO_PN_IDLIGNEPARENT).Value += 1
                        End If
                        If GeneralPO.Lignes(CType(FPS_PO.Sheets(i).Cells(iSearch, SAVE_FPS_COL_PO_PN_INDEX).Value, Integer)).Rang >= GeneralPO.Lignes(indexLigne).Rang Then
                            GeneralPO.Lignes(CType(FPS_PO.Sheets(i).Cells(iSearch, SAVE_FPS_COL_PO_PN_INDEX).Value, Integer)).Rang = GeneralPO.Lignes(CType(FPS_PO.Sheets(i).Cells(iSearch, SAVE_FPS_COL_PO_PN_INDEX).Value, Integer)).Rang + 1
                        End If
                    End If
                Next
            End If
        Next

        SheetView.Rows.Add(iSpreadEcran, 1)
        iBaseDeDonnees = iSpreadEcran - 1
        compteurPNInterchange += 1
        SheetView.Rows(iSpreadEcran).BackColor = Constantes.K_COLOR_SPREAD_ALTERNATEROWBACKCOLOR
        SheetView.Cells(iSpreadEcran, SAVE_FPS_COL_PO_PN_IDLIGNEPARENT).Value = GeneralPO.Lignes(indexLigne).RangParent
        SheetView.Cells(iSpreadEcran, SAVE_FPS_COL_PO_PN_PN).Value = New String(" "c, 4) & GeneralPO.Lignes(indexLigne).PN
        SheetView.Rows(iSpreadEcran).Border = BordureFineTop

        AfficheInfosCommunesLigne(indexLigne, iSpreadEcran, SheetView)
        If iSpreadEcran > 0 AndAlso SheetView.Cells(iSpreadEcran - 1, SAVE_FPS_COL_PO_PN_INDEX).Value <> -1 Then
            ' Grouping here requires the previous row to be an interchange line with the same PN,
            ' condition and UOM.
            If LigneInterchange(GeneralPO.Lignes(SheetView.Cells(iSpreadEcran - 1, SAVE_FPS_COL_PO_PN_INDEX).Value)) Then
                'test ajout 16/04/2013 (Modif Version 2.8)
                If GeneralPO.Lignes(SheetView.Cells(iSpreadEcran - 1, SAVE_FPS_COL_PO_PN_INDEX).Value).PN = GeneralPO.Lignes(indexLigne).PN AndAlso
                   SheetView.Cells(iSpreadEcran - 1, SAVE_FPS_COL_PO_PN_IDCOND).Value = GeneralPO.Lignes(indexLigne).IDCond AndAlso
                   SheetView.Cells(iSpreadEcran - 1, SAVE_FPS_COL_PO_PN_IDUOM).Value = GeneralPO.Lignes(indexLigne).IDUOM Then
                    'Fin Modif Version 2.8
                    If LigneSplit(iSpreadEcran - 1, SheetView) Then
                        iSearch = iSpreadEcran - 1
                        While LigneSplit(iSearch, SheetView) = True
                            iSearch = iSearch - 1
                        End While
                        ' Unlike the main-line path, both spans are raised together under a single
                        ' test.
                        If iSpreadEcran = SheetView.RowCount - 1 OrElse Not LigneSplit(iSpreadEcran + 1, SheetView) Then
                            SheetView.Cells(iSearch + 1, SAVE_FPS_COL_PO_PN_SELECTION).RowSpan += 1
                            SheetView.RowHeader.Cells(iSearch, 0).RowSpan += 1
                        End If
                        SheetView.Rows(iSpreadEcran).Visible = SheetView.Rows(iSpreadEcran - 1).Visible
                    Else
                        AfficheLigneGroupe(iSpreadEcran - 1, SheetView, 3)
                        compteurPNInterchange += 1
                        iSpreadEcran = iSpreadEcran + 1
                        AfficheInfosLigneGroupe(indexLigne, iSpreadEcran - 2, SheetView)
                        '***** Newinterface issue 0025 *****
                        SheetView.AddSpanCell(iSpreadEcran - 1, SAVE_FPS_COL_PO_PN_SELECTION, 2, SAVE_FPS_COL_PO_PN_UOM - SAVE_FPS_COL_PO_PN_SELECTION + 1)
                        '****************
                        AfficheLigneSplit(iSpreadEcran - 1, SheetView)
                    End If
                    AfficheLigneSplit(iSpreadEcran, SheetView)
                End If
            End If
        End If
        If compteurPNInterchange > 0 Then
            RaiseEvent IndexLigneSpreadChanged(iBaseDeDonnees, compteurPNInterchange)
        End If
        AfficheLigneInterchange = iSpreadEcran

    End Function

    ''' <summary>
    ''' Inserts a header row at sheet row indexLigne, above the line that was there, which moves to
    ''' indexLigne + 1. Colour and border are copied from that line according to its kind. The rows
    ''' after the header, up to indexLigne + RowSpan - 1, are hidden, and the header cell gets a
    ''' collapse button spanning RowSpan rows. Example: indexLigne 1 with RowSpan 3 hides rows 2 and
    ''' 3.
    ''' </summary>
    Private Sub AfficheLigneGroupe(ByVal indexLigne As Integer, ByRef SheetView As SheetView, RowSpan As Integer)
        SheetView.Rows.Add(indexLigne, 1)
        ' Row indexLigne + 1 is the line pushed down by the insert, so its kind decides the
        ' header's colour.
        If LigneInterchange(GeneralPO.Lignes(CType(SheetView.Cells(indexLigne + 1, SAVE_FPS_COL_PO_PN_INDEX).Value, Integer))) Then
            SheetView.Rows(indexLigne).BackColor = Constantes.K_COLOR_SPREAD_ALTERNATEROWBACKCOLOR
        Else
            SheetView.Rows(indexLigne).BackColor = Constantes.K_COLOR_SPREAD_MAINPNROWBACKCOLOR
        End If
        SheetView.Rows(indexLigne).Locked = True
        SheetView.Rows(indexLigne).Border = SheetView.Rows(indexLigne + 1).Border
        SheetView.Rows(indexLigne + 1, indexLigne + RowSpan - 1).Visible = False
        SheetView.RowHeader.Cells(indexLigne, 0).CellType = getRowHeader(Nothing, "Collapse")
        SheetView.RowHeader.Cells(indexLigne, 0).RowSpan = RowSpan
    End Sub

    ''' <summary>
    ''' Fills a group header row from the line's data. INDEX -1 marks it as a header, so the rank
    ''' scans and grouping tests skip it. The vendor is cleared, so the header carries no vendor of
    ''' its own.
    ''' </summary>
    Private Sub AfficheInfosLigneGroupe(ByVal indexLigne As Integer, ByVal indexSpread As Integer, ByRef SheetView As SheetView)
        If LigneInterchange(GeneralPO.Lignes(indexLigne)) Then
            SheetView.Cells(indexSpread, SAVE_FPS_COL_PO_PN_IDLIGNEPARENT).Value = GeneralPO.Lignes(indexLigne).RangParent
            SheetView.Cells(indexSpread, SAVE_FPS_COL_PO_PN_PN).Value = New String(" "c, 4) & GeneralPO.Lignes(indexLigne).PN
        Else
            SheetView.Cells(indexSpread, SAVE_FPS_COL_PO_PN_PN).Value = GeneralPO.Lignes(indexLigne).PN
        End If
        SheetView.Cells(indexSpread, SAVE_FPS_COL_PO_PN_INDEX).Value = -1
        SheetView.Cells(indexSpread, SAVE_FPS_COL_PO_PN_IDPN).Value = GeneralPO.Lignes(indexLigne).IDPN
        SheetView.Cells(indexSpread, SAVE_FPS_COL_PO_PN_IDCOND).Value = GeneralPO.Lignes(indexLigne).IDCond
        SheetView.Cells(indexSpread, SAVE_FPS_COL_PO_PN_IDUOM).Value = GeneralPO.Lignes(indexLigne).IDUOM
        SheetView.Cells(indexSpread, SAVE_FPS_COL_PO_PN_IDVENDOR).Value = Nothing
        SheetView.Cells(indexSpread, SAVE_FPS_COL_PO_PN_DESCRIPTION).Value = GeneralPO.Lignes(indexLigne).Description

        SheetView.Cells(indexSpread, SAVE_FPS_COL_PO_PN_TYPEALTERNATE).Value = GeneralPO.Lignes(indexLigne).TypeInterchange

        SheetView.Cells(indexSpread, SAVE_FPS_COL_PO_PN_COND).Value = GeneralPO.Lignes(indexLigne).Condition
        SheetView.Cells(indexSpread, SAVE_FPS_COL_PO_PN_UOM).Value = GeneralPO.Lignes(indexLigne).UOM
        ' Here the conversion factor and divisibility are taken from the line's IDUOM, whereas
        ' AfficheInfosCommunesLigne uses IDStockUOM.
        SheetView.Cells(indexSpread, SAVE_FPS_COL_PO_PN_CONVUOMREF).Value = GetFacteurConvUOMRef(indexLigne, GeneralPO.Lignes(indexLigne).IDUOM)
        SheetView.Cells(indexSpread, SAVE_FPS_COL_PO_PN_DIVUOM).Value = IsUOMDiv(indexLigne, GeneralPO.Lignes(indexLigne).IDUOM)
        SetTypeCellQte(indexSpread, SheetView)
    End Sub

End Class
