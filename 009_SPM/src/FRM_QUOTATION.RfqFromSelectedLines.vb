' Turns the rows selected in the quotation grid into request-for-quote lines and opens an RFQ form
' in creation mode holding them. Each selected row is classified with IsLigneGroupe and
' IsLigneSplit, and the matching CLigneDevisClient is fetched from Quotation.Lignes through the
' key held in the grid column SAVE_FPS_COL_QUOTATION_PN_INDEX. Part number, description,
' condition, sale unit, units of measure and characteristics are copied into fresh CLigneRFQ
' objects. Each line gets a running rank starting at 1 and is marked as selected. After a group or
' split row, the following run of split rows is skipped, so each run produces a single RFQ line.
Imports TalvoVia
Partial Public Class FRM_QUOTATION
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument, I_Document_InfosAble

    ''' <summary>
    ''' Shared by the quotation and kit context menus, so both build the RFQ from whatever is
    ''' selected in FPS_PN.ActiveSheet. If nothing is selected, no line is built, lignes stays
    ''' Nothing, and the RFQ form still opens with that value.
    ''' </summary>
    Private Sub CTXMNU_QUOTATION_RFQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_QUOTATION_RFQ.Click, CTXMNU_KIT_RFQ.Click
        ' Grows by one element per RFQ line, in the order rows are met: selection by selection,
        ' top to bottom within each. Its index therefore matches Rang minus one.
        Dim lignes() As TalvoVia.CLigneRFQ
        Dim frm As FRM_RFQ
        ' Numbering runs across all selection blocks rather than restarting per block. Three lines
        ' built from two separate selections get ranks 1, 2 and 3.
        Dim rang As Integer = 1
        Dim indexs As New ArrayList

        ' GetSelections returns every selected cell range. Each range is walked separately, so two
        ' ranges covering the same rows produce those lines twice.
        For index1 As Integer = 0 To FPS_PN.ActiveSheet.GetSelections.Length - 1

            ' The upper bound is evaluated once when the loop starts. Later assignments to index2
            ' inside the body move the loop cursor forward, and the For then continues one row
            ' past the assigned value.
            For index2 As Integer = FPS_PN.ActiveSheet.GetSelection(index1).Row To FPS_PN.ActiveSheet.GetSelection(index1).Row + FPS_PN.ActiveSheet.GetSelection(index1).RowCount - 1
                ' Three cases follow: a group row, a split row not preceded by a handled group,
                ' and an ordinary row. Each case appends exactly one RFQ line.
                If IsLigneGroupe(index2, FPS_PN.ActiveSheet) Then
                    ' The first line allocates a one-element array. Later lines reallocate with
                    ' one more slot and keep the earlier elements, so the last index is always the
                    ' line being filled.
                    If lignes Is Nothing Then ReDim lignes(0) Else ReDim Preserve lignes(lignes.GetUpperBound(0) + 1)
                    lignes(lignes.GetUpperBound(0)) = New CLigneRFQ
                    ' For a group row the quotation line is read from the row just below it
                    ' (index2 + 1), not from the group row itself. The grid cell holds the key
                    ' used to index Quotation.Lignes. Unlike the other two branches, no Qte is
                    ' copied here.
                    lignes(lignes.GetUpperBound(0)).IDPN = CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2 + 1, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).IDPN
                    lignes(lignes.GetUpperBound(0)).PN = CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2 + 1, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).PN
                    lignes(lignes.GetUpperBound(0)).Description = CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2 + 1, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).Description
                    lignes(lignes.GetUpperBound(0)).IDCond = CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2 + 1, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).IDCond
                    lignes(lignes.GetUpperBound(0)).IDUOM = CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2 + 1, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).IDUOMVente
                    ' Units of measure are rebuilt as new CUOM objects with the same bounds, field
                    ' by field. The RFQ line therefore does not hold the quotation's own CUOM
                    ' instances. A Nothing UOM array on the quotation line leaves the RFQ line's
                    ' UOM untouched.
                    If Not CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2 + 1, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).UOM Is Nothing Then
                        ReDim lignes(lignes.GetUpperBound(0)).UOM(CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2 + 1, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).UOM.GetUpperBound(0))
                        For index3 As Integer = 0 To CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2 + 1, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).UOM.GetUpperBound(0)
                            lignes(lignes.GetUpperBound(0)).UOM(index3) = New CUOM
                            lignes(lignes.GetUpperBound(0)).UOM(index3).Divisible = CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2 + 1, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).UOM(index3).Divisible
                            lignes(lignes.GetUpperBound(0)).UOM(index3).IDUOM = CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2 + 1, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).UOM(index3).IDUOM
                            lignes(lignes.GetUpperBound(0)).UOM(index3).UOM = CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2 + 1, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).UOM(index3).UOM
                            lignes(lignes.GetUpperBound(0)).UOM(index3).Valeur = CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2 + 1, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).UOM(index3).Valeur
                        Next
                    End If

                    ' Characteristics are copied the same way: a new entry and a new
                    ' CCharacteristic for each element, carrying the identifier, name, list flag
                    ' and chosen value.
                    If Not CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2 + 1, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).Caracteristiques Is Nothing Then
                        ReDim lignes(lignes.GetUpperBound(0)).Caracteristiques(CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2 + 1, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).Caracteristiques.GetUpperBound(0))
                        For index3 As Integer = 0 To CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2 + 1, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).Caracteristiques.GetUpperBound(0)
                            lignes(lignes.GetUpperBound(0)).Caracteristiques(index3) = New CLigneRFQ.SCaracteristique
                            lignes(lignes.GetUpperBound(0)).Caracteristiques(index3).Caracteristique = New CCharacteristic
                            lignes(lignes.GetUpperBound(0)).Caracteristiques(index3).Caracteristique.IDCaracteristique = CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2 + 1, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).Caracteristiques(index3).Caracteristique.IDCaracteristique
                            lignes(lignes.GetUpperBound(0)).Caracteristiques(index3).Caracteristique.Caracteristique = CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2 + 1, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).Caracteristiques(index3).Caracteristique.Caracteristique
                            lignes(lignes.GetUpperBound(0)).Caracteristiques(index3).Caracteristique.Liste = CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2 + 1, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).Caracteristiques(index3).Caracteristique.Liste
                            lignes(lignes.GetUpperBound(0)).Caracteristiques(index3).Valeur = CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2 + 1, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).Caracteristiques(index3).Valeur
                            ' The table of allowed values is copied only when the characteristic
                            ' is flagged as a list. Free-value characteristics keep only Valeur.
                            ' When the flag is set, GetUpperBound is read directly on the source
                            ' Valeurs array.
                            If lignes(lignes.GetUpperBound(0)).Caracteristiques(index3).Caracteristique.Liste Then
                                ReDim lignes(lignes.GetUpperBound(0)).Caracteristiques(index3).Caracteristique.Valeurs(CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2 + 1, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).Caracteristiques(index3).Caracteristique.Valeurs.GetUpperBound(0))
                                For index4 As Integer = 0 To CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2 + 1, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).Caracteristiques(index3).Caracteristique.Valeurs.GetUpperBound(0)
                                    lignes(lignes.GetUpperBound(0)).Caracteristiques(index3).Caracteristique.Valeurs(index4) = New CCharacteristic.SValeurs
                                    lignes(lignes.GetUpperBound(0)).Caracteristiques(index3).Caracteristique.Valeurs(index4).IDValeur = CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2 + 1, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).Caracteristiques(index3).Caracteristique.Valeurs(index4).IDValeur
                                    lignes(lignes.GetUpperBound(0)).Caracteristiques(index3).Caracteristique.Valeurs(index4).Libelle = CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2 + 1, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).Caracteristiques(index3).Caracteristique.Valeurs(index4).Libelle
                                Next
                            End If
                        Next
                    End If

                    ' Every line produced by this handler starts out selected in the RFQ form.
                    lignes(lignes.GetUpperBound(0)).Selection = True
                    lignes(lignes.GetUpperBound(0)).Rang = rang
                    rang += 1

                    ' After a group row, the rows below it that IsLigneSplit recognises belong to
                    ' that group and must not yield lines of their own. Scanning starts at the row
                    ' right after the group.
                    Dim indexSuivant As Integer = index2 + 1
                    ' The RowCount test stops the scan at the end of the sheet, so IsLigneSplit is
                    ' never asked about a row past the last one.
                    Do While indexSuivant <> FPS_PN.ActiveSheet.RowCount AndAlso IsLigneSplit(indexSuivant, FPS_PN.ActiveSheet)
                        indexSuivant += 1
                    Loop

                    ' The cursor is placed on the last skipped row so that Next lands on the first
                    ' row after the run. Example: group at row 3 with split rows 4 to 6 and a
                    ' plain row 7 gives indexSuivant = 7 and index2 = 6. The loop resumes at row
                    ' 7, and the line for the group is sourced from row 4.
                    index2 = indexSuivant - 1
                Else
                    ' Reached for a split row whose group row was not handled first, such as a
                    ' selection that starts inside a split run. The split row then supplies the
                    ' line itself.
                    If IsLigneSplit(index2, FPS_PN.ActiveSheet) Then
                        If lignes Is Nothing Then ReDim lignes(0) Else ReDim Preserve lignes(lignes.GetUpperBound(0) + 1)
                        lignes(lignes.GetUpperBound(0)) = New CLigneRFQ
                        ' Here the quotation line comes from the current row (index2), not the
                        ' next one as in the group case.
                        lignes(lignes.GetUpperBound(0)).IDPN = CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).IDPN
                        lignes(lignes.GetUpperBound(0)).PN = CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).PN
                        lignes(lignes.GetUpperBound(0)).Description = CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).Description
                        lignes(lignes.GetUpperBound(0)).IDCond = CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).IDCond
                        lignes(lignes.GetUpperBound(0)).IDUOM = CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).IDUOMVente
                        ' Split and ordinary rows carry their quotation quantity into the RFQ
                        ' line. The group branch does not.
                        lignes(lignes.GetUpperBound(0)).Qte = CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).Qte
                        If Not CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).UOM Is Nothing Then
                            ReDim lignes(lignes.GetUpperBound(0)).UOM(CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).UOM.GetUpperBound(0))
                            For index3 As Integer = 0 To CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).UOM.GetUpperBound(0)
                                lignes(lignes.GetUpperBound(0)).UOM(index3) = New CUOM
                                lignes(lignes.GetUpperBound(0)).UOM(index3).Divisible = CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).UOM(index3).Divisible
                                lignes(lignes.GetUpperBound(0)).UOM(index3).IDUOM = CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).UOM(index3).IDUOM
                                lignes(lignes.GetUpperBound(0)).UOM(index3).UOM = CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).UOM(index3).UOM
                                lignes(lignes.GetUpperBound(0)).UOM(index3).Valeur = CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).UOM(index3).Valeur
                            Next
                        End If

                        If Not CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).Caracteristiques Is Nothing Then
                            ReDim lignes(lignes.GetUpperBound(0)).Caracteristiques(CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).Caracteristiques.GetUpperBound(0))
                            For index3 As Integer = 0 To CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).Caracteristiques.GetUpperBound(0)
                                lignes(lignes.GetUpperBound(0)).Caracteristiques(index3) = New CLigneRFQ.SCaracteristique
                                lignes(lignes.GetUpperBound(0)).Caracteristiques(index3).Caracteristique = New CCharacteristic
                                lignes(lignes.GetUpperBound(0)).Caracteristiques(index3).Caracteristique.IDCaracteristique = CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).Caracteristiques(index3).Caracteristique.IDCaracteristique
                                lignes(lignes.GetUpperBound(0)).Caracteristiques(index3).Caracteristique.Caracteristique = CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).Caracteristiques(index3).Caracteristique.Caracteristique
                                lignes(lignes.GetUpperBound(0)).Caracteristiques(index3).Caracteristique.Liste = CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).Caracteristiques(index3).Caracteristique.Liste
                                lignes(lignes.GetUpperBound(0)).Caracteristiques(index3).Valeur = CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).Caracteristiques(index3).Valeur
                                If lignes(lignes.GetUpperBound(0)).Caracteristiques(index3).Caracteristique.Liste Then
                                    ReDim lignes(lignes.GetUpperBound(0)).Caracteristiques(index3).Caracteristique.Valeurs(CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).Caracteristiques(index3).Caracteristique.Valeurs.GetUpperBound(0))
                                    For index4 As Integer = 0 To CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).Caracteristiques(index3).Caracteristique.Valeurs.GetUpperBound(0)
                                        lignes(lignes.GetUpperBound(0)).Caracteristiques(index3).Caracteristique.Valeurs(index4) = New CCharacteristic.SValeurs
                                        lignes(lignes.GetUpperBound(0)).Caracteristiques(index3).Caracteristique.Valeurs(index4).IDValeur = CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).Caracteristiques(index3).Caracteristique.Valeurs(index4).IDValeur
                                        lignes(lignes.GetUpperBound(0)).Caracteristiques(index3).Caracteristique.Valeurs(index4).Libelle = CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).Caracteristiques(index3).Caracteristique.Valeurs(index4).Libelle
                                    Next
                                End If
                            Next
                        End If

                        lignes(lignes.GetUpperBound(0)).Selection = True
                        lignes(lignes.GetUpperBound(0)).Rang = rang
                        rang += 1

                        ' The remaining split rows after this one are skipped, so a run of
                        ' adjacent split rows yields a single RFQ line built from its first
                        ' selected row.
                        Dim indexSuivant As Integer = index2 + 1
                        Do While indexSuivant <> FPS_PN.ActiveSheet.RowCount AndAlso IsLigneSplit(indexSuivant, FPS_PN.ActiveSheet)
                            indexSuivant += 1
                        Loop

                        ' Same cursor adjustment as for groups. If the run extends past the end of
                        ' the current selection, the loop simply ends there, because its bound was
                        ' fixed at the start.
                        index2 = indexSuivant - 1
                    Else
                        ' An ordinary row: one line from its own quotation entry, with no scanning
                        ' of following rows. The next iteration handles the next row normally.
                        If lignes Is Nothing Then ReDim lignes(0) Else ReDim Preserve lignes(lignes.GetUpperBound(0) + 1)
                        lignes(lignes.GetUpperBound(0)) = New CLigneRFQ
                        lignes(lignes.GetUpperBound(0)).IDPN = CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).IDPN
                        lignes(lignes.GetUpperBound(0)).PN = CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).PN
                        lignes(lignes.GetUpperBound(0)).Description = CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).Description
                        lignes(lignes.GetUpperBound(0)).IDCond = CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).IDCond
                        lignes(lignes.GetUpperBound(0)).IDUOM = CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).IDUOMVente
                        ' Quantity is copied as for split rows. The unit and characteristic
                        ' copying below repeats the same rules as the other two branches.
                        lignes(lignes.GetUpperBound(0)).Qte = CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).Qte
                        If Not CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).UOM Is Nothing Then
                            ReDim lignes(lignes.GetUpperBound(0)).UOM(CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).UOM.GetUpperBound(0))
                            For index3 As Integer = 0 To CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).UOM.GetUpperBound(0)
                                lignes(lignes.GetUpperBound(0)).UOM(index3) = New CUOM
                                lignes(lignes.GetUpperBound(0)).UOM(index3).Divisible = CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).UOM(index3).Divisible
                                lignes(lignes.GetUpperBound(0)).UOM(index3).IDUOM = CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).UOM(index3).IDUOM
                                lignes(lignes.GetUpperBound(0)).UOM(index3).UOM = CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).UOM(index3).UOM
                                lignes(lignes.GetUpperBound(0)).UOM(index3).Valeur = CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).UOM(index3).Valeur
                            Next
                        End If

                        If Not CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).Caracteristiques Is Nothing Then
                            ReDim lignes(lignes.GetUpperBound(0)).Caracteristiques(CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).Caracteristiques.GetUpperBound(0))
                            For index3 As Integer = 0 To CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).Caracteristiques.GetUpperBound(0)
                                lignes(lignes.GetUpperBound(0)).Caracteristiques(index3) = New CLigneRFQ.SCaracteristique
                                lignes(lignes.GetUpperBound(0)).Caracteristiques(index3).Caracteristique = New CCharacteristic
                                lignes(lignes.GetUpperBound(0)).Caracteristiques(index3).Caracteristique.IDCaracteristique = CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).Caracteristiques(index3).Caracteristique.IDCaracteristique
                                lignes(lignes.GetUpperBound(0)).Caracteristiques(index3).Caracteristique.Caracteristique = CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).Caracteristiques(index3).Caracteristique.Caracteristique
                                lignes(lignes.GetUpperBound(0)).Caracteristiques(index3).Caracteristique.Liste = CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).Caracteristiques(index3).Caracteristique.Liste
                                lignes(lignes.GetUpperBound(0)).Caracteristiques(index3).Valeur = CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).Caracteristiques(index3).Valeur
                                If lignes(lignes.GetUpperBound(0)).Caracteristiques(index3).Caracteristique.Liste Then
                                    ReDim lignes(lignes.GetUpperBound(0)).Caracteristiques(index3).Caracteristique.Valeurs(CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).Caracteristiques(index3).Caracteristique.Valeurs.GetUpperBound(0))
                                    For index4 As Integer = 0 To CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).Caracteristiques(index3).Caracteristique.Valeurs.GetUpperBound(0)
                                        lignes(lignes.GetUpperBound(0)).Caracteristiques(index3).Caracteristique.Valeurs(index4) = New CCharacteristic.SValeurs
                                        lignes(lignes.GetUpperBound(0)).Caracteristiques(index3).Caracteristique.Valeurs(index4).IDValeur = CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).Caracteristiques(index3).Caracteristique.Valeurs(index4).IDValeur
                                        lignes(lignes.GetUpperBound(0)).Caracteristiques(index3).Caracteristique.Valeurs(index4).Libelle = CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(index2, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).Caracteristiques(index3).Caracteristique.Valeurs(index4).Libelle
                                    Next
                                End If
                            Next
                        End If

                        ' Rank and selection are set last, after all copying. rang only advances
                        ' once a line has been fully built.
                        lignes(lignes.GetUpperBound(0)).Selection = True
                        lignes(lignes.GetUpperBound(0)).Rang = rang
                        rang += 1
                    End If
                End If
            Next

        Next

        ' The form is opened only after every selection has been processed, so it receives the
        ' complete, ranked set of lines at once.
        frm = New FRM_RFQ
        ' Creation mode with IDRFQ set to 0 tells the RFQ form to start a new request rather than
        ' load an existing one.
        frm.Mode = SPM_Core.Module1.ModeOuverture.Creation
        frm.IDRFQ = 0
        ' The array is handed over as built, with the lines ordered by Rang. If no row was
        ' selected it is Nothing.
        frm.Lignes = lignes
        ' The RFQ form joins the same MDI container as the quotation form instead of opening as a
        ' free window.
        frm.MdiParent = MdiParent
        frm.Show()

    End Sub

End Class
