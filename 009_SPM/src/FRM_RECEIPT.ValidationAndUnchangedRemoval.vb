' Checks a receipt before it is saved, and trims unchanged lines and packages out of the receipt
' being edited. ValidateReceipt walks the selected split rows of each grid sheet and checks the
' matching Reception.Lignes entry. It writes a warning onto each of those rows and returns False
' when anything is missing. RetireElementsInchanges copies group selections down to their split
' rows and deletes rows whose received quantity is zero. It then removes every line or package
' whose state is Inchange through RetireLignesTableau and RetireColisTableau. Those helpers keep
' the grid's INDEX column, the data arrays and the parallel state arrays aligned. All grid access
' goes through the SAVE_ column indices that InitConstantes fills, so InitConstantes must run
' first.
#Region "Imports"

Imports System.Data.SqlTypes
Imports TalvoVia
Imports VB = Microsoft.VisualBasic
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports AMS.GridTools
Imports AMS.GridToolsWPF
Imports System.Data.SqlClient
Imports SPMStatus_Library.Enumerations
Imports SPMLinkToExcel

#End Region

Partial Public Class FRM_RECEIPT
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument
    Implements IDoc

    ''' <summary>
    ''' Returns True only when a work order is chosen where required, at least one selected line has
    ''' a received quantity, and every checked line passes. As a side effect it copies each positive
    ''' received quantity from the grid into Reception.Lignes and updates the per-row warnings.
    ''' </summary>
    Private Function ValidateReceipt() As Boolean

        ' A receipt of the work-order type is rejected while the work order box is empty; other
        ' receipt types skip this check.
        Dim isByOrderReceipt As Boolean = ((tbx_WorkOrder.Text = "") AndAlso CBX_RECEIPTTYPE.SelectedValue = DonneesStandard.Constantes.Receipt_Type_idWorkOrder)

        If isByOrderReceipt Then

            ' The error icon is placed on the selection button, and the work order tab is brought
            ' forward so the user sees where to act.
            ErrorProvider.SetError(btn_WorkOrder, "Please select a work order")
            TabControl1.SelectedTab = TAB_WORKORDER
            Return (False)

        Else

            ' Clears any earlier work-order error before the line checks run.
            ErrorProvider.Clear()
            ' AllLineReceiped stays True only while no checked split line has a received quantity
            ' above zero. AllLineSaved turns False as soon as any sheet fails a check.
            Dim AllLineReceiped As Boolean = True
            Dim AllLineSaved As Boolean = True

            'Pour chaque section
            For i As Integer = 0 To FPS_RECEIPT.Sheets.Count - 1
                'Seule la section 1 contient les caractéristiques
                Dim IsFullyValidated As Boolean = True
                Dim ErrorMessage As String
                ' Sheet index 1 is skipped entirely. Its rows get no warnings, and its header
                ' column is left as it was.
                If i <> 1 Then
                    For j As Integer = 0 To FPS_RECEIPT.Sheets(i).RowCount - 1
                        If CBool(FPS_RECEIPT.Sheets(i).Cells(j, SAVE_FPS_COL_RECEIPT_SELECTION).Value) Then
                            ' Selection is read on the group row. The split rows that follow it,
                            ' up to the next non-split row, are the ones actually validated.
                            If LigneGroupe(j, FPS_RECEIPT.Sheets(i)) Then
                                ' Steps onto the first row after the group row, which is the first
                                ' candidate split row.
                                j = j + 1
                                While LigneSplit(j, FPS_RECEIPT.Sheets(i))
                                    ' Rebuilt for each split line: every failed check appends one
                                    ' localized label, separated by ", ". Any failure also marks
                                    ' the whole sheet as not fully validated.
                                    ErrorMessage = ""
                                    ' The INDEX cell maps the grid row to its position in
                                    ' Reception.Lignes. Checks therefore read the line object, not
                                    ' the grid cells.
                                    Dim index As Integer = CInt(FPS_RECEIPT.Sheets(i).Cells(j, SAVE_FPS_COL_RECEIPT_INDEX).Value)
                                    ' Only a positive grid quantity is copied into QteRecue. A
                                    ' zero or negative value leaves the line's existing QteRecue
                                    ' unchanged.
                                    If FPS_RECEIPT.Sheets(i).Cells(j, SAVE_FPS_COL_RECEIPT_RECEIVEDQTY).Value > 0 Then
                                        Reception.Lignes(index).QteRecue = FPS_RECEIPT.Sheets(i).Cells(j, SAVE_FPS_COL_RECEIPT_RECEIVEDQTY).Value
                                        AllLineReceiped = False
                                    End If
                                    'uniquement si la ligne est recue
                                    If Reception.Lignes(index).Serialise AndAlso Reception.Lignes(index).QteRecue <> 0 AndAlso _
                                     (Reception.Lignes(index).SN = Nothing) Then
                                        If Not ErrorMessage = "" Then ErrorMessage += ", "
                                        ErrorMessage += GetLocalStr("Header_SN")
                                        IsFullyValidated = False
                                    End If
                                    ' AMDT must be set and at most 3 characters long. An empty
                                    ' string passes.
                                    If Reception.Lignes(index).AMDT Is Nothing Then
                                        If Not ErrorMessage = "" Then ErrorMessage += ", "
                                        ErrorMessage += GetLocalStr("Header_AMDT_Error")
                                        IsFullyValidated = False
                                    ElseIf Reception.Lignes(index).AMDT.Length > 3 Then
                                        If Not ErrorMessage = "" Then ErrorMessage += ", "
                                        ErrorMessage += GetLocalStr("Header_AMDT_Error")
                                        IsFullyValidated = False
                                    End If
                                    ' CSN fails when it is Nothing, longer than 8 characters, or
                                    ' non-empty and not an Integer. For example, "123456789" fails
                                    ' on length, "12a" fails the parse, and "" passes.
                                    If Reception.Lignes(index).CSN Is Nothing Then
                                        If Not ErrorMessage = "" Then ErrorMessage += ", "
                                        ErrorMessage += GetLocalStr("Header_CSN_Error")
                                        IsFullyValidated = False
                                    ElseIf Not Reception.Lignes(index).CSN.ToString.Length <= 8 OrElse (Reception.Lignes(index).CSN <> "" And Not Integer.TryParse(Reception.Lignes(index).CSN, Nothing)) Then
                                        If Not ErrorMessage = "" Then ErrorMessage += ", "
                                        ErrorMessage += GetLocalStr("Header_CSN_Error")
                                        IsFullyValidated = False
                                    End If
                                    ' TSN, CSO and TSO follow the same rule as CSN: not Nothing,
                                    ' at most 8 characters, and either empty or an Integer.
                                    If Reception.Lignes(index).TSN Is Nothing Then
                                        If Not ErrorMessage = "" Then ErrorMessage += ", "
                                        ErrorMessage += GetLocalStr("Header_TSN_Error")
                                        IsFullyValidated = False
                                    ElseIf Not Reception.Lignes(index).TSN.ToString.Length <= 8 OrElse (Reception.Lignes(index).TSN <> "" And Not Integer.TryParse(Reception.Lignes(index).TSN, Nothing)) Then
                                        If Not ErrorMessage = "" Then ErrorMessage += ", "
                                        ErrorMessage += GetLocalStr("Header_TSN_Error")
                                        IsFullyValidated = False
                                    End If
                                    If Reception.Lignes(index).CSO Is Nothing Then
                                        If Not ErrorMessage = "" Then ErrorMessage += ", "
                                        ErrorMessage += GetLocalStr("Header_CSO_Error")
                                        IsFullyValidated = False
                                    ElseIf Not Reception.Lignes(index).CSO.ToString.Length <= 8 OrElse (Reception.Lignes(index).CSO <> "" And Not Integer.TryParse(Reception.Lignes(index).CSO, Nothing)) Then
                                        If Not ErrorMessage = "" Then ErrorMessage += ", "
                                        ErrorMessage += GetLocalStr("Header_CSO_Error")
                                        IsFullyValidated = False
                                    End If
                                    If Reception.Lignes(index).TSO Is Nothing Then
                                        If Not ErrorMessage = "" Then ErrorMessage += ", "
                                        ErrorMessage += GetLocalStr("Header_TSO_Error")
                                        IsFullyValidated = False
                                    ElseIf Not Reception.Lignes(index).TSO.ToString.Length <= 8 OrElse (Reception.Lignes(index).TSO <> "" And Not Integer.TryParse(Reception.Lignes(index).TSO, Nothing)) Then
                                        If Not ErrorMessage = "" Then ErrorMessage += ", "
                                        ErrorMessage += GetLocalStr("Header_TSO_Error")
                                        IsFullyValidated = False
                                    End If
                                    ' A condition id of 0 means no received condition was chosen.
                                    If Reception.Lignes(index).IDConditionRecu = 0 Then
                                        If Not ErrorMessage = "" Then ErrorMessage += ", "
                                        ErrorMessage += ressource.GetString("Header_Cond")
                                        IsFullyValidated = False
                                    End If
                                    ' A currency is only required when there is a price. A line
                                    ' with PrixUnitaire 0 and IDDevise 0 passes, while price 12
                                    ' with IDDevise 0 fails.
                                    If Reception.Lignes(index).IDDevise = 0 And Reception.Lignes(index).PrixUnitaire <> 0 Then
                                        If Not ErrorMessage = "" Then ErrorMessage += ", "
                                        ErrorMessage += ressource.GetString("Header_Currency")
                                        IsFullyValidated = False
                                    End If
                                    ' A receiving store id of 0 counts as missing.
                                    If Reception.Lignes(index).IDDepot = 0 Then
                                        If Not ErrorMessage = "" Then ErrorMessage += ", "
                                        ErrorMessage += ressource.GetString("Header_ReceivingStore")
                                        IsFullyValidated = False
                                    End If
                                    ' A non-empty serial number is checked for reuse through
                                    ' IsSerialNumberUsed. It receives the current grid row j,
                                    ' which may let it ignore this row itself.
                                    If Reception.Lignes(index).SN IsNot Nothing AndAlso Not Reception.Lignes(index).SN = "" AndAlso IsSerialNumberUsed(Reception.Lignes(index).SN, j) Then
                                        If Not ErrorMessage = "" Then ErrorMessage += ", "
                                        ErrorMessage += ressource.GetString("HeaderErrorSN")
                                        IsFullyValidated = False
                                    End If
                                    ' An expiry date is required when the part tracks either
                                    ' expiry or storage time.
                                    If (Reception.Lignes(index).SuiviPeremptionPN OrElse Reception.Lignes(index).SuiviTempsStockagePN) AndAlso Reception.Lignes(index).DatePeremption = Nothing Then
                                        If Not ErrorMessage = "" Then ErrorMessage += ", "
                                        ErrorMessage += ressource.GetString("Header_ExpDate")
                                        IsFullyValidated = False
                                    End If

                                    ' Always called, even with an empty message, so a line that
                                    ' now passes gets its earlier warning replaced.
                                    SetLineWarningSignal(i, j, ErrorMessage)
                                    ' Stops at the last row of the sheet; the next row index would
                                    ' be out of range.
                                    If j <> FPS_RECEIPT.Sheets(i).RowCount - 1 Then
                                        j = j + 1
                                    Else
                                        Exit While
                                    End If
                                End While
                                ' Steps back one row so the For loop's increment lands on the row
                                ' that ended the split run. That row is then examined as the next
                                ' possible group row.
                                j = j - 1
                            End If
                        End If
                    Next
                    ' Shows the warning header column only for sheets that had at least one
                    ' failing line. IsFullyValidated is declared inside the sheet loop, so it
                    ' starts True for each sheet.
                    FPS_RECEIPT.Sheets(i).RowHeader.Columns(1).Visible = Not IsFullyValidated 'Affichage du header
                    'Si pas validated ne pas sauvegarder
                    If Not IsFullyValidated Then AllLineSaved = False
                End If
            Next

            'message
            If AllLineReceiped Then
                ' With no received quantity on any checked line there is nothing to save, so the
                ' receipt is refused even if every check passed.
                MsgBox("Message_DocumentWithNoLine", "Title_Receipt", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Return (False)
            ElseIf Not AllLineSaved Then
                ' Failed lines keep their row warnings. The message only tells the user the save
                ' cannot go ahead, and AllLineSaved is returned as False.
                MsgBox("Message_CantBeSaved", "Title_Receipt", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            End If
            Return (AllLineSaved)

        End If

    End Function
    ''' <summary>
    ''' Copies the grid column positions from Constantes into the form's SAVE_ fields, which every
    ''' grid access in this class uses. It also resets the characteristic column count to zero, so
    ''' it has to run before the grid is filled or read.
    ''' </summary>
    Private Sub InitConstantes()

        SAVE_FPS_COL_RECEIPT_INDEX = Constantes.FPS_COL_RECEIPT_INDEX
        SAVE_FPS_COL_RECEIPT_IDLIGNE = Constantes.FPS_COL_RECEIPT_IDLIGNE
        SAVE_FPS_COL_RECEIPT_IDPN = Constantes.FPS_COL_RECEIPT_IDPN
        SAVE_FPS_COL_RECEIPT_RANGPARENT = Constantes.FPS_COL_RECEIPT_RANGPARENT
        SAVE_FPS_COL_RECEIPT_SELECTION = Constantes.FPS_COL_RECEIPT_SELECTION
        SAVE_FPS_COL_RECEIPT_PN = Constantes.FPS_COL_RECEIPT_PN
        SAVE_FPS_COL_RECEIPT_DESCRIPTION = Constantes.FPS_COL_RECEIPT_DESCRIPTION
        SAVE_FPS_COL_RECEIPT_TYPEALTERNATE = Constantes.FPS_COL_RECEIPT_TYPEALTERNATE
        SAVE_FPS_COL_RECEIPT_CHARACTERISTIC = Constantes.FPS_COL_RECEIPT_CHARACTERISTIC
        SAVE_FPS_COL_RECEIPT_ORDEREDCOND = Constantes.FPS_COL_RECEIPT_ORDEREDCOND
        SAVE_FPS_COL_RECEIPT_ORDEREDQTY = Constantes.FPS_COL_RECEIPT_ORDEREDQTY
        SAVE_FPS_COL_RECEIPT_ORDEREDUOM = Constantes.FPS_COL_RECEIPT_ORDEREDUOM
        SAVE_FPS_COL_RECEIPT_REMAININGQTY = Constantes.FPS_COL_RECEIPT_REMAININGQTY
        SAVE_FPS_COL_RECEIPT_PRIORITY = Constantes.FPS_COL_RECEIPT_PRIORITY
        SAVE_FPS_COL_RECEIPT_RECEIVEDQTY = Constantes.FPS_COL_RECEIPT_RECEIVEDQTY
        SAVE_FPS_COL_RECEIPT_RECEIVEDUOM = Constantes.FPS_COL_RECEIPT_RECEIVEDUOM
        SAVE_FPS_COL_RECEIPT_RECEIVEDCOND = Constantes.FPS_COL_RECEIPT_RECEIVEDCOND
        SAVE_FPS_COL_RECEIPT_SN = Constantes.FPS_COL_RECEIPT_SN
        SAVE_FPS_COL_RECEIPT_BN = Constantes.FPS_COL_RECEIPT_BN
        SAVE_FPS_COL_RECEIPT_MANUFDATE = Constantes.FPS_COL_RECEIPT_MANUFDATE
        SAVE_FPS_COL_RECEIPT_CUREDATE = Constantes.FPS_COL_RECEIPT_CUREDATE
        SAVE_FPS_COL_RECEIPT_EXPDATE = Constantes.FPS_COL_RECEIPT_EXPDATE
        SAVE_FPS_COL_RECEIPT_UNITPRICE = Constantes.FPS_COL_RECEIPT_UNITPRICE
        SAVE_FPS_COL_RECEIPT_CURRENCY = Constantes.FPS_COL_RECEIPT_CURRENCY
        SAVE_FPS_COL_RECEIPT_COSTS = Constantes.FPS_COL_RECEIPT_COSTS
        SAVE_FPS_COL_RECEIPT_COSTS_CURRENCY = Constantes.FPS_COL_RECEIPT_COSTS_CURRENCY
        SAVE_FPS_COL_RECEIPT_COSTS_BUTTON = Constantes.FPS_COL_RECEIPT_COSTS_BUTTON
        SAVE_FPS_COL_RECEIPT_CERTIFICATION = Constantes.FPS_COL_RECEIPT_CERTIFICATION
        SAVE_FPS_COL_RECEIPT_CERTIFICATION_BUTTON = Constantes.FPS_COL_RECEIPT_CERTIFICATION_BUTTON
        SAVE_FPS_COL_RECEIPT_STORE = Constantes.FPS_COL_RECEIPT_STORE
        SAVE_FPS_COL_RECEIPT_STORE_BUTTON = Constantes.FPS_COL_RECEIPT_STORE_BUTTON
        SAVE_FPS_COL_RECEIPT_LOCATION = Constantes.FPS_COL_RECEIPT_LOCATION
        SAVE_FPS_COL_RECEIPT_DISCREPANCY = Constantes.FPS_COL_RECEIPT_DISCREPANCY
        SAVE_FPS_COL_RECEIPT_DISCREPANCY_BUTTON = Constantes.FPS_COL_RECEIPT_DISCREPANCY_BUTTON
        SAVE_FPS_COL_RECEIPT_CUSTOMERORDER_NUMBER = Constantes.FPS_COL_RECEIPT_CUSTOMERORDER_NUMBER
        SAVE_FPS_COL_RECEIPT_CUSTOMERORDER_CUSTOMER = Constantes.FPS_COL_RECEIPT_CUSTOMERORDER_CUSTOMER
        SAVE_FPS_COL_RECEIPT_CUSTOMERORDER_PRIORITY = Constantes.FPS_COL_RECEIPT_CUSTOMERORDER_PRIORITY
        FPS_COL_RECEIPT_NBCHARACTERISTIC = 0

    End Sub

    ''' <summary>
    ''' Shows whether a grid row's line carries certifications. Rows with certifications get a
    ''' certificate icon and a note listing their labels; otherwise the cell reverts to a plain cell
    ''' with no note.
    ''' </summary>
    Private Sub AfficheCertifications(ByVal IndexSheetView As Integer, ByVal IndexLigneSpread As Integer)

        'mise à jour des certifications pr l'affichage, 
        'on est obligé de se baser ici sur l'index physique de la ligne.
        'en effet son index utilisateur peut ne pas etre affecté en cas de preréception
        Dim objCert As CCert = Reception.Lignes(CInt(FPS_RECEIPT.Sheets(IndexSheetView).Cells(IndexLigneSpread, SAVE_FPS_COL_RECEIPT_INDEX).Value)).Certif
        ' Works on a copy so that AcceptChanges commits pending edits only in the copy and leaves
        ' the line's own dataset, with its change tracking, untouched.
        Dim monDataSet As dts_certif
        Dim notecert As String
        If Not objCert Is Nothing Then
            If Not objCert.DTS Is Nothing Then
                monDataSet = objCert.DTS.Copy
                monDataSet.AcceptChanges()
            End If
        End If

        ' Rows.Count is used as a Boolean, so any non-zero count counts as having certifications.
        ' A missing Certif or DTS leaves monDataSet as Nothing and takes the plain-cell branch.
        If Not monDataSet Is Nothing AndAlso monDataSet.TBL_CERTIF_LGNE.Rows.Count Then
            Dim monModele As New FarPoint.Win.Spread.CellType.GeneralCellType
            monModele.BackgroundImage = New Global.FarPoint.Win.Picture(CType(images.GetObject("Certif"), System.Drawing.Image))
            monModele.BackgroundImage.AlignHorz = Global.FarPoint.Win.HorizontalAlignment.Center

            FPS_RECEIPT.Sheets(IndexSheetView).Cells(IndexLigneSpread, SAVE_FPS_COL_RECEIPT_CERTIFICATION).CellType = monModele
            For Each ligne As dts_certif.TBL_CERTIF_LGNERow In monDataSet.TBL_CERTIF_LGNE.Rows
                If ligne.RowState = DataRowState.Deleted Then

                Else
                    ' Each certification id is turned into its display label, one per line.
                    ' notecert starts as Nothing, which VB concatenation treats as an empty
                    ' string.
                    notecert &= DonneesStandard.getLibelleFromId(CDonneeStandard.eTypeDonneeStandard.CERTIFICATION, ligne.IDCERTIF) & ControlChars.CrLf
                End If
            Next
            FPS_RECEIPT.Sheets(IndexSheetView).Cells(IndexLigneSpread, SAVE_FPS_COL_RECEIPT_CERTIFICATION).Note = notecert
        Else
            FPS_RECEIPT.Sheets(IndexSheetView).Cells(IndexLigneSpread, SAVE_FPS_COL_RECEIPT_CERTIFICATION).CellType = New GeneralCellType
            FPS_RECEIPT.Sheets(IndexSheetView).Cells(IndexLigneSpread, SAVE_FPS_COL_RECEIPT_CERTIFICATION).Note = Nothing
        End If

    End Sub

    Private Sub ChargementToolTip()
    End Sub

    ''' <summary>
    ''' Marks the receipt number and order boxes with the compulsory-field colour.
    ''' </summary>
    Private Sub InitChampsObligatoires()

        'Colorisation des boxes obligatoires
        TBX_NUMBER.BackColor = Constantes.K_COLOR_FORM_COMPULSORYFIELD
        TBX_ORDER.BackColor = Constantes.K_COLOR_FORM_COMPULSORYFIELD

    End Sub

    ''' <summary>
    ''' Returns True when any row below idxGrid in the first sheet has a RANGPARENT equal to the
    ''' Rang of this row's line, meaning the line has dependent rows after it. For example, if row 3
    ''' holds a line with Rang 5 and row 7 has RANGPARENT 5, the result is True. Rows above idxGrid
    ''' are never examined.
    ''' </summary>
    Private Function IsAlternateDefinedFromLine(ByVal idxGrid As Integer) As Boolean

        Dim idxLigne As Integer = CInt(FPS_RECEIPT_Sheet1.Cells(idxGrid, SAVE_FPS_COL_RECEIPT_INDEX).Value), rangParent As Integer = Reception.Lignes(idxLigne).Rang, rangParentEnCours As Integer
        For i As Integer = idxGrid + 1 To FPS_RECEIPT_Sheet1.RowCount - 1
            rangParentEnCours = CInt(FPS_RECEIPT_Sheet1.Cells(i, SAVE_FPS_COL_RECEIPT_RANGPARENT).Value)
            If rangParentEnCours = rangParent Then
                Return (True)
            End If
        Next
        Return (False)

    End Function
    ''' <summary>
    ''' Prepares the receipt for saving by dropping empty and unchanged content. Selections are
    ''' propagated first, then zero-quantity rows are deleted from the grid, then Inchange lines and
    ''' packages are removed from the arrays.
    ''' </summary>
    Private Sub RetireElementsInchanges()

        Dim NbElementsSupprimes As Integer = 0
        Dim lineSelection As Boolean = False
        'Pour chaque ligne du spread
        Dim IdxLigneSpread As Integer
        Dim Index As Integer
        For IdxLigneSpread = 0 To FPS_RECEIPT_Sheet1.RowCount - 1
            ' lineSelection keeps the value of the last group row seen, so every split row below a
            ' group inherits that group's checkbox state.
            If LigneGroupe(IdxLigneSpread, FPS_RECEIPT_Sheet1) Then lineSelection = FPS_RECEIPT_Sheet1.Cells(IdxLigneSpread, SAVE_FPS_COL_RECEIPT_SELECTION).Value
            If LigneSplit(IdxLigneSpread, FPS_RECEIPT_Sheet1) Then
                Index = CInt(FPS_RECEIPT_Sheet1.Cells(IdxLigneSpread, SAVE_FPS_COL_RECEIPT_INDEX).Value)
                FPS_RECEIPT_Sheet1.Cells(IdxLigneSpread, SAVE_FPS_COL_RECEIPT_SELECTION).Value = lineSelection
                ' The selection is mirrored into the line object so both the grid and
                ' Reception.Lignes agree.
                Reception.Lignes(Index).Selection = lineSelection
            End If
        Next

        'Pour chaque ligne du spread
        For IdxLigneSpread = 0 To FPS_RECEIPT_Sheet1.RowCount - 1
            ' Group rows and rows that have dependent rows below them are kept even with a zero
            ' quantity. Only standalone rows with a received quantity of 0 are deleted.
            If Not LigneGroupe(IdxLigneSpread, FPS_RECEIPT_Sheet1) AndAlso Not IsAlternateDefinedFromLine(IdxLigneSpread) Then
                If FPS_RECEIPT_Sheet1.Cells(IdxLigneSpread, SAVE_FPS_COL_RECEIPT_RECEIVEDQTY).Value = 0 Then
                    'Suppression de la ligne
                    SupprimerLigneReception(FPS_RECEIPT_Sheet1, IdxLigneSpread)
                End If
            End If
        Next

        ' EtatsLignes must be the same length as Reception.Lignes. The loop bound is read once at
        ' the start, while both arrays shrink as entries are removed.
        If Not Reception.Lignes Is Nothing Then
            For l As Integer = 0 To EtatsLignes.GetUpperBound(0)
                ' UOM is cleared on every line visited before its state is checked, including
                ' lines that are kept.
                Reception.Lignes(l - NbElementsSupprimes).UOM = Nothing
                ' Each removal shifts later entries down one slot, so the original position l is
                ' now at l - NbElementsSupprimes. For example, with states Inchange, Modifie,
                ' Inchange: l=0 removes slot 0, l=1 reads slot 0 (kept), and l=2 reads slot 1 and
                ' removes it.
                If EtatsLignes(l - NbElementsSupprimes) = Etat.Inchange Then
                    RetireLignesTableau(FPS_RECEIPT_Sheet1, l - NbElementsSupprimes)
                    NbElementsSupprimes = NbElementsSupprimes + 1
                End If
            Next
        End If

        ' The offset is reset because packages are counted separately from lines.
        NbElementsSupprimes = 0
        ' Packages are only handled when both the package array and its state array exist, using
        ' the same shifting-offset scheme as the lines.
        If Not Reception.Colis Is Nothing AndAlso Not EtatsColis Is Nothing Then
            For l As Integer = 0 To EtatsColis.GetUpperBound(0)
                If EtatsColis(l - NbElementsSupprimes) = Etat.Inchange Then
                    RetireColisTableau(l - NbElementsSupprimes)
                    NbElementsSupprimes = NbElementsSupprimes + 1
                End If
            Next
        End If

    End Sub
    ''' <summary>
    ''' Removes one entry from Reception.Lignes and EtatsLignes, then renumbers the grid so every
    ''' INDEX cell still points at the same line object.
    ''' </summary>
    Private Sub RetireLignesTableau(ByVal SheetView As FarPoint.Win.Spread.SheetView, ByVal index As Integer)

        'On décrémente l'index des lignes du tableau SpreadSheet se trouvant après l'élément supprimé
        For i As Integer = 0 To FPS_RECEIPT_Sheet1.RowCount - 1
            ' Every INDEX above the removed position drops by one. For example, with four lines
            ' and index 1 removed, a row holding 3 now holds 2, and a row holding 1 is left as it
            ' is.
            If SheetView.Cells(i, SAVE_FPS_COL_RECEIPT_INDEX).Value > index Then
                With SheetView.Cells(i, SAVE_FPS_COL_RECEIPT_INDEX)
                    .Value -= 1
                End With
            End If
        Next

        'on retire l'élément supprimé du dataset et du tableau d'états
        For k As Integer = index + 1 To Reception.Lignes.GetUpperBound(0)
            ' Shifts each later line and its state one slot to the left, overwriting the removed
            ' entry and keeping the two arrays parallel.
            Reception.Lignes(k - 1) = Reception.Lignes(k)
            EtatsLignes(k - 1) = EtatsLignes(k)
        Next
        ' Shrinks the array by one. When the removed entry was the only one (upper bound 0), the
        ' array becomes Nothing rather than empty.
        If Reception.Lignes.GetUpperBound(0) > 0 Then
            ReDim Preserve Reception.Lignes(Reception.Lignes.GetUpperBound(0) - 1)
        Else
            Reception.Lignes = Nothing
        End If

        'Redimensionnement tableau d'états
        If EtatsLignes.GetUpperBound(0) > 0 Then
            ' The state array is resized the same way, so it stays the same length as
            ' Reception.Lignes.
            ReDim Preserve EtatsLignes(EtatsLignes.GetUpperBound(0) - 1)
        Else
            EtatsLignes = Nothing
        End If

    End Sub
    ''' <summary>
    ''' Does for packages what RetireLignesTableau does for lines. It renumbers the package grid's
    ''' INDEX column, shifts Reception.Colis and EtatsColis left from the removed slot, and shrinks
    ''' both arrays. Each array becomes Nothing once its last element is removed.
    ''' </summary>
    Private Sub RetireColisTableau(ByVal index As Integer)

        'On décrémente l'index des lignes du tableau SpreadSheet se trouvant après l'élément supprimé
        For i As Integer = 0 To FPS_PACKAGES_Sheet1.RowCount - 1
            ' Package rows are renumbered through the package grid's own index column, not the
            ' receipt grid's.
            If FPS_PACKAGES_Sheet1.Cells(i, Constantes.FPS_COL_RECEIPT_PACKAGE_INDEX).Value > index Then
                With FPS_PACKAGES_Sheet1.Cells(i, Constantes.FPS_COL_RECEIPT_PACKAGE_INDEX)
                    .Value -= 1
                End With
            End If
        Next

        'on retire l'élément supprimé du dataset et du tableau d'états
        For k As Integer = index + 1 To Reception.Colis.GetUpperBound(0)
            ' Moves each later package and its state down one slot so the two arrays stay aligned.
            Reception.Colis(k - 1) = Reception.Colis(k)
            EtatsColis(k - 1) = EtatsColis(k)
        Next
        ' A single remaining package (upper bound 0) leaves Reception.Colis as Nothing after
        ' removal.
        If Reception.Colis.GetUpperBound(0) > 0 Then
            ReDim Preserve Reception.Colis(Reception.Colis.GetUpperBound(0) - 1)
        Else
            Reception.Colis = Nothing
        End If

        'Redimensionnement tableau d'états
        If EtatsColis.GetUpperBound(0) > 0 Then
            ' EtatsColis is shrunk in step with Reception.Colis so both keep the same length.
            ReDim Preserve EtatsColis(EtatsColis.GetUpperBound(0) - 1)
        Else
            EtatsColis = Nothing
        End If

    End Sub

End Class
