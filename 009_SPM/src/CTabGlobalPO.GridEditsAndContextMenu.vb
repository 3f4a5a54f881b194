' Handles the PO grid's edits and its right-click menu. Each edited cell is found in the general
' line list through the row's index column, and its value is written to that general line and to
' the matching line of the vendor's PO, which is found from the row's vendor id. After most of
' these writes, the vendor is flagged for refresh unless ChgtDeCTabPO is set. ChargementEnCours
' makes CellChanged do nothing, so code that writes cells sets it around its own writes;
' ModificationEnCours keeps the follow-up block from running again while it writes cells itself.
Imports DRADEREX.TOOLS
Imports DRADEREX.TOOLSWIN
Imports SPM.Constantes
Imports System.Data.SqlClient
Imports TalvoVia
Imports WizProjetCst
Imports FarPoint.Win.Spread
Imports SPM_Core.Module1
Imports FarPoint.Win.Spread.FpSpread

Partial Public Class CTabGlobalPO
    Inherits UserControl
#Region "Events"


#Region "Bouton Coûts"


    ''' <summary>
    ''' Reacts only to button editors, in two columns. Costs opens a non-modal cost window, and its
    ''' result comes back through FRM_Cost_Closing. Certification opens a modal dialog whose result
    ''' is stored right away.
    ''' </summary>
    Private Sub FPS_PO_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles FPS_PO.ButtonClicked

        If TypeOf e.EditingControl Is FarPoint.Win.FpButton Then
            Select Case e.Column
                Case SAVE_FPS_COL_PO_PN_COSTS_BUTTON
                    ' The vendor id in the row picks the PO, whose order date sets which exchange
                    ' rates the cost window gets.
                    Dim IDS As Integer = GetIndexPO(FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_IDVENDOR).Value)
                    ' Going through ToShortDateString and back drops the time of day, so the rates
                    ' are looked up for the calendar date of the order.
                    Dim dt As DataTable = Module1.getExchangeRates(CDate(PO(IDS).DateCmd.ToShortDateString))
                    Dim Frm As New FRM_Cost(CInt(FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_IDCURRENCY).Value), FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_CURRENCY).Value, dt)
                    Frm.FenetreParent = FenetreParent
                    Frm.MdiParent = FenetreParent.MdiParent
                    ' Row and sheet index are passed so the closing handler can find which grid
                    ' line the edited costs belong to.
                    Frm.GetSetIndexLigne = e.Row
                    Frm.GetSetIndexSheetView = FPS_PO.ActiveSheetIndex
                    Frm.Mode = ModeOuverture
                    ' The form is handed the general line's costs, taken through the row's index
                    ' column, not the vendor PO line's copy.
                    Frm.GetSetFrais = GeneralPO.Lignes(CInt(FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_INDEX).Value)).Frais
                    AddHandler Frm.Closing, AddressOf FRM_Cost_Closing
                    ' The form is tracked as a child window only when open succeeds.
                    If Frm.open Then FenetresEnfants.Add(Frm)
                Case SAVE_FPS_COL_PO_PN_CERTIFICATION_BUTTON
                    Dim oCert = GeneralPO.Lignes(CInt(FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_INDEX).Value)).Certif
                    Dim FrmC As New frm_certifs(oCert, ModeOuverture, False)
                    ' Cancelling leaves the line's certifications as they were; the dialog is
                    ' disposed either way.
                    If FrmC.ShowDialog = Windows.Forms.DialogResult.OK Then

                        ' Sheet and row are captured before the update so that the write and the
                        ' display refresh target the same cell.
                        Dim idSheet As Integer = FPS_PO.ActiveSheetIndex
                        Dim idrow As Integer = e.Row

                        GeneralPO.Lignes(CInt(FPS_PO.Sheets(idSheet).Cells(idrow, SAVE_FPS_COL_PO_PN_INDEX).Value)).Certif = FrmC.Certif
                        AfficheCertifications(idSheet, idrow)
                    End If
                    FrmC.Dispose()
            End Select
        End If
    End Sub

#End Region

#Region "Détecte les modifications des cellules"


    ''' <summary>
    ''' Mirrors a changed cell into the general line and the vendor PO line, then runs follow-up
    ''' updates such as split-quantity propagation and unit changes. Nothing runs while
    ''' ChargementEnCours is set, so programmatic grid fills are not treated as user edits.
    ''' </summary>
    Private Sub FPS_PO_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles FPS_PO_Sheet1.CellChanged

        ' value holds the quantity change (new minus old) and ligne holds the base row of a split
        ' line, or -1. Both are used by the follow-up block at the end.
        Dim value As Decimal
        Dim ligne As Integer = -1

        If Not ChargementEnCours Then

            ' The hidden index column maps the grid row to its position in GeneralPO.Lignes.
            Dim index As Integer = CInt(FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_INDEX).Value)

            Select Case e.Column
                Case SAVE_FPS_COL_PO_PN_QTY
                    ' Acts only when the cell really differs from the stored quantity.
                    If GeneralPO.Lignes(index).Qte <> FPS_PO.ActiveSheet.Cells(e.Row, e.Column).Value Then
                        'On vérifie que c'est bien la quantité de la ligne originale qui a été modifiée
                        Dim idlignebase As Integer = e.Row - 1
                        ' A split row's base line is the nearest row above that is not a split
                        ' row.
                        If LigneSplit(e.Row, FPS_PO.ActiveSheet) Then
                            Do While LigneSplit(idlignebase, FPS_PO.ActiveSheet)
                                idlignebase = idlignebase - 1
                            Loop
                            ligne = idlignebase
                            ' When the base line's unit cannot be divided, the split rows under it
                            ' must add up to a whole number. The sum already includes the value
                            ' just typed, because the cell holds it.
                            If Not FPS_PO.ActiveSheet.Cells(ligne, FPS_COL_PO_PN_DIVUOM).Value Then
                                idlignebase = ligne + 1
                                Dim total As Decimal
                                Do While LigneSplit(idlignebase, FPS_PO.ActiveSheet) AndAlso idlignebase < FPS_PO.ActiveSheet.RowCount
                                    total = total + FPS_PO.ActiveSheet.Cells(idlignebase, SAVE_FPS_COL_PO_PN_QTY).Value
                                    idlignebase = idlignebase + 1
                                Loop
                                ' Example: split rows 2.5 and 1 give a total of 3.5, so the
                                ' fractional part 0.5 triggers the warning, the cell is put back
                                ' to the stored quantity, and no data is changed.
                                If (total - Int(total)) <> 0 Then
                                    MessageBox.Show(ressource.GetString("Error_InvalidQty"), ressource.GetString("Title_PO"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_QTY).Value = GeneralPO.Lignes(index).Qte
                                    Exit Sub
                                End If
                            End If
                        End If

                        ' Records the change before storing the new quantity. For example, going
                        ' from 3 to 5 gives 2, which the follow-up block later adds to the base
                        ' row.
                        value = CDec(FPS_PO.ActiveSheet.Cells(e.Row, e.Column).Value - GeneralPO.Lignes(index).Qte)
                        GeneralPO.Lignes(index).Qte = CDec(FPS_PO.ActiveSheet.Cells(e.Row, e.Column).Value)
                        Dim IDPO As Integer = GetIndexPO(FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_IDVENDOR).Value)
                        Dim IDligne As Integer = GetIndexLignePO(IDPO, e.Row, False)
                        PO(IDPO).Lignes(IDligne).Qte = CDec(FPS_PO.ActiveSheet.Cells(e.Row, e.Column).Value)

                        If Not ChgtDeCTabPO Then
                            'Tag le fournisseur à raffraichir
                            SetRefreshNeeded(GeneralPO.Lignes(index).IDFournisseur)

                        End If
                    End If
                ' The costs were already placed on the general line (the cost window works on that
                ' object), so this case only copies them to the vendor PO line and does not read
                ' the cell.
                Case SAVE_FPS_COL_PO_PN_COSTS
                    Dim IDPO As Integer = GetIndexPO(FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_IDVENDOR).Value)
                    Dim IDligne As Integer = GetIndexLignePO(IDPO, e.Row, False)
                    PO(IDPO).Lignes(IDligne).Frais = GeneralPO.Lignes(CInt(FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_INDEX).Value)).Frais
                    If Not ChgtDeCTabPO Then
                        'Tag le fournisseur à raffraichir
                        SetRefreshNeeded(GeneralPO.Lignes(index).IDFournisseur)
                    End If

                ' As with costs, the certifications are copied from the general line, where the
                ' certification dialog stored them, to the vendor PO line.
                Case SAVE_FPS_COL_PO_PN_CERTIFICATION
                    Dim IDPO As Integer = GetIndexPO(FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_IDVENDOR).Value)
                    Dim IDligne As Integer = GetIndexLignePO(IDPO, e.Row, False)
                    PO(IDPO).Lignes(IDligne).Certif = GeneralPO.Lignes(CInt(FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_INDEX).Value)).Certif
                    If Not ChgtDeCTabPO Then
                        'Tag le fournisseur à raffraichir
                        SetRefreshNeeded(GeneralPO.Lignes(index).IDFournisseur)
                    End If
                Case SAVE_FPS_COL_PO_PN_INCOTERM
                    GeneralPO.Lignes(index).IDIncoterm = CInt(FPS_PO.ActiveSheet.Cells(e.Row, e.Column).Value)
                    Dim IDPO As Integer = GetIndexPO(FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_IDVENDOR).Value)
                    Dim IDligne As Integer = GetIndexLignePO(IDPO, e.Row, False)
                    PO(IDPO).Lignes(IDligne).IDIncoterm = CInt(FPS_PO.ActiveSheet.Cells(e.Row, e.Column).Value)

                    If Not ChgtDeCTabPO Then
                        'Tag le fournisseur à raffraichir
                        SetRefreshNeeded(GeneralPO.Lignes(index).IDFournisseur)
                    End If
                Case SAVE_FPS_COL_PO_PN_UNITPRICE
                    GeneralPO.Lignes(index).PrixUnitaire = CDec(FPS_PO.ActiveSheet.Cells(e.Row, e.Column).Value)
                    Dim IDPO As Integer = GetIndexPO(FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_IDVENDOR).Value)
                    Dim IDligne As Integer = GetIndexLignePO(IDPO, e.Row, False)
                    PO(IDPO).Lignes(IDligne).PrixUnitaire = CDec(FPS_PO.ActiveSheet.Cells(e.Row, e.Column).Value)

                    If Not ChgtDeCTabPO Then
                        'Tag le fournisseur à raffraichir
                        SetRefreshNeeded(GeneralPO.Lignes(index).IDFournisseur)
                    End If

                ' Delais is stored in days as the lead time times the unit cell's multiplier. For
                ' example, 3 with a unit of 7 is 21 days. It is updated only when that product
                ' changes.
                Case SAVE_FPS_COL_PO_PN_LEADTIME
                    If GeneralPO.Lignes(index).Delais <> (FPS_PO.ActiveSheet.Cells(e.Row, e.Column).Value * FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_LEADTIMEUNIT).Value) Then
                        GeneralPO.Lignes(index).Delais = FPS_PO.ActiveSheet.Cells(e.Row, e.Column).Value * FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_LEADTIMEUNIT).Value
                        Dim IDPO As Integer = GetIndexPO(FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_IDVENDOR).Value)
                        Dim IDligne As Integer = GetIndexLignePO(IDPO, e.Row, False)
                        PO(IDPO).Lignes(IDligne).Delais = FPS_PO.ActiveSheet.Cells(e.Row, e.Column).Value * FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_LEADTIMEUNIT).Value
                        ' The due date counts from the acknowledgement date if the PO has one, and
                        ' from today otherwise, and keeps only the date part.
                        If PO(IDPO).AccuseReception Then
                            FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_LEADTIMEDATE).Value = PO(IDPO).DateAccRece.AddDays(FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_LEADTIME).Value * FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_LEADTIMEUNIT).Value).Date
                        Else
                            FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_LEADTIMEDATE).Value = Date.Now.AddDays(FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_LEADTIME).Value * FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_LEADTIMEUNIT).Value).Date
                        End If
                        If Not ChgtDeCTabPO Then
                            'Tag le fournisseur à raffraichir
                            SetRefreshNeeded(GeneralPO.Lignes(index).IDFournisseur)
                        End If
                    End If
                ' Same as the lead time case with the two factors swapped, so changing either one
                ' gives the same Delais and due date.
                Case SAVE_FPS_COL_PO_PN_LEADTIMEUNIT
                    If GeneralPO.Lignes(index).Delais <> (FPS_PO.ActiveSheet.Cells(e.Row, e.Column).Value * FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_LEADTIME).Value) Then
                        GeneralPO.Lignes(index).Delais = FPS_PO.ActiveSheet.Cells(e.Row, e.Column).Value * FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_LEADTIME).Value
                        Dim IDPO As Integer = GetIndexPO(FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_IDVENDOR).Value)
                        Dim IDligne As Integer = GetIndexLignePO(IDPO, e.Row, False)
                        PO(IDPO).Lignes(IDligne).Delais = FPS_PO.ActiveSheet.Cells(e.Row, e.Column).Value * FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_LEADTIME).Value
                        If PO(IDPO).AccuseReception Then
                            FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_LEADTIMEDATE).Value = PO(IDPO).DateAccRece.AddDays(FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_LEADTIME).Value * FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_LEADTIMEUNIT).Value).Date
                        Else
                            FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_LEADTIMEDATE).Value = Date.Now.AddDays(FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_LEADTIME).Value * FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_LEADTIMEUNIT).Value).Date
                        End If

                        If Not ChgtDeCTabPO Then
                            'Tag le fournisseur à raffraichir
                            SetRefreshNeeded(GeneralPO.Lignes(index).IDFournisseur)
                        End If

                    End If
                ' Editing the due date works backwards. It finds the whole days from the reference
                ' date (acknowledgement or today) to the new date, then splits that into lead time
                ' and unit.
                Case SAVE_FPS_COL_PO_PN_LEADTIMEDATE
                    Dim IDPO As Integer = GetIndexPO(FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_IDVENDOR).Value)
                    Dim DateAR As Date
                    If PO(IDPO).AccuseReception Then
                        DateAR = PO(IDPO).DateAccRece
                    Else
                        DateAR = Date.Now
                    End If

                    Dim datetmp As Date = DirectCast(FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_LEADTIMEDATE).Value, Date)
                    datetmp = datetmp.Date
                    Dim diff As Integer = datetmp.Subtract(DateAR.Date).Days

                    ' Only the lead time and unit cells are written here, not Delais. Example: if
                    ' diff is 14 and getLeadTimeUnit(14) returns 7, the cells become 2 and 7.
                    If GeneralPO.Lignes(index).Delais <> diff Then
                        FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_LEADTIME).Value = diff / getLeadTimeUnit(diff)
                        FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_LEADTIMEUNIT).Value = getLeadTimeUnit(diff)
                    End If
            End Select
            ''''''''''''
            'Gestion des champs dynamiques
            ''''''''''''
            If FPS_COL_PO_PN_NBCHARACTERISTIC > 0 Then
                ' Characteristic columns form a block that starts at
                ' SAVE_FPS_COL_PO_PN_CHARACTERISTIC. The offset into that block gives the matching
                ' entry in TabCaracteristiques.
                If e.Column >= SAVE_FPS_COL_PO_PN_CHARACTERISTIC AndAlso e.Column < (SAVE_FPS_COL_PO_PN_CHARACTERISTIC + FPS_COL_PO_PN_NBCHARACTERISTIC) Then
                    If Not GeneralPO.Lignes(index).Caracteristiques Is Nothing Then
                        Dim Indextmp As Integer = -1
                        ' Linear search by characteristic id. If the line has no such
                        ' characteristic, Indextmp stays -1 and the edit is ignored.
                        For i As Integer = 0 To GeneralPO.Lignes(index).Caracteristiques.GetUpperBound(0)
                            If GeneralPO.Lignes(index).Caracteristiques(i).Caracteristique.IDCaracteristique = CType(TabCaracteristiques(e.Column - SAVE_FPS_COL_PO_PN_CHARACTERISTIC), CCharacteristic).IDCaracteristique Then
                                Indextmp = i
                                Exit For
                            End If
                        Next
                        ' Updates only when the value truly changed. A cell of -1 over a stored
                        ' value of Nothing counts as no change, so that pair is not written as a
                        ' new value.
                        If Indextmp <> -1 AndAlso _
                        (Not (GeneralPO.Lignes(index).Caracteristiques(Indextmp).Valeur = Nothing AndAlso (FPS_PO.ActiveSheet.Cells(e.Row, e.Column).Value = -1))) AndAlso _
                        (GeneralPO.Lignes(index).Caracteristiques(Indextmp).Valeur <> FPS_PO.ActiveSheet.Cells(e.Row, e.Column).Value) Then

                            GeneralPO.Lignes(index).Caracteristiques(Indextmp).Valeur = CType(FPS_PO.ActiveSheet.Cells(e.Row, e.Column).Value, String)
                            Dim IDPO As Integer = GetIndexPO(FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_IDVENDOR).Value)
                            Dim IDligne As Integer = GetIndexLignePO(IDPO, e.Row, False)
                            ' Uses the same position Indextmp in the vendor PO line's array,
                            ' relying on both lines holding their characteristics in the same
                            ' order.
                            PO(IDPO).Lignes(IDligne).Caracteristiques(Indextmp).Valeur = CType(FPS_PO.ActiveSheet.Cells(e.Row, e.Column).Value, String)
                            If Not ChgtDeCTabPO Then

                                'Tag le fournisseur à raffraichir
                                SetRefreshNeeded(GeneralPO.Lignes(index).IDFournisseur)
                            End If
                        End If
                    End If
                End If
            End If

            ' Follow-up changes that write other cells. The flag is set before writing so that
            ' cell changes raised by these writes skip this block.
            If Not ModificationEnCours And Not ChargementEnCours Then
                ModificationEnCours = True
                Select Case e.Column
                    Case SAVE_FPS_COL_PO_PN_QTY
                        ' Runs only for a split row whose quantity changed. It adds the change to
                        ' the base row, with ChargementEnCours set so the base row's own
                        ' CellChanged does nothing. Example: base 10 plus change 2 becomes 12.
                        If value <> 0 AndAlso ligne <> -1 Then
                            ChargementEnCours = True
                            With FPS_PO.ActiveSheet.Cells(ligne, SAVE_FPS_COL_PO_PN_QTY)

                                .Value = .Value + value
                            End With
                            ChargementEnCours = False
                        End If
                    Case SAVE_FPS_COL_PO_PN_STOCKUOM
                        ' The cell first holds the chosen unit id, which is stored on both lines
                        ' before the cell is overwritten with the unit's name.
                        GeneralPO.Lignes(index).IDStockUOM = FPS_PO.ActiveSheet.Cells(e.Row, e.Column).Value

                        Dim IDPO As Integer = GetIndexPO(FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_IDVENDOR).Value)
                        Dim IDligne As Integer = GetIndexLignePO(IDPO, e.Row, False)
                        PO(IDPO).Lignes(IDligne).IDStockUOM = FPS_PO.ActiveSheet.Cells(e.Row, e.Column).Value
                        FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_STOCKUOM).Value = GetNomUOM(index, GeneralPO.Lignes(index).IDStockUOM)
                        ' The old conversion factor is read before it is replaced, because the
                        ' total quantity is adjusted by the difference between the old and new
                        ' factors.
                        Dim oldconv As Decimal = FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_CONVUOMREF).Value
                        FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_CONVUOMREF).Value = GetFacteurConvUOMRef(index, GeneralPO.Lignes(index).IDStockUOM)
                        FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_DIVUOM).Value = IsUOMDiv(index, GeneralPO.Lignes(index).IDStockUOM)
                        ' Example: quantity 5, old factor 1, new factor 12 gives 5 × 11 = 55. A
                        ' fractional product is rounded when stored in the Integer.
                        Dim qteTotale As Integer = FPS_PO.ActiveSheet.Cells(e.Row, FPS_COL_PO_PN_QTY).Value * (FPS_PO.ActiveSheet.Cells(e.Row, FPS_COL_PO_PN_CONVUOMREF).Value - oldconv)

                        ModifierQteTotale(qteTotale, e.Row, FPS_PO.ActiveSheetIndex)


                End Select
                ' Cleared at the end so that the next user edit can run the follow-up block again.
                ModificationEnCours = False
            End If

        End If
    End Sub

#End Region

#Region "Infos Spread"


    ''' <summary>
    ''' Double-clicking a data cell, not a header, opens the same info window as the menu item. This
    ''' is skipped on sheet index 1 and when that menu item is disabled.
    ''' </summary>
    Private Sub FPS_PO_CellDoubleClick(ByVal sender As Object, ByVal e As CellClickEventArgs) Handles FPS_PO.CellDoubleClick

        If Not e.ColumnHeader And Not e.RowHeader Then
            If Not FPS_PO.ActiveSheetIndex = 1 Then
                If CTXMNU_PO_VIEW_INFOS.Enabled Then
                    CTXMNU_PO_VIEW_INFOS_Click(sender, New System.EventArgs())
                End If
            End If
        End If
    End Sub


#End Region

#Region "Context Menu"


#Region "Sélection de PN par menu contextuel click droit (ajoute le PN)"


    ''' <summary>
    ''' Opens the PN list with multiple selection, filtered on the site chosen in CBX_SITE. The
    ''' selected PNs come back through FRM_LISTE_PN_Select when its select button is clicked.
    ''' </summary>
    Private Sub CTXMNU_PO_ADD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_PO_ADD.Click

        Dim Liste As FRM_Liste.Liste
        Liste.TypeListe = FRM_Liste.TypeListe.ListePN
        Dim Frm As New FRM_Liste(Liste, True, FarPoint.Win.Spread.OperationMode.ExtendedSelect, True, Nothing, True, CInt(CBX_SITE.SelectedValue), True, False, False)
        Frm.MdiParent = Me.ParentForm.MdiParent
        Frm.FenetreParent = Me.ParentForm
        AddHandler Frm.BoutonSelectClick, AddressOf FRM_LISTE_PN_Select
        If Frm.Open Then FenetreParent.FenEnfants.Add(Frm)
    End Sub

#End Region

#Region "Sélection de PN par menu contextuel click droit (affiche ses infos)"


    ''' <summary>
    ''' Opens the PO info window for the active row. For a split row, the row index and PN label are
    ''' taken from its base line, found by walking up past split rows.
    ''' </summary>
    Private Sub CTXMNU_PO_VIEW_INFOS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_PO_VIEW_INFOS.Click

        Dim Frm As New FRM_POInfos
        Frm.Mode = ModeOuverture
        Frm.TousFournisseurs = True

        If LigneSplit(FPS_PO.ActiveSheet.ActiveRowIndex, FPS_PO.ActiveSheet) Then
            Dim ligne As Integer = FPS_PO.ActiveSheet.ActiveRowIndex - 1
            Do While LigneSplit(ligne, FPS_PO.ActiveSheet)
                ligne = ligne - 1
            Loop
            Frm.IndexLigneSpread = ligne
            ' LTrim removes leading spaces from the PN text shown in the grid before it is passed
            ' as the label.
            Frm.SetLibellePN = LTrim(CStr(FPS_PO.ActiveSheet.Cells(ligne, SAVE_FPS_COL_PO_PN_PN).Value))
        Else
            Frm.IndexLigneSpread = FPS_PO.ActiveSheet.ActiveRowIndex
            Frm.SetLibellePN = LTrim(CStr(FPS_PO.ActiveSheet.Cells(FPS_PO.ActiveSheet.ActiveRowIndex, SAVE_FPS_COL_PO_PN_PN).Value))
        End If


        Frm.IndexSheetView = FPS_PO.ActiveSheetIndex
        ' The PN id is read from the active row itself, even when the row index and label come
        ' from the base line.
        Frm.SetIDPN = CInt(FPS_PO.ActiveSheet.Cells(FPS_PO.ActiveSheet.ActiveRowIndex, SAVE_FPS_COL_PO_PN_IDPN).Value)


        Frm.MdiParent = Me.ParentForm.MdiParent
        Frm.FenetreParent = Me.ParentForm
        If Frm.open Then FenetreParent.FenEnfants.Add(Frm)
    End Sub


#End Region

#Region "Sélection de PN par menu contextuel click droit (affiche ses infos dans la fiche PN)"


    ''' <summary>
    ''' Opens the PN record for the active row's PN id in read-only mode, whatever ModeOuverture
    ''' this control has.
    ''' </summary>
    Private Sub CTXMNU_PO_VIEW_PN_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_PO_VIEW_PN.Click

        Dim Frm As New FRM_PN
        Frm.Mode = ModeOuverture.READ
        Frm.IDPN = CInt(FPS_PO.ActiveSheet.Cells(FPS_PO.ActiveSheet.ActiveRowIndex, SAVE_FPS_COL_PO_PN_IDPN).Value)
        Frm.MdiParent = Me.ParentForm.MdiParent
        Frm.FenetreParent = Me.ParentForm
        If Frm.open Then FenetreParent.FenEnfants.Add(Frm)
    End Sub


#End Region

#Region "Click R Supprimer"


    ''' <summary>
    ''' Removes the active PN from the PO. ChargementEnCours is set during the removal so the cell
    ''' changes it causes are not handled as edits.
    ''' </summary>
    Private Sub CTXMNU_PO_REMOVE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_PO_REMOVE.Click


        ChargementEnCours = True
        Me.RemovePNPO(FPS_PO.ActiveSheet, True)

        ChargementEnCours = False
    End Sub


#End Region


#End Region


#End Region

End Class
