' Builds a request-for-quotation from the rows selected in the requisition grid and opens it in a
' new RFQ window. The context-menu handler walks every selection range of the grid's active sheet
' and classifies each row with LigneGroupe and LigneSplit. Each qualifying row or row block
' becomes one CLigneRFQ, copied field by field from the matching entry in Requisition.Lignes.
' Group rows and split rows consume the split rows that follow them, so such a block yields a
' single RFQ line. The collected array, ranked in the order the rows were visited, is then handed
' to a fresh FRM_RFQ in creation mode that shares this form's MDI parent.
#Region "Imports"
Imports VB = Microsoft.VisualBasic
Imports System
Imports TalvoVia
Imports SPM.Tools.Grid
Imports DRADEREX.GridTools.FPSExtensions
Imports DRADEREX.DocumentTools

#End Region
Partial Public Class FRM_REQUISITION
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument, I_Document_InfosAble




#Region "Menu Contextuel"
	''' <summary>
	''' Handles both the requisition and the kit RFQ menu items with the same logic. Rows are
	''' visited selection by selection, top to bottom within each range. Nothing records the rows
	''' already taken, so a row covered by two overlapping selections is visited twice and produces
	''' two RFQ lines.
	''' </summary>
	Private Sub CTXMNU_REQUISITION_RFQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_REQUISITION_RFQ.Click, CTXMNU_KIT_RFQ.Click
		Dim frmRFQ As FRM_RFQ
		' Stays Nothing until the first qualifying row is found, and grows by one slot for each
		' RFQ line built.
		Dim lignesRFQ() As CLigneRFQ
		' A 1-based position counter given to each RFQ line as Rang. It runs across all
		' selections, so three lines built from two ranges get ranks 1, 2 and 3.
		Dim indcurrentSheet As Integer = 1
        Dim arCurrentSheet As New ArrayList

		For i As Integer = 0 To FPS_REQUISITION.ActiveSheet.GetSelections.Length - 1
			' A VB For loop computes its upper bound once on entry. When the split-skipping below
			' pushes j past the end of the range, the loop simply ends.
			For j As Integer = FPS_REQUISITION.ActiveSheet.GetSelection(i).Row To FPS_REQUISITION.ActiveSheet.GetSelection(i).Row + FPS_REQUISITION.ActiveSheet.GetSelection(i).RowCount - 1
				' Group row: the RFQ line is built from the requisition line keyed by the row just
				' below it (j + 1). The group's split rows are then skipped, so the whole block
				' gives one line.
				If LigneGroupe(j, FPS_REQUISITION.ActiveSheet) Then
					' The first pass creates a one-element array, and later passes use ReDim
					' Preserve so the lines already built are kept.
					If lignesRFQ Is Nothing Then
						ReDim lignesRFQ(0)
					Else
						ReDim Preserve lignesRFQ(lignesRFQ.GetUpperBound(0) + 1)
					End If
					' The new line always lands in the last slot, which is why every following
					' assignment addresses GetUpperBound(0).
					lignesRFQ(lignesRFQ.GetUpperBound(0)) = New CLigneRFQ

					' The cell in column SAVE_FPS_COL_REQUISITION_PN_INDEX holds the key used to
					' index Requisition.Lignes, and the lookup is repeated for every field. Qte is
					' not copied in this branch, so a group line keeps whatever quantity a new
					' CLigneRFQ starts with.
					lignesRFQ(lignesRFQ.GetUpperBound(0)).IDPN = Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j + 1, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).IDPN
					lignesRFQ(lignesRFQ.GetUpperBound(0)).PN = Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j + 1, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).PN
					lignesRFQ(lignesRFQ.GetUpperBound(0)).Description = Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j + 1, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Description
					lignesRFQ(lignesRFQ.GetUpperBound(0)).IDCond = Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j + 1, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).IDCond
					' The RFQ line's IDUOM comes from the source line's IDUOMVente, not from a
					' field of the same name.
					lignesRFQ(lignesRFQ.GetUpperBound(0)).IDUOM = Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j + 1, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).IDUOMVente

					' UOM entries are rebuilt as new CUOM objects with Divisible, IDUOM, UOM and
					' Valeur copied, so the RFQ line holds its own CUOM instances. When the source
					' has no UOM array, the line's UOM is not assigned.
					If Not Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j + 1, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).UOM Is Nothing Then
						' The destination is sized to the source's upper bound. For example, a
						' source UOM array with upper bound 2 gives a three-slot copy filled by n
						' = 0 to 2.
						ReDim lignesRFQ(lignesRFQ.GetUpperBound(0)).UOM(Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j + 1, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).UOM.GetUpperBound(0))
						For n As Integer = 0 To Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j + 1, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).UOM.GetUpperBound(0)
							lignesRFQ(lignesRFQ.GetUpperBound(0)).UOM(n) = New CUOM
                            lignesRFQ(lignesRFQ.GetUpperBound(0)).UOM(n).Divisible = Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j + 1, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).UOM(n).Divisible
							lignesRFQ(lignesRFQ.GetUpperBound(0)).UOM(n).IDUOM = Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j + 1, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).UOM(n).IDUOM
                            lignesRFQ(lignesRFQ.GetUpperBound(0)).UOM(n).UOM = Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j + 1, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).UOM(n).UOM
                            lignesRFQ(lignesRFQ.GetUpperBound(0)).UOM(n).Valeur = Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j + 1, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).UOM(n).Valeur
                        Next
					End If

					' Characteristics are copied the same way, sized to the source's upper bound.
					' A source with no characteristics leaves the line's Caracteristiques
					' unassigned.
					If Not Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j + 1, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Caracteristiques Is Nothing Then
						ReDim lignesRFQ(lignesRFQ.GetUpperBound(0)).Caracteristiques(Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j + 1, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Caracteristiques.GetUpperBound(0))
						For m As Integer = 0 To Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j + 1, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Caracteristiques.GetUpperBound(0)
							' Each element is cleared with Nothing and then filled field by field.
							' A new CCharacteristic receives IDCaracteristique, Caracteristique
							' and Liste, and the element's Valeur is copied beside it.
							lignesRFQ(lignesRFQ.GetUpperBound(0)).Caracteristiques(m) = Nothing
							lignesRFQ(lignesRFQ.GetUpperBound(0)).Caracteristiques(m).Caracteristique = New CCharacteristic
                            lignesRFQ(lignesRFQ.GetUpperBound(0)).Caracteristiques(m).Caracteristique.IDCaracteristique = Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j + 1, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Caracteristiques(m).Caracteristique.IDCaracteristique
							lignesRFQ(lignesRFQ.GetUpperBound(0)).Caracteristiques(m).Caracteristique.Caracteristique = Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j + 1, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Caracteristiques(m).Caracteristique.Caracteristique
							lignesRFQ(lignesRFQ.GetUpperBound(0)).Caracteristiques(m).Caracteristique.Liste = Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j + 1, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Caracteristiques(m).Caracteristique.Liste
							lignesRFQ(lignesRFQ.GetUpperBound(0)).Caracteristiques(m).Valeur = Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j + 1, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Caracteristiques(m).Valeur
							' The Liste flag is read back from the copy just made, which equals
							' the source. Only characteristics with Liste set get their Valeurs
							' entries (IDValeur and Libelle) copied; the others keep Valeurs
							' unassigned.
							If lignesRFQ(lignesRFQ.GetUpperBound(0)).Caracteristiques(m).Caracteristique.Liste Then
								ReDim lignesRFQ(lignesRFQ.GetUpperBound(0)).Caracteristiques(m).Caracteristique.Valeurs(Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j + 1, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Caracteristiques(m).Caracteristique.Valeurs.GetUpperBound(0))
								For o As Integer = 0 To Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j + 1, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Caracteristiques(m).Caracteristique.Valeurs.GetUpperBound(0)
									lignesRFQ(lignesRFQ.GetUpperBound(0)).Caracteristiques(m).Caracteristique.Valeurs(o) = Nothing
                                    lignesRFQ(lignesRFQ.GetUpperBound(0)).Caracteristiques(m).Caracteristique.Valeurs(o).IDValeur = Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j + 1, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Caracteristiques(m).Caracteristique.Valeurs(o).IDValeur
									lignesRFQ(lignesRFQ.GetUpperBound(0)).Caracteristiques(m).Caracteristique.Valeurs(o).Libelle = Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j + 1, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Caracteristiques(m).Caracteristique.Valeurs(o).Libelle
								Next
							End If
						Next
					End If

					' Every line built by this handler is flagged Selection = True, in all three
					' branches.
					lignesRFQ(lignesRFQ.GetUpperBound(0)).Selection = True
					' Rang takes the current counter value and the counter advances, so ranks
					' follow the visiting order with no gaps.
					lignesRFQ(lignesRFQ.GetUpperBound(0)).Rang = indcurrentSheet
					indcurrentSheet += 1

					' Skips the split rows under this group row. Example: group at row 5, split
					' rows 6 and 7, row 8 not split. k goes 6, 7, 8 and stops, j becomes 7, and
					' Next resumes at row 8.
					Dim k As Integer = j + 1
					' The k <> RowCount test comes first and AndAlso short-circuits, so LigneSplit
					' is never asked about a row past the sheet's last index, RowCount - 1.
					Do While k <> FPS_REQUISITION.ActiveSheet.RowCount AndAlso LigneSplit(k, FPS_REQUISITION.ActiveSheet)
						k += 1
					Loop
					' j is set one below the first non-split row because the For loop's Next adds
					' one. Assigning the loop variable inside the loop is allowed in VB.
					j = k - 1
				Else
					' Split row reached directly, for instance when a selection starts inside a
					' split block. The line is built from this row itself, with Qte included. Any
					' split rows after it are then skipped, so one line covers the rest of the
					' block.
					If LigneSplit(j, FPS_REQUISITION.ActiveSheet) Then
						If lignesRFQ Is Nothing Then
							ReDim lignesRFQ(0)
						Else
							ReDim Preserve lignesRFQ(lignesRFQ.GetUpperBound(0) + 1)
						End If

						lignesRFQ(lignesRFQ.GetUpperBound(0)) = New CLigneRFQ

						' Unlike the group branch, the key is read from row j itself, not from j +
						' 1.
						lignesRFQ(lignesRFQ.GetUpperBound(0)).IDPN = Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).IDPN
						lignesRFQ(lignesRFQ.GetUpperBound(0)).PN = Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).PN
						lignesRFQ(lignesRFQ.GetUpperBound(0)).Description = Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Description
						lignesRFQ(lignesRFQ.GetUpperBound(0)).IDCond = Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).IDCond
						lignesRFQ(lignesRFQ.GetUpperBound(0)).IDUOM = Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).IDUOMVente
						' Qte is copied here and in the plain-row branch, but never for group
						' rows.
						lignesRFQ(lignesRFQ.GetUpperBound(0)).Qte = Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Qte

						If Not Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).UOM Is Nothing Then
							ReDim lignesRFQ(lignesRFQ.GetUpperBound(0)).UOM(Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).UOM.GetUpperBound(0))
							For n As Integer = 0 To Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).UOM.GetUpperBound(0)
								lignesRFQ(lignesRFQ.GetUpperBound(0)).UOM(n) = New CUOM
                                lignesRFQ(lignesRFQ.GetUpperBound(0)).UOM(n).Divisible = Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).UOM(n).Divisible
								lignesRFQ(lignesRFQ.GetUpperBound(0)).UOM(n).IDUOM = Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).UOM(n).IDUOM
								lignesRFQ(lignesRFQ.GetUpperBound(0)).UOM(n).UOM = Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).UOM(n).UOM
								lignesRFQ(lignesRFQ.GetUpperBound(0)).UOM(n).Valeur = Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).UOM(n).Valeur
							Next
						End If

						If Not Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Caracteristiques Is Nothing Then
							' Same deep copy as in the group branch: UOM objects, characteristics
							' and, for Liste characteristics, their Valeurs entries.
							ReDim lignesRFQ(lignesRFQ.GetUpperBound(0)).Caracteristiques(Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Caracteristiques.GetUpperBound(0))
							For m As Integer = 0 To Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Caracteristiques.GetUpperBound(0)
								lignesRFQ(lignesRFQ.GetUpperBound(0)).Caracteristiques(m) = Nothing
								lignesRFQ(lignesRFQ.GetUpperBound(0)).Caracteristiques(m).Caracteristique = New CCharacteristic
                                lignesRFQ(lignesRFQ.GetUpperBound(0)).Caracteristiques(m).Caracteristique.IDCaracteristique = Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Caracteristiques(m).Caracteristique.IDCaracteristique
								lignesRFQ(lignesRFQ.GetUpperBound(0)).Caracteristiques(m).Caracteristique.Caracteristique = Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Caracteristiques(m).Caracteristique.Caracteristique
								lignesRFQ(lignesRFQ.GetUpperBound(0)).Caracteristiques(m).Caracteristique.Liste = Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Caracteristiques(m).Caracteristique.Liste
								lignesRFQ(lignesRFQ.GetUpperBound(0)).Caracteristiques(m).Valeur = Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Caracteristiques(m).Valeur
								If lignesRFQ(lignesRFQ.GetUpperBound(0)).Caracteristiques(m).Caracteristique.Liste Then
									ReDim lignesRFQ(lignesRFQ.GetUpperBound(0)).Caracteristiques(m).Caracteristique.Valeurs(Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Caracteristiques(m).Caracteristique.Valeurs.GetUpperBound(0))
									For o As Integer = 0 To Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Caracteristiques(m).Caracteristique.Valeurs.GetUpperBound(0)
										lignesRFQ(lignesRFQ.GetUpperBound(0)).Caracteristiques(m).Caracteristique.Valeurs(o) = Nothing
                                        lignesRFQ(lignesRFQ.GetUpperBound(0)).Caracteristiques(m).Caracteristique.Valeurs(o).IDValeur = Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Caracteristiques(m).Caracteristique.Valeurs(o).IDValeur
										lignesRFQ(lignesRFQ.GetUpperBound(0)).Caracteristiques(m).Caracteristique.Valeurs(o).Libelle = Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Caracteristiques(m).Caracteristique.Valeurs(o).Libelle
									Next
								End If
							Next
						End If

						lignesRFQ(lignesRFQ.GetUpperBound(0)).Selection = True
						lignesRFQ(lignesRFQ.GetUpperBound(0)).Rang = indcurrentSheet
						indcurrentSheet += 1

						' Same skip as in the group branch. With split rows at 6 and 7 and a
						' selection starting at 6, row 6 gives the line, j becomes 7, and the loop
						' continues at row 8.
						Dim k As Integer = j + 1
						Do While k <> FPS_REQUISITION.ActiveSheet.RowCount AndAlso LigneSplit(k, FPS_REQUISITION.ActiveSheet)
							k += 1
						Loop
						j = k - 1
					Else
						' Plain row, neither group nor split: one RFQ line is built from this
						' row's requisition entry, copied as in the split case, and no rows are
						' skipped.
						If lignesRFQ Is Nothing Then
							ReDim lignesRFQ(0)
						Else
							ReDim Preserve lignesRFQ(lignesRFQ.GetUpperBound(0) + 1)
						End If

						lignesRFQ(lignesRFQ.GetUpperBound(0)) = New CLigneRFQ

						' The key is read from row j, so the line mirrors exactly the requisition
						' entry shown on this row.
						lignesRFQ(lignesRFQ.GetUpperBound(0)).IDPN = Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).IDPN
						lignesRFQ(lignesRFQ.GetUpperBound(0)).PN = Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).PN
						lignesRFQ(lignesRFQ.GetUpperBound(0)).Description = Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Description
						lignesRFQ(lignesRFQ.GetUpperBound(0)).IDCond = Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).IDCond
						lignesRFQ(lignesRFQ.GetUpperBound(0)).IDUOM = Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).IDUOMVente
						lignesRFQ(lignesRFQ.GetUpperBound(0)).Qte = Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Qte

						If Not Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).UOM Is Nothing Then
							ReDim lignesRFQ(lignesRFQ.GetUpperBound(0)).UOM(Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).UOM.GetUpperBound(0))
							For n As Integer = 0 To Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).UOM.GetUpperBound(0)
								lignesRFQ(lignesRFQ.GetUpperBound(0)).UOM(n) = New CUOM
                                lignesRFQ(lignesRFQ.GetUpperBound(0)).UOM(n).Divisible = Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).UOM(n).Divisible
								lignesRFQ(lignesRFQ.GetUpperBound(0)).UOM(n).IDUOM = Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).UOM(n).IDUOM
								lignesRFQ(lignesRFQ.GetUpperBound(0)).UOM(n).UOM = Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).UOM(n).UOM
								lignesRFQ(lignesRFQ.GetUpperBound(0)).UOM(n).Valeur = Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).UOM(n).Valeur
							Next
						End If

						If Not Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Caracteristiques Is Nothing Then
							ReDim lignesRFQ(lignesRFQ.GetUpperBound(0)).Caracteristiques(Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Caracteristiques.GetUpperBound(0))
							For m As Integer = 0 To Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Caracteristiques.GetUpperBound(0)
								lignesRFQ(lignesRFQ.GetUpperBound(0)).Caracteristiques(m) = Nothing
								lignesRFQ(lignesRFQ.GetUpperBound(0)).Caracteristiques(m).Caracteristique = New CCharacteristic
                                lignesRFQ(lignesRFQ.GetUpperBound(0)).Caracteristiques(m).Caracteristique.IDCaracteristique = Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Caracteristiques(m).Caracteristique.IDCaracteristique
								lignesRFQ(lignesRFQ.GetUpperBound(0)).Caracteristiques(m).Caracteristique.Caracteristique = Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Caracteristiques(m).Caracteristique.Caracteristique
								lignesRFQ(lignesRFQ.GetUpperBound(0)).Caracteristiques(m).Caracteristique.Liste = Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Caracteristiques(m).Caracteristique.Liste
								lignesRFQ(lignesRFQ.GetUpperBound(0)).Caracteristiques(m).Valeur = Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Caracteristiques(m).Valeur
								If lignesRFQ(lignesRFQ.GetUpperBound(0)).Caracteristiques(m).Caracteristique.Liste Then
									ReDim lignesRFQ(lignesRFQ.GetUpperBound(0)).Caracteristiques(m).Caracteristique.Valeurs(Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Caracteristiques(m).Caracteristique.Valeurs.GetUpperBound(0))
									For o As Integer = 0 To Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Caracteristiques(m).Caracteristique.Valeurs.GetUpperBound(0)
										lignesRFQ(lignesRFQ.GetUpperBound(0)).Caracteristiques(m).Caracteristique.Valeurs(o) = Nothing
                                        lignesRFQ(lignesRFQ.GetUpperBound(0)).Caracteristiques(m).Caracteristique.Valeurs(o).IDValeur = Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Caracteristiques(m).Caracteristique.Valeurs(o).IDValeur
										lignesRFQ(lignesRFQ.GetUpperBound(0)).Caracteristiques(m).Caracteristique.Valeurs(o).Libelle = Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(j, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Caracteristiques(m).Caracteristique.Valeurs(o).Libelle
									Next
								End If
							Next
						End If

						' The rank is assigned here too, so plain, split and group lines share one
						' numbering sequence.
						lignesRFQ(lignesRFQ.GetUpperBound(0)).Selection = True
						lignesRFQ(lignesRFQ.GetUpperBound(0)).Rang = indcurrentSheet
						indcurrentSheet += 1
					End If
				End If
			Next
		Next

		' After the scan, the RFQ window is created and receives the built array. If no row
		' qualified, lignesRFQ is still Nothing, and the window opens with Lignes set to Nothing.
		frmRFQ = New FRM_RFQ
		' Creation mode with IDRFQ 0 marks the RFQ as new rather than loaded from an existing
		' record.
		frmRFQ.Mode = SPM_Core.Module1.ModeOuverture.Creation
		frmRFQ.IDRFQ = 0
		frmRFQ.Lignes = lignesRFQ
		' Sharing this form's MdiParent opens the RFQ window as a sibling MDI child. Show is
		' non-modal, so the handler returns at once and the requisition window stays usable.
		frmRFQ.MdiParent = Me.MdiParent
		frmRFQ.Show()
	End Sub
#End Region
End Class
