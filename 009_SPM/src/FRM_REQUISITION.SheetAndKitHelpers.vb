' Helpers of the requisition form that keep its FarPoint spread and its Requisition lines in step.
' ReinitConstantes copies column positions from Constantes into the SAVE_ fields, and every other
' method here addresses columns only through those copies, so it must run first.
' Requisition.Lignes is keyed by the value held in each row's INDEX column. Kit contents live on
' extra sheets named after the kit's PN, from sheet index 2 upward; AjouteSheetView creates them
' and SupprimerKit removes them. Row headers show item numbers, and split rows can be promoted
' into their main row, with the affected rows collected in caller-owned lists.
Imports System.Xml.Serialization
Imports VB = Microsoft.VisualBasic
Imports System.Text
Imports System.Collections

Imports VB6 = Microsoft.VisualBasic
Imports XMLTools
Imports TemplateTools
Imports TalvoVia
Imports System.Windows.Forms


Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Windows.Forms
Imports FileTools
Imports SpreadTools
Imports StringTools
Imports DateTools
Imports CGlobalStringFormat



Partial Public Class FRM_REQUISITION
    Inherits System.Windows.Forms.Form
	Implements I_MdiDocument, I_Document_InfosAble
	
	''' <summary>
	''' Gives a new row quantity 1 and discount 0. The quantity is written to the cell first and
	''' then read back into the Requisition line whose key is the row's INDEX cell, so the grid and
	''' the model start with the same value.
	''' </summary>
	Private Sub InitDefautLigneReq(ByVal Ligne As Integer)
		
		FPS_REQUISITION.ActiveSheet.Cells(Ligne, SAVE_FPS_COL_REQUISITION_PN_QTY).Value = 1
		Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(Ligne, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Qte = FPS_REQUISITION.ActiveSheet.Cells(Ligne, SAVE_FPS_COL_REQUISITION_PN_QTY).Value
		FPS_REQUISITION.ActiveSheet.Cells(Ligne, SAVE_FPS_COL_REQUISITION_PN_DISCOUNT).Value = 0
	End Sub
	''' <summary>
	''' Renumbers the row headers of every row that is not a split row; split rows keep whatever
	''' header they already have. For each remaining row, LigneInterchange decides whether the
	''' header is shown as an alternate, and GetNrItem supplies the number.
	''' </summary>
	Private Sub AfficheNumeroItem(ByRef SheetView As FarPoint.Win.Spread.SheetView)
		Dim ligne As Integer
		Dim newrowhead As Boolean
		Dim NumLigneAlt As Integer
		
		For ligne = 0 To SheetView.RowCount - 1
			
			If Not (LigneSplit(ligne, SheetView)) Then
				newrowhead = LigneInterchange(ligne, SheetView)
				NumLigneAlt = GetNrItem(ligne)
				AfficheRowHeader(newrowhead, SheetView, ligne, NumLigneAlt)
			End If
		Next 
	End Sub
	''' <summary>
	''' Builds the header text and style for one row. For example, item 3 flagged as an alternate
	''' becomes the HEADER_ALT resource text, a space, then "3", right-aligned in italics; a main
	''' item shows just "3", left-aligned in bold. The integer item number reaches the String
	''' parameter through an implicit conversion.
	''' </summary>
	Private Sub AfficheRowHeader(ByVal FlgAlt As Boolean, ByRef SheetView As FarPoint.Win.Spread.SheetView, ByVal numLgn As Integer, ByVal NumeroItem As String)
		Dim str As String
		
		str = NumeroItem
		If Not FlgAlt Then
			str = NumeroItem
		Else
			str = ressource.GetString("HEADER_ALT") & " " & NumeroItem
		End If
		
		' An existing button header only has its Text replaced, which keeps its other settings
		' such as the picture. Any other cell type is replaced by a new one from getRowHeader.
		If TypeOf SheetView.RowHeader.Cells(numLgn, 0).CellType Is FarPoint.Win.Spread.CellType.ButtonCellType Then
			CType(SheetView.RowHeader.Cells(numLgn, 0).CellType, FarPoint.Win.Spread.CellType.ButtonCellType).Text = str
		Else
			SheetView.RowHeader.Cells(numLgn, 0).CellType = getRowHeader(str, Nothing)
		End If
		
		If Not FlgAlt Then
			SheetView.RowHeader.Cells(numLgn, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
			' Both fonts are built from the row header's default font, so only the style differs
			' between main items and alternates.
			SheetView.RowHeader.Cells(numLgn, 0).Font = New System.Drawing.Font(SheetView.RowHeader.DefaultStyle.Font, FontStyle.Bold)
		Else
			SheetView.RowHeader.Cells(numLgn, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
			SheetView.RowHeader.Cells(numLgn, 0).Font = New System.Drawing.Font(SheetView.RowHeader.DefaultStyle.Font, FontStyle.Italic)
		End If
	End Sub
	''' <summary>
	''' Refreshes the SAVE_ column indices from Constantes. Cell reads and writes elsewhere in this
	''' class use these fields, so they must hold the current layout before any sheet is formatted
	''' or edited.
	''' </summary>
	Private Sub ReinitConstantes()
		SAVE_FPS_COL_REQUISITION_PN_INDEX = Constantes.FPS_COL_REQUISITION_PN_INDEX
		SAVE_FPS_COL_REQUISITION_PN_IDLIGNE = Constantes.FPS_COL_REQUISITION_PN_IDLIGNE
		SAVE_FPS_COL_REQUISITION_PN_IDLIGNEPARENT = Constantes.FPS_COL_REQUISITION_PN_IDLIGNEPARENT
		SAVE_FPS_COL_REQUISITION_PN_IDPN = Constantes.FPS_COL_REQUISITION_PN_IDPN
		SAVE_FPS_COL_REQUISITION_PN_IDTIERSORIGIN = Constantes.FPS_COL_REQUISITION_PN_IDTIERSORIGIN
		SAVE_FPS_COL_REQUISITION_PN_IDCOND = Constantes.FPS_COL_REQUISITION_PN_IDCOND
        SAVE_FPS_COL_REQUISITION_PN_IDPURCHASEUOM = Constantes.FPS_COL_REQUISITION_PN_IDPURCHASEUOM
		SAVE_FPS_COL_REQUISITION_PN_KIT = Constantes.FPS_COL_REQUISITION_PN_KIT
		SAVE_FPS_COL_REQUISITION_PN_IDKITPARENT = Constantes.FPS_COL_REQUISITION_PN_IDKITPARENT
		SAVE_FPS_COL_REQUISITION_PN_SELECTION = Constantes.FPS_COL_REQUISITION_PN_SELECTION
		SAVE_FPS_COL_REQUISITION_PN_PN = Constantes.FPS_COL_REQUISITION_PN_PN
		SAVE_FPS_COL_REQUISITION_PN_DESCRIPTION = Constantes.FPS_COL_REQUISITION_PN_DESCRIPTION
		SAVE_FPS_COL_REQUISITION_PN_TYPEALTERNATE = Constantes.FPS_COL_REQUISITION_PN_TYPEALTERNATE
		SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC = Constantes.FPS_COL_REQUISITION_PN_CHARACTERISTIC
		SAVE_FPS_COL_REQUISITION_PN_COND = Constantes.FPS_COL_REQUISITION_PN_COND
		SAVE_FPS_COL_REQUISITION_PN_SALEUOM = Constantes.FPS_COL_REQUISITION_PN_SALEUOM
		SAVE_FPS_COL_REQUISITION_PN_QTY = Constantes.FPS_COL_REQUISITION_PN_QTY
		SAVE_FPS_COL_REQUISITION_PN_ORIGIN = Constantes.FPS_COL_REQUISITION_PN_ORIGIN
		SAVE_FPS_COL_REQUISITION_PN_PURCHASEUNITPRICE = Constantes.FPS_COL_REQUISITION_PN_PURCHASEUNITPRICE
		SAVE_FPS_COL_REQUISITION_PN_PURCHASEUNITPRICE_CURRENCY = Constantes.FPS_COL_REQUISITION_PN_PURCHASEUNITPRICE_CURRENCY
		SAVE_FPS_COL_REQUISITION_PN_PURCHASEUOM = Constantes.FPS_COL_REQUISITION_PN_PURCHASEUOM
		SAVE_FPS_COL_REQUISITION_PN_PURCHASELEADTIME = Constantes.FPS_COL_REQUISITION_PN_PURCHASELEADTIME
		SAVE_FPS_COL_REQUISITION_PN_PURCHASELEADTIMEUNIT = Constantes.FPS_COL_REQUISITION_PN_PURCHASELEADTIMEUNIT
		SAVE_FPS_COL_REQUISITION_PN_PURCHASEMOQ = Constantes.FPS_COL_REQUISITION_PN_PURCHASEMOQ
		SAVE_FPS_COL_REQUISITION_PN_PURCHASEMOV = Constantes.FPS_COL_REQUISITION_PN_PURCHASEMOV
		SAVE_FPS_COL_REQUISITION_PN_PURCHASEMLV = Constantes.FPS_COL_REQUISITION_PN_PURCHASEMLV
		SAVE_FPS_COL_REQUISITION_PN_COSTS = Constantes.FPS_COL_REQUISITION_PN_COSTS
		SAVE_FPS_COL_REQUISITION_PN_COSTS_CURRENCY = Constantes.FPS_COL_REQUISITION_PN_COSTS_CURRENCY
		SAVE_FPS_COL_REQUISITION_PN_COSTS_BUTTON = Constantes.FPS_COL_REQUISITION_PN_COSTS_BUTTON
		SAVE_FPS_COL_REQUISITION_PN_SALEUNITPRICE = Constantes.FPS_COL_REQUISITION_PN_SALEUNITPRICE
		SAVE_FPS_COL_REQUISITION_PN_SALEUNITPRICE_CURRENCY = Constantes.FPS_COL_REQUISITION_PN_SALEUNITPRICE_CURRENCY
		SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY = Constantes.FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY
		SAVE_FPS_COL_REQUISITION_PN_TOTALSALEPRICE = Constantes.FPS_COL_REQUISITION_PN_TOTALSALEPRICE
		SAVE_FPS_COL_REQUISITION_PN_TOTALSALEPRICE_CURRENCY = Constantes.FPS_COL_REQUISITION_PN_TOTALSALEPRICE_CURRENCY
		SAVE_FPS_COL_REQUISITION_PN_TOTALDISCOUNTEDSALEPRICE = Constantes.FPS_COL_REQUISITION_PN_TOTALDISCOUNTEDSALEPRICE
		SAVE_FPS_COL_REQUISITION_PN_TOTALDISCOUNTEDSALEPRICE_CURRENCY = Constantes.FPS_COL_REQUISITION_PN_TOTALDISCOUNTEDSALEPRICE_CURRENCY
		SAVE_FPS_COL_REQUISITION_PN_SALELEADTIME = Constantes.FPS_COL_REQUISITION_PN_SALELEADTIME
		SAVE_FPS_COL_REQUISITION_PN_SALELEADTIMEUNIT = Constantes.FPS_COL_REQUISITION_PN_SALELEADTIMEUNIT
		SAVE_FPS_COL_REQUISITION_PN_SALEMOQ = Constantes.FPS_COL_REQUISITION_PN_SALEMOQ
		SAVE_FPS_COL_REQUISITION_PN_SALEMINQTY = Constantes.FPS_COL_REQUISITION_PN_SALEMINQTY
		SAVE_FPS_COL_REQUISITION_PN_SALEMAXQTY = Constantes.FPS_COL_REQUISITION_PN_SALEMAXQTY
		SAVE_FPS_COL_REQUISITION_PN_CERTIFICATION = Constantes.FPS_COL_REQUISITION_PN_CERTIFICATION
		SAVE_FPS_COL_REQUISITION_PN_CERTIFICATION_BUTTON = Constantes.FPS_COL_REQUISITION_PN_CERTIFICATION_BUTTON
		SAVE_FPS_COL_REQUISITION_PN_INCOTERM = Constantes.FPS_COL_REQUISITION_PN_INCOTERM
		SAVE_FPS_COL_REQUISITION_PN_MARGIN = Constantes.FPS_COL_REQUISITION_PN_MARGIN
		SAVE_FPS_COL_REQUISITION_PN_AGENTMARGIN = Constantes.FPS_COL_REQUISITION_PN_AGENTMARGIN
		SAVE_FPS_COL_REQUISITION_PN_DISCOUNT = Constantes.FPS_COL_REQUISITION_PN_DISCOUNT
		SAVE_FPS_COL_REQUISITION_PN_QUOTATION_NUMBER = Constantes.FPS_COL_REQUISITION_PN_QUOTATION_NUMBER
		SAVE_FPS_COL_REQUISITION_PN_IDLGNE = Constantes.FPS_COL_REQUISITION_PN_IDLGNE
		SAVE_FPS_COL_REQUISITION_PN_LIENLGNPO = Constantes.FPS_COL_REQUISITION_PN_LIENLGNPO
		SAVE_FPS_COL_REQUISITION_PN_QTY_DELIVERED = Constantes.FPS_COL_REQUISITION_PN_QTY_DELIVERED
		SAVE_FPS_COL_REQUISITION_PN_QTY_SHIPPED = Constantes.FPS_COL_REQUISITION_PN_QTY_SHIPPED
		SAVE_FPS_COL_REQUISITION_PN_QTY_BOOKEDTODELIVER = Constantes.FPS_COL_REQUISITION_PN_QTY_BOOKEDTODELIVER
		SAVE_FPS_COL_REQUISITION_PN_QTY_PREPARED = Constantes.FPS_COL_REQUISITION_PN_QTY_PREPARED
		SAVE_FPS_COL_REQUISITION_PN_DROPSHIPMENT = Constantes.FPS_COL_REQUISITION_PN_DROPSHIPMENT
	End Sub
	''' <summary>
	''' Assigns the form's combo cell types to three columns of the given sheet. Every sheet passed
	''' in receives the same field instances.
	''' </summary>
	Private Sub InitComboSpread(ByVal SheetView As FarPoint.Win.Spread.SheetView)
		SheetView.Columns(SAVE_FPS_COL_REQUISITION_PN_SALEUNITPRICE_CURRENCY).CellType = ComboSpreadRequisitionSaleUnitCurr
		SheetView.Columns(SAVE_FPS_COL_REQUISITION_PN_INCOTERM).CellType = ComboSpreadRequisitionIncoterm
		SheetView.Columns(SAVE_FPS_COL_REQUISITION_PN_SALELEADTIMEUNIT).CellType = ComboSpreadRequisitionLeadTimeUnit
	End Sub
	''' <summary>
	''' Creates a named sheet and returns its index in FPS_REQUISITION.Sheets. Its CellChanged event
	''' is wired to the same handler as the first sheet, and it gets the same formatting, combo
	''' columns, operation mode and selection settings as FPS_REQUISITION_Sheet1, so edits on it
	''' behave like edits on the main sheet.
	''' </summary>
	Private Function AjouteSheetView(ByVal Name As String) As Integer
		Dim sheet As FarPoint.Win.Spread.SheetView
		Dim Indexnewfils As Integer
		
		sheet = New FarPoint.Win.Spread.SheetView(Name)
		
		Indexnewfils = FPS_REQUISITION.Sheets.Add(sheet)
		AddHandler sheet.CellChanged, AddressOf FPS_REQUISITION_Sheet1_CellChanged
		
		MiseEnFormeSpreadRequisition(FPS_REQUISITION.Sheets.Item(Indexnewfils))
		InitComboSpread(FPS_REQUISITION.Sheets.Item(Indexnewfils))
		FPS_REQUISITION.Sheets.Item(Indexnewfils).OperationMode = FPS_REQUISITION_Sheet1.OperationMode
        FPS_REQUISITION.Sheets.Item(Indexnewfils).SelectionPolicy = FPS_REQUISITION_Sheet1.SelectionPolicy
        FPS_REQUISITION.Sheets.Item(Indexnewfils).SelectionUnit = FPS_REQUISITION_Sheet1.SelectionUnit
		
		Return Indexnewfils
	End Function
	''' <summary>
	''' Does nothing unless the row's KIT cell is True. It then looks only from sheet index 2 upward
	''' for a sheet whose name equals the row's PN cell value, and acts on the first match.
	''' </summary>
	Private Function SupprimerKit(ByVal SheetView As FarPoint.Win.Spread.SheetView, ByVal indexLigne As Integer) 'supprime l'onglet correspondant au kit'
		If SheetView.Cells(indexLigne, SAVE_FPS_COL_REQUISITION_PN_KIT).Value = True Then
			If FPS_REQUISITION.Sheets.Count > 2 Then
				For i As Integer = 2 To FPS_REQUISITION.Sheets.Count - 1
					If FPS_REQUISITION.Sheets(i).SheetName = SheetView.Cells(indexLigne, SAVE_FPS_COL_REQUISITION_PN_PN).Value Then
                        ' Every cell of the kit sheet is selected before RemovePNRequisition is
                        ' called on it. The sheet is dropped from the collection only afterwards,
                        ' so its lines are handled while the sheet still exists.
                        FPS_REQUISITION.Sheets(i).AddSelection(0, 0, FPS_REQUISITION.Sheets(i).RowCount, FPS_REQUISITION.Sheets(i).ColumnCount)
						RemovePNRequisition(FPS_REQUISITION.Sheets(i), False)
						FPS_REQUISITION.Sheets.RemoveAt(i)
						' The loop bound was fixed when the loop started and RemoveAt shifts later
						' indices down, so leaving after the first removal keeps the index in
						' range.
						Exit For
					End If
				Next
			End If
		End If
	End Function
	''' <summary>
	''' Promotes a split row into its main row. Row indices are gathered in the two lists instead of
	''' rows being removed here, so the indices scanned in this method stay valid. The caller owns
	''' both lists and acts on them afterwards.
	''' </summary>
	Private Sub TransformSplitToMain(ByVal IndexLigneSplit As Integer, ByVal IndexLignePrincipale As Integer, ByVal SheetView As FarPoint.Win.Spread.SheetView, ByRef LignesARetirer As ArrayList, ByRef LignesASupprimer As ArrayList)
		
		' Copies the split row's cells into the main row in two blocks. The first block runs from
		' column 0 up to, but not including, SELECTION. The second starts at PN plus the PN cell's
		' ColumnSpan plus 1; with PN at 10 and a span of 3, columns 14 through the last column are
		' moved. Columns between those two blocks keep the main row's values.
		SheetView.MoveRange(IndexLigneSplit, 0, IndexLignePrincipale, 0, 1, SAVE_FPS_COL_REQUISITION_PN_SELECTION, False)
		SheetView.MoveRange(IndexLigneSplit, SAVE_FPS_COL_REQUISITION_PN_PN + SheetView.Cells(IndexLigneSplit, SAVE_FPS_COL_REQUISITION_PN_PN).ColumnSpan + 1, IndexLignePrincipale, SAVE_FPS_COL_REQUISITION_PN_PN + SheetView.Cells(IndexLigneSplit, SAVE_FPS_COL_REQUISITION_PN_PN).ColumnSpan + 1, 1, SheetView.ColumnCount - (SAVE_FPS_COL_REQUISITION_PN_PN + SheetView.Cells(IndexLigneSplit, SAVE_FPS_COL_REQUISITION_PN_PN).ColumnSpan + 1), False)
		
		'marque
		SheetView.Cells(IndexLigneSplit, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value = -1
		
		'Ajoute les lignes split suivantes a la liste des lignes a supprimer
		Dim i As Integer = IndexLignePrincipale + 1
		' Scans the rows directly after the main row until the end of the sheet or the first row
		' that is not a split row. Each of those rows, except the one being promoted, goes into
		' both lists once.
		Do Until i = SheetView.RowCount OrElse Not LigneSplit(i, SheetView)
			If Not i = IndexLigneSplit Then
				If Not LignesASupprimer.Contains(i) Then
					
					LignesASupprimer.Add(i)
				End If
				If Not LignesARetirer.Contains(i) Then
					LignesARetirer.Add(i)
				End If
			End If
			i = i + 1
		Loop
		
		' The promoted split row is added only to LignesARetirer, never to LignesASupprimer,
		' unlike the other split rows.
		If Not LignesARetirer.Contains(IndexLigneSplit) Then
			LignesARetirer.Add(IndexLigneSplit)
		End If
		
		' When m_InterSite is set, quantity stays locked on the promoted row; otherwise it becomes
		' editable along with the sale columns below.
		If m_InterSite Then  'ne pas mettre a jour les quantité en commande client
			SheetView.Cells(IndexLignePrincipale, SAVE_FPS_COL_REQUISITION_PN_QTY).Locked = True
		Else
			SheetView.Cells(IndexLignePrincipale, SAVE_FPS_COL_REQUISITION_PN_QTY).Locked = False
		End If
		
		SheetView.Cells(IndexLignePrincipale, SAVE_FPS_COL_REQUISITION_PN_SALEUOM).Locked = False
		SheetView.Cells(IndexLignePrincipale, SAVE_FPS_COL_REQUISITION_PN_SALEMOQ).Locked = False
		SheetView.Cells(IndexLignePrincipale, SAVE_FPS_COL_REQUISITION_PN_SALEUNITPRICE).Locked = False
		SheetView.Cells(IndexLignePrincipale, SAVE_FPS_COL_REQUISITION_PN_SALEUNITPRICE_CURRENCY).Locked = False
		SheetView.Cells(IndexLignePrincipale, SAVE_FPS_COL_REQUISITION_PN_AGENTMARGIN).Locked = False
		SheetView.Cells(IndexLignePrincipale, SAVE_FPS_COL_REQUISITION_PN_DISCOUNT).Locked = False
		SheetView.Cells(IndexLignePrincipale, SAVE_FPS_COL_REQUISITION_PN_INCOTERM).Locked = False
		SheetView.Cells(IndexLignePrincipale, SAVE_FPS_COL_REQUISITION_PN_DROPSHIPMENT).Locked = False
		SheetView.Cells(IndexLignePrincipale, SAVE_FPS_COL_REQUISITION_PN_SALELEADTIME).Locked = False
		SheetView.Cells(IndexLignePrincipale, SAVE_FPS_COL_REQUISITION_PN_SALELEADTIMEUNIT).Locked = False
		SheetView.Cells(IndexLignePrincipale, SAVE_FPS_COL_REQUISITION_PN_MARGIN).Locked = False
		SheetView.Cells(IndexLignePrincipale, SAVE_FPS_COL_REQUISITION_PN_SALEMAXQTY).Locked = False
		SheetView.Cells(IndexLignePrincipale, SAVE_FPS_COL_REQUISITION_PN_SALEMINQTY).Locked = False
		
		' This check must come after the unlocking above. When LIENLGNPO is True, it locks the
		' drop-shipment cell again, which the earlier line had just unlocked, along with the
		' certification button. Otherwise the row's text colour is reset to the standard colour.
		If SheetView.Cells(IndexLignePrincipale, SAVE_FPS_COL_REQUISITION_PN_LIENLGNPO).Value = True Then
			SheetView.Cells(IndexLignePrincipale, SAVE_FPS_COL_REQUISITION_PN_CERTIFICATION_BUTTON).Locked = True
			SheetView.Cells(IndexLignePrincipale, SAVE_FPS_COL_REQUISITION_PN_DROPSHIPMENT).Locked = True
		Else
			SheetView.Rows(IndexLignePrincipale).ForeColor = Constantes.K_COLOR_SPREAD_CELLFORECOLOR
			SheetView.Cells(IndexLignePrincipale, SAVE_FPS_COL_REQUISITION_PN_CERTIFICATION_BUTTON).Locked = False
		End If
		
		' Clears the header picture. The cast requires the row header cell to already be a
		' ButtonCellType, as AfficheRowHeader sets it; any other cell type raises an
		' InvalidCastException.
		CType(SheetView.RowHeader.Cells(IndexLignePrincipale, 0).CellType, FarPoint.Win.Spread.CellType.ButtonCellType).Picture = Nothing
		
	End Sub
	''' <summary>
	''' Returns False as soon as any row in any selected range has a delivered quantity above zero.
	''' If nothing is selected, or no selected row has a delivered quantity, it returns True. For
	''' example, selections covering rows 2–4 and 7 check exactly those four rows.
	''' </summary>
	Private Function is_deleted_possible(ByVal SheetView As FarPoint.Win.Spread.SheetView)
		
		For SelectionCpt As Integer = 0 To SheetView.GetSelections.Length - 1
			For ligneselect As Integer = SheetView.GetSelection(SelectionCpt).Row To SheetView.GetSelection(SelectionCpt).Row + SheetView.GetSelection(SelectionCpt).RowCount - 1
				If SheetView.Cells(ligneselect, SAVE_FPS_COL_REQUISITION_PN_QTY_DELIVERED).Value > 0 Then
					Return False
				End If
			Next
		Next
		
		Return True
	End Function
End Class
