' Helpers for the requisition form's spread grid. They tell group and split rows apart, map a grid
' row back to its entry in Requisition.Lignes through the INDEX column, find extra sheets by name,
' add quoted-quantity notes, widen the grid with one column per newly seen line characteristic,
' and compute row totals. The SAVE_FPS_COL_* column positions, TabCaracteristiques and
' FPS_COL_REQUISITION_PN_NBCHARACTERISTIC are shared state that AjouteColonnesCaracteristiques
' keeps in step. Every loop here that walks the sheets leaves out sheet index 1.
Imports TalvoVia
Imports SPM_Core
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Imports System.Web
Imports DRADEREX.GridTools
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Printing
Imports SPMStatus_Library.StatusContainer
Imports DRADEREX.Document
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Outlook
Imports DRADEREX.OutlookTools
Imports System.Runtime.InteropServices
Imports System.Runtime.Remoting.Contexts
Imports SPM_DBUpdater
Imports System.Text

Partial Public Class FRM_REQUISITION
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument, I_Document_InfosAble

#Region "Déclaration des Variables"

    ''' <summary>
    ''' True when the row's PN cell holds Nothing. The row is read from whichever sheet is passed
    ''' in, so the same test works on every sheet that uses the SAVE_FPS_COL_* layout.
    ''' </summary>
    Private Function LigneSplit(ByVal indexLigneSpread As Integer, ByRef SheetView As SheetView) As Boolean
        Return SheetView.Cells(indexLigneSpread, SAVE_FPS_COL_REQUISITION_PN_PN).Value = Nothing
    End Function

    ''' <summary>
    ''' A value of -1 in the INDEX column marks a group row. Such a row has no entry in
    ''' Requisition.Lignes, so callers test this before treating the INDEX cell as an array
    ''' position.
    ''' </summary>
    Private Function LigneGroupe(ByVal indexLigneSpread As Integer, ByRef SheetView As SheetView) As Boolean
        Return SheetView.Cells(indexLigneSpread, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value = -1
    End Function



    ''' <summary>
    ''' Returns the INDEX cell, which is the row's position in Requisition.Lignes for non-group
    ''' rows. For group rows it is -1, so check LigneGroupe first.
    ''' </summary>
    Private Function GetIndex(ByVal indexLigneSpread As Integer, ByRef SheetView As SheetView) As Integer
        Return SheetView.Cells(indexLigneSpread, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value
    End Function
    ''' <summary>
    ''' Decides whether a line sits under a parent that itself belongs to a kit. It first finds the
    ''' line whose Rang equals this line's RangParent.
    ''' </summary>
    Private Function LigneInterchangeComposant(ByVal indexLigne As Integer) As Boolean
        Dim index As Integer
        ' Linear search: index stops at the first line whose Rang matches. If no line matches,
        ' index ends one past the upper bound.
        For index = 0 To Requisition.Lignes.GetUpperBound(0) Step 1
            If Requisition.Lignes(index).Rang = Requisition.Lignes(indexLigne).RangParent Then
                Exit For
            End If
        Next
        Return Not Requisition.Lignes(indexLigne).RangParent = 0 AndAlso Not Requisition.Lignes(index).RangKitParent = 0
    End Function

    ''' <summary>
    ''' Returns the position of the sheet named Nom, or -1. Only sheets from index 2 upward are
    ''' searched, so the first two sheets never match even if their name is equal.
    ''' </summary>
    Private Function OngletExiste(ByVal Nom As String) As Integer
        Dim trouve As Boolean
        Dim index As Integer
        ' With 2 or fewer sheets the loop is skipped, trouve stays False and the result is -1.
        ' Example: sheets 0, 1 and "A" with Nom "A" returns 2.
        If FPS_REQUISITION.Sheets.Count > 2 Then
            For index = 2 To FPS_REQUISITION.Sheets.Count - 1 Step 1
                If FPS_REQUISITION.Sheets(index).SheetName = Nom Then
                    trouve = True
                    Exit For
                End If
            Next
        End If
        ' Without this, a failed search would return Sheets.Count, the value the For loop leaves
        ' in index, instead of -1.
        If Not trouve Then
            index = -1
        End If
        Return index
    End Function
    ''' <summary>
    ''' Puts a note on the quantity cell of each quoted line whose requisition quantity is zero. The
    ''' note shows the quoted quantity instead.
    ''' </summary>
    Private Sub AfficheCellNote()
        For j = 0 To FPS_REQUISITION.Sheets.Count - 1
            If j <> 1 Then
                For i = 0 To FPS_REQUISITION.Sheets(j).RowCount - 1
                    ' Group rows are skipped because their INDEX value -1 cannot address
                    ' Requisition.Lignes.
                    If Not LigneGroupe(i, FPS_REQUISITION.Sheets(j)) Then
                        ' The INDEX cell maps the grid row to its requisition line. A note is
                        ' added only when the line is tied to a quotation (IDQuotation not 0) and
                        ' its Qte is exactly zero.
                        If Requisition.Lignes(FPS_REQUISITION.Sheets(j).Cells(i, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).IDQuotation <> 0 _
                            AndAlso Requisition.Lignes(FPS_REQUISITION.Sheets(j).Cells(i, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Qte = Decimal.Zero Then

                            ' The resource text carries a %1 placeholder that receives the line's
                            ' QuantiteQuot. Existing notes on other rows are left untouched, since
                            ' nothing here clears them.
                            FPS_REQUISITION.Sheets(j).Cells(i, SAVE_FPS_COL_REQUISITION_PN_QTY).Note = ressource.GetString("Message_QuotedQty").Replace("%1",
                                    Requisition.Lignes(FPS_REQUISITION.Sheets(j).Cells(i, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).QuantiteQuot)
                        End If
                    End If
                Next
            End If
        Next
    End Sub
    ''' <summary>
    ''' Adds one grid column for each characteristic of the given line that TabCaracteristiques does
    ''' not hold yet. Every saved column position after the characteristic block moves right to
    ''' match. TabCaracteristiques.Count must equal FPS_COL_REQUISITION_PN_NBCHARACTERISTIC on
    ''' entry, because new column positions are computed from the list's count.
    ''' </summary>
    Private Sub AjouteColonnesCaracteristiques(ByVal indexLigne As Integer)
        Dim TabIndex As ArrayList
        Dim nouveau As Boolean
        ' A line without characteristics changes neither the grid nor the shared counters.
        If Not Requisition.Lignes(indexLigne).Caracteristiques Is Nothing Then
            TabIndex = New ArrayList
            For indexCaracteristique = 0 To Requisition.Lignes(indexLigne).Caracteristiques.GetUpperBound(0)
                ' nouveau is set when the characteristic's ID is already in TabCaracteristiques.
                ' Only characteristics left unmatched are collected into TabIndex, as positions
                ' within the line's Caracteristiques array.
                nouveau = False
                For j As Integer = 0 To TabCaracteristiques.Count - 1 Step 1
                    If CType(TabCaracteristiques(j), TalvoVia.CCharacteristic).IDCaracteristique = Requisition.Lignes(indexLigne). _
                            Caracteristiques(indexCaracteristique).Caracteristique.IDCaracteristique Then
                        nouveau = True
                        Exit For
                    End If
                Next
                If Not nouveau Then
                    TabIndex.Add(indexCaracteristique)
                End If
            Next

            ' If every characteristic is already known, NouvColCount is 0 and nothing below runs.
            Dim NouvColCount As Integer = TabIndex.Count
            If NouvColCount > 0 Then
                ' Each saved column at or after the start of the characteristic block moves right
                ' by the number of new columns, so later code still addresses the same data.
                ' Example: CHARACTERISTIC 5, QTY 12 and 2 new columns give QTY 14, while a PN at 3
                ' stays at 3.
                If SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC <= SAVE_FPS_COL_REQUISITION_PN_SELECTION Then SAVE_FPS_COL_REQUISITION_PN_SELECTION += NouvColCount
                If SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC <= SAVE_FPS_COL_REQUISITION_PN_PN Then SAVE_FPS_COL_REQUISITION_PN_PN += NouvColCount
                If SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC <= SAVE_FPS_COL_REQUISITION_PN_DESCRIPTION Then SAVE_FPS_COL_REQUISITION_PN_DESCRIPTION += NouvColCount
                If SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC <= SAVE_FPS_COL_REQUISITION_PN_TYPEALTERNATE Then SAVE_FPS_COL_REQUISITION_PN_TYPEALTERNATE += NouvColCount

                If SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC <= SAVE_FPS_COL_REQUISITION_PN_COND Then SAVE_FPS_COL_REQUISITION_PN_COND += NouvColCount
                If SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC <= SAVE_FPS_COL_REQUISITION_PN_SALEUOM Then SAVE_FPS_COL_REQUISITION_PN_SALEUOM += NouvColCount
                If SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC <= SAVE_FPS_COL_REQUISITION_PN_QTY Then SAVE_FPS_COL_REQUISITION_PN_QTY += NouvColCount
                If SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC <= SAVE_FPS_COL_REQUISITION_PN_QTY_SHIPPED Then SAVE_FPS_COL_REQUISITION_PN_QTY_SHIPPED += NouvColCount
                If SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC <= SAVE_FPS_COL_REQUISITION_PN_QTY_DELIVERED Then SAVE_FPS_COL_REQUISITION_PN_QTY_DELIVERED += NouvColCount
                If SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC <= SAVE_FPS_COL_REQUISITION_PN_QTY_BOOKEDTODELIVER Then SAVE_FPS_COL_REQUISITION_PN_QTY_BOOKEDTODELIVER += NouvColCount
                If SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC <= SAVE_FPS_COL_REQUISITION_PN_QTY_PREPARED Then SAVE_FPS_COL_REQUISITION_PN_QTY_PREPARED += NouvColCount
                If SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC <= SAVE_FPS_COL_REQUISITION_PN_ORIGIN Then SAVE_FPS_COL_REQUISITION_PN_ORIGIN += NouvColCount
                If SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC <= SAVE_FPS_COL_REQUISITION_PN_PURCHASEUNITPRICE Then SAVE_FPS_COL_REQUISITION_PN_PURCHASEUNITPRICE += NouvColCount

                If SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC <= SAVE_FPS_COL_REQUISITION_PN_PURCHASEUNITPRICE_CURRENCY Then SAVE_FPS_COL_REQUISITION_PN_PURCHASEUNITPRICE_CURRENCY += NouvColCount
                If SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC <= SAVE_FPS_COL_REQUISITION_PN_PURCHASEUOM Then SAVE_FPS_COL_REQUISITION_PN_PURCHASEUOM += NouvColCount
                If SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC <= SAVE_FPS_COL_REQUISITION_PN_PURCHASELEADTIME Then SAVE_FPS_COL_REQUISITION_PN_PURCHASELEADTIME += NouvColCount
                If SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC <= SAVE_FPS_COL_REQUISITION_PN_PURCHASELEADTIMEUNIT Then SAVE_FPS_COL_REQUISITION_PN_PURCHASELEADTIMEUNIT += NouvColCount
                If SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC <= SAVE_FPS_COL_REQUISITION_PN_PURCHASEMOQ Then SAVE_FPS_COL_REQUISITION_PN_PURCHASEMOQ += NouvColCount
                If SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC <= SAVE_FPS_COL_REQUISITION_PN_PURCHASEMOV Then SAVE_FPS_COL_REQUISITION_PN_PURCHASEMOV += NouvColCount
                If SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC <= SAVE_FPS_COL_REQUISITION_PN_PURCHASEMLV Then SAVE_FPS_COL_REQUISITION_PN_PURCHASEMLV += NouvColCount
                If SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC <= SAVE_FPS_COL_REQUISITION_PN_COSTS Then SAVE_FPS_COL_REQUISITION_PN_COSTS += NouvColCount
                If SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC <= SAVE_FPS_COL_REQUISITION_PN_COSTS_CURRENCY Then SAVE_FPS_COL_REQUISITION_PN_COSTS_CURRENCY += NouvColCount
                If SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC <= SAVE_FPS_COL_REQUISITION_PN_COSTS_BUTTON Then SAVE_FPS_COL_REQUISITION_PN_COSTS_BUTTON += NouvColCount

                If SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC <= SAVE_FPS_COL_REQUISITION_PN_SALEUNITPRICE Then SAVE_FPS_COL_REQUISITION_PN_SALEUNITPRICE += NouvColCount
                If SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC <= SAVE_FPS_COL_REQUISITION_PN_SALEUNITPRICE_CURRENCY Then SAVE_FPS_COL_REQUISITION_PN_SALEUNITPRICE_CURRENCY += NouvColCount
                If SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC <= SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY Then SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY += NouvColCount
                If SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC <= SAVE_FPS_COL_REQUISITION_PN_TOTALSALEPRICE Then SAVE_FPS_COL_REQUISITION_PN_TOTALSALEPRICE += NouvColCount
                If SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC <= SAVE_FPS_COL_REQUISITION_PN_TOTALSALEPRICE_CURRENCY Then SAVE_FPS_COL_REQUISITION_PN_TOTALSALEPRICE_CURRENCY += NouvColCount
                If SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC <= SAVE_FPS_COL_REQUISITION_PN_TOTALDISCOUNTEDSALEPRICE Then SAVE_FPS_COL_REQUISITION_PN_TOTALDISCOUNTEDSALEPRICE += NouvColCount
                If SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC <= SAVE_FPS_COL_REQUISITION_PN_TOTALDISCOUNTEDSALEPRICE_CURRENCY Then SAVE_FPS_COL_REQUISITION_PN_TOTALDISCOUNTEDSALEPRICE_CURRENCY += NouvColCount
                If SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC <= SAVE_FPS_COL_REQUISITION_PN_DROPSHIPMENT Then SAVE_FPS_COL_REQUISITION_PN_DROPSHIPMENT += NouvColCount
                If SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC <= SAVE_FPS_COL_REQUISITION_PN_SALELEADTIME Then SAVE_FPS_COL_REQUISITION_PN_SALELEADTIME += NouvColCount
                If SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC <= SAVE_FPS_COL_REQUISITION_PN_SALELEADTIMEUNIT Then SAVE_FPS_COL_REQUISITION_PN_SALELEADTIMEUNIT += NouvColCount

                If SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC <= SAVE_FPS_COL_REQUISITION_PN_SALEMOQ Then SAVE_FPS_COL_REQUISITION_PN_SALEMOQ += NouvColCount
                If SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC <= SAVE_FPS_COL_REQUISITION_PN_SALEMINQTY Then SAVE_FPS_COL_REQUISITION_PN_SALEMINQTY += NouvColCount
                If SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC <= SAVE_FPS_COL_REQUISITION_PN_SALEMAXQTY Then SAVE_FPS_COL_REQUISITION_PN_SALEMAXQTY += NouvColCount

                If SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC <= SAVE_FPS_COL_REQUISITION_PN_CERTIFICATION Then SAVE_FPS_COL_REQUISITION_PN_CERTIFICATION += NouvColCount
                If SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC <= SAVE_FPS_COL_REQUISITION_PN_CERTIFICATION_BUTTON Then SAVE_FPS_COL_REQUISITION_PN_CERTIFICATION_BUTTON += NouvColCount

                If SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC <= SAVE_FPS_COL_REQUISITION_PN_INCOTERM Then SAVE_FPS_COL_REQUISITION_PN_INCOTERM += NouvColCount
                If SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC <= SAVE_FPS_COL_REQUISITION_PN_MARGIN Then SAVE_FPS_COL_REQUISITION_PN_MARGIN += NouvColCount
                If SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC <= SAVE_FPS_COL_REQUISITION_PN_AGENTMARGIN Then SAVE_FPS_COL_REQUISITION_PN_AGENTMARGIN += NouvColCount
                If SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC <= SAVE_FPS_COL_REQUISITION_PN_DISCOUNT Then SAVE_FPS_COL_REQUISITION_PN_DISCOUNT += NouvColCount
                If SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC <= SAVE_FPS_COL_REQUISITION_PN_QUOTATION_NUMBER Then SAVE_FPS_COL_REQUISITION_PN_QUOTATION_NUMBER += NouvColCount

                ' The new columns go at the end of the existing characteristic block (start plus
                ' current count), on every sheet except index 1. The count is added only after all
                ' columns are set up.
                For j As Integer = 0 To FPS_REQUISITION.Sheets.Count - 1 Step 1
                    If j <> 1 Then
                        FPS_REQUISITION.Sheets(j).Columns.Add(SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC + FPS_COL_REQUISITION_PN_NBCHARACTERISTIC, NouvColCount)
                    End If
                Next
                For indexColonne = 0 To TabIndex.Count - 1 Step 1

                    ' i indexes the line's Caracteristiques array, not the grid, and TabIndex
                    ' keeps the order in which the unknown characteristics appear.
                    Dim i As Integer = TabIndex(indexColonne)
                    Dim comboTab() As ComboItem
                    Dim comboBehavior As CSpreadCombo = Nothing
                    ' A list-type characteristic gets a combo cell type whose items pair each
                    ' value's IDValeur with its Libelle. Other characteristics get a plain text
                    ' cell.
                    If Requisition.Lignes(indexLigne).Caracteristiques(i).Caracteristique.Liste Then
                        ReDim comboTab(Requisition.Lignes(indexLigne).Caracteristiques(i).Caracteristique.Valeurs.GetUpperBound(0))
                        For t As Integer = 0 To Requisition.Lignes(indexLigne).Caracteristiques(i).Caracteristique.Valeurs.GetUpperBound(0)
                            comboTab(t) = New ComboItem
                            comboTab(t).m_ID = Requisition.Lignes(indexLigne).Caracteristiques(i).Caracteristique.Valeurs(t).IDValeur
                            comboTab(t).m_Libelle = Requisition.Lignes(indexLigne).Caracteristiques(i).Caracteristique.Valeurs(t).Libelle
                        Next
                        ' One CSpreadCombo instance is built per characteristic and then assigned
                        ' to that column on each sheet.
                        comboBehavior = New CSpreadCombo(comboTab, -1)
                    End If
                    ' TabCaracteristiques grows by one at the end of each pass, so colIndex moves
                    ' across the freshly inserted columns. Example: start 5 with 3 known gives 8,
                    ' then 9 for the next one.
                    Dim colIndex As Integer = SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC + TabCaracteristiques.Count

                    For j As Integer = 0 To FPS_REQUISITION.Sheets.Count - 1 Step 1
                        If j <> 1 Then
                            FPS_REQUISITION.Sheets(j).Columns(colIndex).Width = Constantes.FPS_COLWIDTH_CHARACTERISTIC
                            FPS_REQUISITION.Sheets(j).Columns(colIndex).Label = Requisition.Lignes(indexLigne).Caracteristiques(i).Caracteristique.Caracteristique
                            ' The column is shown only when characteristics are configured visible
                            ' and the PN header group is open, read from the header cell Tag. The
                            ' PN position used here is the already shifted one.
                            FPS_REQUISITION.Sheets(j).Columns(colIndex).Visible = Constantes.FPS_COL_REQUISITION_PN_CHARACTERISTIC_VISIBLE _
                                            AndAlso FPS_REQUISITION.Sheets(j).ColumnHeader.Cells(0, SAVE_FPS_COL_REQUISITION_PN_PN).Tag = EtatColonne.Ouvert
                            FPS_REQUISITION.Sheets(j).Columns(colIndex).HorizontalAlignment = CellHorizontalAlignment.Right
                            FPS_REQUISITION.Sheets(j).Columns(colIndex).Locked = True
                            If Not comboBehavior Is Nothing Then
                                FPS_REQUISITION.Sheets(j).Columns(colIndex).CellType = comboBehavior
                            Else
                                FPS_REQUISITION.Sheets(j).Columns(colIndex).CellType = New TextCellType

                            End If
                            ' The PN header cell spans the columns of its group. When the new
                            ' column falls past that span's last column, the span grows by one.
                            ' Example: PN 3 with span 4 covers 3 to 6, so colIndex 7 makes the
                            ' span 5.
                            If colIndex > SAVE_FPS_COL_REQUISITION_PN_PN + FPS_REQUISITION.Sheets(j).ColumnHeader.Cells(0, SAVE_FPS_COL_REQUISITION_PN_PN).ColumnSpan - 1 Then
                                FPS_REQUISITION.Sheets(j).ColumnHeader.Cells(0, SAVE_FPS_COL_REQUISITION_PN_PN).ColumnSpan += 1
                            End If

                        End If


                    Next
                    ' The characteristic is appended only after all sheets are set up, because
                    ' colIndex for this pass depends on the count before the append.
                    TabCaracteristiques.Add(Requisition.Lignes(indexLigne).Caracteristiques(TabIndex(indexColonne)).Caracteristique)
                Next

                ' The count is updated last, so the insertion point above used the old block size,
                ' and it matches TabCaracteristiques.Count again.
                FPS_COL_REQUISITION_PN_NBCHARACTERISTIC += NouvColCount
            End If

        End If
    End Sub

    ''' <summary>
    ''' Total sale price for a row is quantity times sale unit price, both read from the sheet cells
    ''' rather than from the requisition line. Example: 3 times 10 gives 30.
    ''' </summary>
    Private Sub CalculPrixTotal(indexLigne As Integer, indexSheetView As Integer)
        FPS_REQUISITION.Sheets(indexSheetView).Cells(indexLigne, SAVE_FPS_COL_REQUISITION_PN_TOTALSALEPRICE).Value = FPS_REQUISITION.Sheets(indexSheetView).Cells(indexLigne, SAVE_FPS_COL_REQUISITION_PN_QTY).Value * FPS_REQUISITION.Sheets(indexSheetView).Cells(indexLigne, SAVE_FPS_COL_REQUISITION_PN_SALEUNITPRICE).Value
    End Sub
    ''' <summary>
    ''' The discount cell is used as a fraction: 30 times (1 - 0.1) gives 27. It reads the total
    ''' cell, so CalculPrixTotal must run first for the same row or a stale total is used.
    ''' </summary>
    Private Sub CalculPrixTotalRemise(indexLigne As Integer, indexSheetView As Integer)
        FPS_REQUISITION.Sheets(indexSheetView).Cells(indexLigne, SAVE_FPS_COL_REQUISITION_PN_TOTALDISCOUNTEDSALEPRICE).Value = FPS_REQUISITION.Sheets(indexSheetView).Cells(indexLigne, SAVE_FPS_COL_REQUISITION_PN_TOTALSALEPRICE).Value * (1 - FPS_REQUISITION.Sheets(indexSheetView).Cells(indexLigne, SAVE_FPS_COL_REQUISITION_PN_DISCOUNT).Value)
    End Sub

#End Region
End Class
