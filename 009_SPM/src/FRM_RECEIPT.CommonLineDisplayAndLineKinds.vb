' Copies receipt lines from Reception.Lignes into rows of the FarPoint receipt grid and classifies
' those rows. AfficheInfosCommunesLigne fills one row from one line. It converts quantities and
' unit price between the ordered and received units of measure, sets the number formats, and then
' calls CalculMontantFrais and AfficheCertifications for that row. Small predicates tell main,
' interchange, split and group rows apart, either from the model's RangParent or from marker cells
' (RANGPARENT, PN, INDEX). These predicates only give meaningful answers once the marker cells
' have been written. LockLigne and AfficheLigneSplit change a row's editability and look after it
' is filled.
Imports SPM.Common
Imports TalvoVia
Imports SPM.Algo
Imports SPM_DBUpdater

Partial Public Class FRM_RECEIPT
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument, IDoc

#Region " Windows Form Designer generated code "

#End Region

#Region "Save Constantes Colonnes"

#End Region

#Region "Format Ligne Reception"
    ''' <summary>
    ''' Writes line IndexLigne into grid row IndexSpread of SheetView. Cells are filled in
    ''' dependency order: the unit combo first, then the INDEX and selection markers, then values.
    ''' Optional numeric and date fields are written only when non-zero or set, so on a fresh row
    ''' they stay blank.
    ''' </summary>
    Private Sub AfficheInfosCommunesLigne(ByVal IndexLigne As Integer, ByVal IndexSpread As Integer, ByVal SheetView As FarPoint.Win.Spread.SheetView)
        Dim CbChoice As CSpreadCombo
        Dim QteCmd, QteRece As Decimal
        Dim CTCirc As FarPoint.Win.Spread.CellType.NumberCellType
        Dim CTLinear As FarPoint.Win.Spread.CellType.NumberCellType
        Dim QteUOMReception As Decimal
        Dim TabUom As ComboItem()
        Dim i, j, k, FoundIndex As Integer

        ''#Region "Mise à jour des combos d'unité de mesure"
        If Not Reception.Lignes(IndexLigne).UOM Is Nothing Then
            ' The combo items are built in the same order as the line's UOM array, so a combo
            ' index is also a UOM array index; the divisibility test near the end relies on this.
            ReDim TabUom(Reception.Lignes(IndexLigne).UOM.GetUpperBound(0))
            For i = 0 To Reception.Lignes(IndexLigne).UOM.GetUpperBound(0)
                TabUom(i).m_ID = Reception.Lignes(IndexLigne).UOM(i).IDUOM
                TabUom(i).m_Libelle = Reception.Lignes(IndexLigne).UOM(i).UOM
            Next
            CbChoice = New CSpreadCombo(TabUom, -1)
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_RECEIPT_RECEIVEDUOM).CellType = CbChoice
        End If
        ''#End Region

        SheetView.Cells(IndexSpread, SAVE_FPS_COL_RECEIPT_INDEX).Value = IndexLigne
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_RECEIPT_IDLIGNE).Value = Reception.Lignes(IndexLigne).IDLigne
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_RECEIPT_IDPN).Value = Reception.Lignes(IndexLigne).IDPN
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_RECEIPT_SELECTION).Value = Reception.Lignes(IndexLigne).Selection
        ' The group and interchange tests read marker cells of FPS_RECEIPT_Sheet1 at IndexSpread,
        ' not of the SheetView argument.
        If LigneGroupe(IndexSpread, Me.FPS_RECEIPT_Sheet1) _
            And Reception.Lignes(IndexLigne).Selection Then
            LockLigne(SheetView, IndexSpread)
        End If
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_RECEIPT_DESCRIPTION).Value = Reception.Lignes(IndexLigne).Description
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_RECEIPT_SN).Value = Reception.Lignes(IndexLigne).SN
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_RECEIPT_BN).Value = Reception.Lignes(IndexLigne).BN
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_RECEIPT_IN).Value = Reception.Lignes(IndexLigne).InternalNumber
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_RECEIPT_LOCATION).Value = Reception.Lignes(IndexLigne).Localisation
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_RECEIPT_TYPEALTERNATE).Value = Reception.Lignes(IndexLigne).TypeInterchange
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_RECEIPT_CUSTOMERORDER_NUMBER).Value = Reception.Lignes(IndexLigne).NumeroCmdClient
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_RECEIPT_CUSTOMERORDER_CUSTOMER).Value = Reception.Lignes(IndexLigne).Client
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_RECEIPT_CUSTOMERORDER_PRIORITY).Value = Reception.Lignes(IndexLigne).PrioriteCmdClient

        'Recuperation des coefficients d'unités.
        For j = 0 To Reception.Lignes(IndexLigne).UOM.GetUpperBound(0)
            If Reception.Lignes(IndexLigne).IDUOMCommande = Reception.Lignes(IndexLigne).UOM(j).IDUOM Then
                QteCmd = Reception.Lignes(IndexLigne).UOM(j).Valeur
            End If
            If Reception.Lignes(IndexLigne).IDUOMReception = Reception.Lignes(IndexLigne).UOM(j).IDUOM Then
                QteRece = Reception.Lignes(IndexLigne).UOM(j).Valeur
            End If
        Next

        '' positiionnement si achat ou interchange
        If Not LigneInterchange(IndexSpread, Me.FPS_RECEIPT_Sheet1) Then
            If Reception.Lignes(IndexLigne).QteCommandee <> 0 Then
                SheetView.Cells(IndexSpread, SAVE_FPS_COL_RECEIPT_ORDEREDQTY).Value = Reception.Lignes(IndexLigne).QteCommandee
            End If
            'si même unité, on affecte la réelle valeur restante de la ligne
            If Reception.Lignes(IndexLigne).IDUOMCommande = Reception.Lignes(IndexLigne).IDUOMReception Then
                ' A negative remaining quantity shows as 0. For example, 3 remaining with a
                ' coefficient of 12 shows 3.
                SheetView.Cells(IndexSpread, SAVE_FPS_COL_RECEIPT_REMAININGQTY).Value = Math.Max(Reception.Lignes(IndexLigne).QteRestante, 0)

                '' si condition commande diff despuis stock
            Else
                ' When the units differ, the remaining quantity is scaled by the ordered
                ' coefficient: 4 remaining with a coefficient of 12 shows 48, and -2 shows 0.
                SheetView.Cells(IndexSpread, SAVE_FPS_COL_RECEIPT_REMAININGQTY).Value = Math.Max(Reception.Lignes(IndexLigne).QteRestante * QteCmd, 0)
            End If
            If Reception.Lignes(IndexLigne).IDConditionCommande <> 0 Then
                ' The ordered condition is shown through the condition combo's SearchValue,
                ' whereas the received condition below stores the raw ID.
                SheetView.Cells(IndexSpread, SAVE_FPS_COL_RECEIPT_ORDEREDCOND).Value = ComboSpreadReceiptCond.SearchValue(Reception.Lignes(IndexLigne).IDConditionCommande)
            End If
            If Reception.Lignes(IndexLigne).Priorite <> 0 Then
                SheetView.Cells(IndexSpread, SAVE_FPS_COL_RECEIPT_PRIORITY).Value = Reception.Lignes(IndexLigne).Priorite
            End If
        End If

        ' Same received-unit coefficient as QteRece, but the first match wins here; the price
        ' conversion below uses this one.
        For j = 0 To Reception.Lignes(IndexLigne).UOM.GetUpperBound(0)
            If Reception.Lignes(IndexLigne).UOM(j).IDUOM = Reception.Lignes(IndexLigne).IDUOMReception Then
                QteUOMReception = Reception.Lignes(IndexLigne).UOM(j).Valeur
                Exit For
            End If
        Next


        SheetView.Cells(IndexSpread, SAVE_FPS_COL_RECEIPT_STORE).Value = Reception.Lignes(IndexLigne).Depot

        If Reception.Lignes(IndexLigne).PrixUnitaire <> 0 Then
            If QteCmd = 0 OrElse QteUOMReception = 0 Then
                SheetView.Cells(IndexSpread, SAVE_FPS_COL_RECEIPT_UNITPRICE).Value = Reception.Lignes(IndexLigne).PrixUnitaire
            Else
                ' This rescales the price by the ordered and received unit coefficients. For
                ' example, a price of 50 with an ordered coefficient of 10 and a received
                ' coefficient of 1 shows 500. Both units must be in UOM with non-zero
                ' coefficients, otherwise the price is shown as it is.
                SheetView.Cells(IndexSpread, SAVE_FPS_COL_RECEIPT_UNITPRICE).Value = Reception.Lignes(IndexLigne).PrixUnitaire * QteCmd / QteUOMReception
            End If
        End If

        If Reception.Lignes(IndexLigne).IDDevise <> 0 Then
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_RECEIPT_CURRENCY).Value = Reception.Lignes(IndexLigne).IDDevise
            ' The currency ID goes into the currency column, and the currency combo's SearchValue
            ' result goes into the costs currency column.
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_RECEIPT_COSTS_CURRENCY).Value = ComboSpreadReceiptCurr.SearchValue(Reception.Lignes(IndexLigne).IDDevise)
        End If

        If Reception.Lignes(IndexLigne).QteRecue <> 0 Then
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_RECEIPT_RECEIVEDQTY).Value = Reception.Lignes(IndexLigne).QteRecue
        End If
        If Reception.Lignes(IndexLigne).IDConditionRecu <> 0 Then
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_RECEIPT_RECEIVEDCOND).Value = Reception.Lignes(IndexLigne).IDConditionRecu
        End If
        If Reception.Lignes(IndexLigne).IDUOMCommande <> 0 Then
            ' This lookup uses the CSpreadCombo on the received-UOM cell of FPS_RECEIPT_Sheet1.
            ' That cell must already carry a CSpreadCombo cell type, otherwise the cast or the
            ' SearchValue call throws.
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_RECEIPT_ORDEREDUOM).Value = CType(Me.FPS_RECEIPT_Sheet1.Cells(IndexSpread, SAVE_FPS_COL_RECEIPT_RECEIVEDUOM).CellType, CSpreadCombo).SearchValue(Reception.Lignes(IndexLigne).IDUOMCommande)
        End If

        If Reception.Lignes(IndexLigne).IDUOMReception <> 0 Then
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_RECEIPT_RECEIVEDUOM).Value = Reception.Lignes(IndexLigne).IDUOMReception
        End If

        ' A date equal to the default Date value (midnight of the minimum date) counts as unset
        ' and leaves the cell blank; the same applies to the two dates below.
        If Reception.Lignes(IndexLigne).DateFab <> #12:00:00 AM# Then
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_RECEIPT_MANUFDATE).Value = Reception.Lignes(IndexLigne).DateFab
        End If
        If Reception.Lignes(IndexLigne).DateSortie <> #12:00:00 AM# Then
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_RECEIPT_CUREDATE).Value = Reception.Lignes(IndexLigne).DateSortie
        End If
        If Reception.Lignes(IndexLigne).DatePeremption <> #12:00:00 AM# Then
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_RECEIPT_EXPDATE).Value = Reception.Lignes(IndexLigne).DatePeremption
        End If

        SheetView.Cells(IndexSpread, SAVE_FPS_COL_RECEIPT_AMDT).Value = Reception.Lignes(IndexLigne).AMDT
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_RECEIPT_CSN).Value = Reception.Lignes(IndexLigne).CSN
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_RECEIPT_TSN).Value = Reception.Lignes(IndexLigne).TSN
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_RECEIPT_CSO).Value = Reception.Lignes(IndexLigne).CSO
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_RECEIPT_TSO).Value = Reception.Lignes(IndexLigne).TSO

        SheetView.Cells(IndexSpread, FPS_COL_RECEIPT_WARRANTY_MONTH).Value = Reception.Lignes(IndexLigne).Warranty_Month
        SheetView.Cells(IndexSpread, FPS_COL_RECEIPT_WARRANTY_HOURS).Value = Reception.Lignes(IndexLigne).Warranty_Hours
        SheetView.Cells(IndexSpread, FPS_COL_RECEIPT_WARRANTY_CYCLES).Value = Reception.Lignes(IndexLigne).Warranty_Cycles

        ' #4203 - Réception en cours de ligne retour par fournisseur
        If Not Reception.Lignes(IndexLigne).InspectionList Is Nothing AndAlso _
            Not Reception.Lignes(IndexLigne).InspectionList.Discrepancy Is Nothing Then

            SheetView.Cells(IndexSpread, SAVE_FPS_COL_RECEIPT_DISCREPANCY).Value = Reception.Lignes(IndexLigne).InspectionList.Discrepancy.Numero
        End If

        ''#region "Ajout des caracteristiques"
        ''Colonnes des caracteristiques
        If Not Reception.Lignes(IndexLigne).Caracteristiques Is Nothing Then
            ''On rempli les colonnes de caracterisiques relatives a cette ligne
            For k = 0 To Reception.Lignes(IndexLigne).Caracteristiques.GetUpperBound(0)
                ' Linear search for the line's characteristic in TabCaracteristiques. Each
                ' characteristic owns one column, offset from SAVE_FPS_COL_RECEIPT_CHARACTERISTIC
                ' by its list position; a match at position 2 writes the third characteristic
                ' column. Characteristics not in the list are skipped.
                FoundIndex = -1
                For i = 0 To TabCaracteristiques.Count - 1
                    If CType(TabCaracteristiques(i), TalvoVia.CCharacteristic).IDCaracteristique = Reception.Lignes(IndexLigne).Caracteristiques(k).Caracteristique.IDCaracteristique Then
                        FoundIndex = i
                    End If
                Next
                If FoundIndex <> -1 Then
                    If Reception.Lignes(IndexLigne).Caracteristiques(k).Valeur <> Nothing Then
                        SheetView.Cells(IndexSpread, SAVE_FPS_COL_RECEIPT_CHARACTERISTIC + FoundIndex).Text = Reception.Lignes(IndexLigne).Caracteristiques(k).Valeur
                    End If
                    ' The cell is unlocked for editing only when the row is not selected; this
                    ' reads the selection flag written at the top of this method.
                    If Not SheetView.Cells(IndexSpread, SAVE_FPS_COL_RECEIPT_SELECTION).Value Then
                        SheetView.Cells(IndexSpread, SAVE_FPS_COL_RECEIPT_CHARACTERISTIC + FoundIndex).Locked = False
                    End If
                End If
            Next
        End If

        ''#end region

        CalculMontantFrais(IndexLigne, IndexSpread, FPS_RECEIPT.Sheets.IndexOf(SheetView))

        ' New cell types are created for every row, so format changes here affect only this row.
        CTCirc = New FarPoint.Win.Spread.CellType.NumberCellType
        CTLinear = New FarPoint.Win.Spread.CellType.NumberCellType

        ' Decimal places follow the Divisible flag of the unit now in the received-UOM cell, found
        ' through the combo index. Divisible units get 2 places, others 0.
        If Reception.Lignes(IndexLigne).UOM(CInt(CbChoice.getIndexFromValue(CInt(SheetView.Cells(IndexSpread, SAVE_FPS_COL_RECEIPT_RECEIVEDUOM).Value)))).Divisible Then
            CTCirc.DecimalPlaces = 2
            CTLinear.DecimalPlaces = 2
        Else
            CTCirc.DecimalPlaces = 0
            CTLinear.DecimalPlaces = 0
            ' For non-divisible units the quantities are forced to integers. CInt rounds half to
            ' even, so 2.5 becomes 2 and 3.5 becomes 4, and a blank cell becomes 0.
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_RECEIPT_RECEIVEDQTY).Value = CInt(SheetView.Cells(IndexSpread, SAVE_FPS_COL_RECEIPT_RECEIVEDQTY).Value)
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_RECEIPT_ORDEREDQTY).Value = CInt(SheetView.Cells(IndexSpread, SAVE_FPS_COL_RECEIPT_ORDEREDQTY).Value)
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_RECEIPT_REMAININGQTY).Value = CInt(SheetView.Cells(IndexSpread, SAVE_FPS_COL_RECEIPT_REMAININGQTY).Value)
        End If

        ' Received and ordered quantities share one cell type instance.
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_RECEIPT_RECEIVEDQTY).CellType = CTCirc
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_RECEIPT_ORDEREDQTY).CellType = CTCirc
        ' The remaining-quantity cell is capped at QteRestante, clamped to 0 when negative.
        CTLinear.MaximumValue = Convert.ToDouble(Math.Max(Reception.Lignes(IndexLigne).QteRestante, 0))
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_RECEIPT_REMAININGQTY).CellType = CTLinear


        AfficheCertifications(FPS_RECEIPT.Sheets.IndexOf(SheetView), IndexSpread)

        ' Both conditions are evaluated, since And does not short-circuit. The message is set when
        ' the line has no manufacturer ID and flagRece is set.
        If Reception.Lignes(IndexLigne).idManufacturer = 0 And Reception.Lignes(IndexLigne).flagRece Then
            Me.SetUncknownManufacturer(0, Me.GetIdxGridGroupePNAndAlt(IndexLigne, -1), GetLocalStr("Receipt_UncknownManufacturer"))
        End If
    End Sub

    ''' <summary>
    ''' Turns a grid row into a split row. Clearing PN is what makes LigneSplit return True for it
    ''' afterwards. The selection checkbox is replaced by a locked text cell so the row cannot be
    ''' selected on its own, while the discrepancy button stays usable.
    ''' </summary>
    Private Sub AfficheLigneSplit(ByVal indexLigne As Integer, ByRef SheetView As FarPoint.Win.Spread.SheetView)
        SheetView.Rows(indexLigne).BackColor = K_COLOR_SPREAD_ALTERNATEROWBACKCOLOR
        SheetView.Cells(indexLigne, SAVE_FPS_COL_RECEIPT_SELECTION).ResetValue()
        SheetView.Cells(indexLigne, SAVE_FPS_COL_RECEIPT_PN).ResetValue()
        SheetView.Cells(indexLigne, SAVE_FPS_COL_RECEIPT_DESCRIPTION).ResetValue()
        SheetView.Cells(indexLigne, SAVE_FPS_COL_RECEIPT_SELECTION).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        SheetView.Cells(indexLigne, SAVE_FPS_COL_RECEIPT_SELECTION).Locked = True
        SheetView.Cells(indexLigne, SAVE_FPS_COL_RECEIPT_DISCREPANCY_BUTTON).Locked = False
        Dim idxLigneAlt As Integer = -1
        ' Arguments are evaluated left to right, so any change GetIdxGridGroupePNAndAlt makes to
        ' idxLigneAlt is seen by the third argument.
        UpdateQteLigneGroupePNAndAltFromLine(indexLigne, GetIdxGridGroupePNAndAlt(indexLigne, idxLigneAlt), idxLigneAlt)
        SheetView.Rows(indexLigne).Border = BordureFineTop
    End Sub

    ''' <summary>
    ''' Main line test on the model: a line with no parent rank.
    ''' </summary>
    Private Function LignePrincipale(ByVal indexLigne As Integer) As Boolean
        Return (Reception.Lignes(indexLigne).RangParent = 0)
    End Function

    Private Function LignePrincipale(ByVal indexLigneSpread As Integer, ByRef SheetView As FarPoint.Win.Spread.SheetView) As Boolean
        ' Same test on the grid. Under late-bound comparison an empty cell, and also a cell
        ' holding 0, compares equal to Nothing, which matches the RangParent = 0 rule above.
        Return (SheetView.Cells(indexLigneSpread, SAVE_FPS_COL_RECEIPT_RANGPARENT).Value = Nothing)
    End Function

    ''' <summary>
    ''' Exact complement of LignePrincipale on the model: any non-zero parent rank marks an
    ''' interchange line.
    ''' </summary>
    Private Function LigneInterchange(ByVal indexLigne As Integer) As Boolean
        Return (Reception.Lignes(indexLigne).RangParent <> 0)
    End Function

    Private Function LigneInterchange(ByVal indexLigneSpread As Integer, ByRef SheetView As FarPoint.Win.Spread.SheetView) As Boolean
        ' Grid-side complement of LignePrincipale: a RANGPARENT cell that is neither empty nor 0.
        Return (SheetView.Cells(indexLigneSpread, SAVE_FPS_COL_RECEIPT_RANGPARENT).Value <> Nothing)
    End Function

    Private Function LigneSplit(ByVal indexLigneSpread As Integer, ByRef SheetView As FarPoint.Win.Spread.SheetView) As Boolean
        ' Split rows are recognised by an empty PN cell, which AfficheLigneSplit produces.
        Return (SheetView.Cells(indexLigneSpread, SAVE_FPS_COL_RECEIPT_PN).Value = Nothing)
    End Function

    Private Function LigneGroupe(ByVal indexLigneSpread As Integer, ByRef SheetView As FarPoint.Win.Spread.SheetView) As Boolean
        ' A group row is marked by -1 in the INDEX column rather than a line index; an empty INDEX
        ' cell does not count as a group row.
        Return (SheetView.Cells(indexLigneSpread, SAVE_FPS_COL_RECEIPT_INDEX).Value = -1)
    End Function

    ''' <summary>
    ''' Locks only the selection, received unit, received quantity and store button cells. It never
    ''' unlocks anything, and all other cells keep their current lock state.
    ''' </summary>
    Private Sub LockLigne(ByVal SheetView As FarPoint.Win.Spread.SheetView, ByVal Index As Integer)
        SheetView.Cells(Index, SAVE_FPS_COL_RECEIPT_SELECTION).Locked = True
        SheetView.Cells(Index, SAVE_FPS_COL_RECEIPT_RECEIVEDUOM).Locked = True
        SheetView.Cells(Index, SAVE_FPS_COL_RECEIPT_RECEIVEDQTY).Locked = True
        SheetView.Cells(Index, SAVE_FPS_COL_RECEIPT_STORE_BUTTON).Locked = True
    End Sub

#End Region

End Class
