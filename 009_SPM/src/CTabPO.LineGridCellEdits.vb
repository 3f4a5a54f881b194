' Keeps the purchase order line model in step with edits made in the FarPoint Spread grid, and
' opens the line information view on a double click. Each edited cell is mapped through a hidden
' index column to an entry of PO.Lignes. The matching field is then updated, the line is flagged
' Etat.Change and SetChangement(True) records a pending modification. Split rows (rows for which
' LigneSplit returns True) are walked upward to find their reference row, which absorbs quantity
' differences, and the length of that walk is sent with the FraisChanged, CertificationsChanged
' and CellChanged events. ChargementEnCours must be set around any cell write the handler should
' ignore, and ModificationEnCours keeps the follow-up grid moves from re-entering.
Imports AMS.TOOLS
Imports SPM.Style
Imports TalvoVia
Imports SpmServLibrary = TalvoVia
Imports System.Text
Imports System.Windows.Forms
Imports AMS.TOOLS.ExcelTools
Imports System.Web
Imports FarPoint.Win.Spread.Model
Imports SPM.DBUpdate
Imports AMS.Data


Partial Public Class CTabPO
    Inherits System.Windows.Forms.UserControl
#Region " "

#End Region


#Region " Event "

#End Region


#Region " Sauvegarde des indexes de colonnes "


#End Region

#Region "Modification dans le Spread"

    ''' <summary>
    ''' Works in two passes. When no load is under way, the edited value is copied into the model
    ''' and linked cells or rows are adjusted. Listeners are then notified through FraisChanged,
    ''' CertificationsChanged or CellChanged. An early Return on a rejected zero priority skips the
    ''' notifications.
    ''' </summary>
    Private Sub FPS_PO_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles FPS_PO_Sheet1.CellChanged
        Dim index As Integer
        Dim Priorite As Integer
        Dim Qtemodif As Decimal
        Dim IndexRefModif As Integer = -1

        Dim ColCorrige As Integer                           ' Colonne corrigée (suite à insertion de caracteristiques (ajout de colonnes))
        ColCorrige = e.Column
        ' Columns past the first characteristic column are shifted back by the number of inserted
        ' characteristic columns: with the block starting at 10 and 3 characteristics, column 14
        ' becomes 11. Characteristic columns themselves are reported by ID instead, so their
        ' shifted value is not used.
        If (ColCorrige > SAVE_FPS_COL_PO_PN_CHARACTERISTIC) Then
            ColCorrige = ColCorrige - FPS_COL_PO_PN_NBCHARACTERISTIC
        End If

        If Not ChargementEnCours Then  'on ne verifie pas si l'on charge la spread
            'indique la ligne et la colonne du commentaire a rafraichir apres un chargement de commentaire
            RefreshComment = True

            ' The hidden index column links the grid row to its entry in PO.Lignes, and every
            ' branch below reads and writes the model through it.
            index = FPS_PO.ActiveSheet.Cells.Item(e.Row, SAVE_FPS_COL_PO_PN_INDEX).Value

            If (e.Column = SAVE_FPS_COL_PO_PN_QTY) Then
                If PO.Lignes(index).Qte <> FPS_PO.ActiveSheet.Cells(e.Row, e.Column).Value Then

                    'on essaye de faire un split de la ligne au dessus pour la regrouper avec cette lignenauvel index : index
                    If Me.LigneSplit(e.Row, FPS_PO.ActiveSheet) Then
                        'on verifie que l'on peut faire un split avec les lignes precedentes
                        Dim Ligneupdate As Integer
                        ' Starting one row above, the walk climbs while rows are split and stops
                        ' on the first row that is not: edited row 5 with row 4 split and row 3
                        ' not split gives 3.
                        Ligneupdate = e.Row - 1
                        While Me.LigneSplit(Ligneupdate, FPS_PO.ActiveSheet)
                            Ligneupdate -= 1
                        End While
                        IndexRefModif = Ligneupdate
                    End If

                    ' checkQtys runs only when the quantity is lowered, and before the model
                    ' quantity is overwritten below.
                    If PO.Lignes(index).Qte > FPS_PO.ActiveSheet.Cells.Item(e.Row, e.Column).Value Then
                        checkQtys()
                    End If
                    ' Signed difference, e.g. 10 changed to 12 gives +2; it is added later to the
                    ' reference row found above when the edited row is split.
                    Qtemodif = FPS_PO.ActiveSheet.Cells.Item(e.Row, e.Column).Value - PO.Lignes(index).Qte
                    PO.Lignes(index).Qte = FPS_PO.ActiveSheet.Cells(e.Row, e.Column).Value
                    Me.EtatsLignes(index) = Etat.Change

                    'modifie le changement
                    SetChangement(True)
                    CalculMontantTotalHT()
                End If
            ElseIf (e.Column = SAVE_FPS_COL_PO_PN_CONVUOMREF) Then
                PO.Lignes(index).IDUOM = FPS_PO.ActiveSheet.Cells(e.Row, e.Column).Value
                Me.EtatsLignes(index) = Etat.Change

                'modifie le changement
                SetChangement(True)
            ElseIf (e.Column = SAVE_FPS_COL_PO_PN_PRIORITY) Then
                ' A zero priority is refused; any other value is copied only when it differs from
                ' the model.
                If FPS_PO.ActiveSheet.Cells(e.Row, e.Column).Value <> 0 Then
                    If PO.Lignes(index).Priorite <> FPS_PO.ActiveSheet.Cells(e.Row, e.Column).Value Then
                        ' The old priority is kept for PermuterPriorite further down; Priorite
                        ' stays 0 when nothing changed, which blocks that move.
                        Priorite = PO.Lignes(index).Priorite
                        PO.Lignes(index).Priorite = FPS_PO.ActiveSheet.Cells(e.Row, e.Column).Value
                        Me.EtatsLignes(index) = Etat.Change

                        'modifie le changement
                        SetChangement(True)
                    End If
                Else
                    'remet la valeur precedente dans la cellule
                    Me.ChargementEnCours = True
                    ' The previous value is written back while ChargementEnCours is set, so this
                    ' handler ignores any CellChanged the write raises.
                    MessageBox.Show(ressource.GetString("Error_NullPriority"), ressource.GetString("Title_PO"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    FPS_PO.ActiveSheet.Cells(e.Row, e.Column).Value = PO.Lignes(index).Priorite
                    Me.ChargementEnCours = False

                    ' Leaving here means the rejected edit is never reported to listeners.
                    Return
                End If

            ElseIf (e.Column = SAVE_FPS_COL_PO_PN_COSTS) Then
                ' Cost edits only flag the line; no cost value is copied into the model here, and
                ' listeners learn of the change through FraisChanged below.
                Me.EtatsLignes(index) = Etat.Change

                'modifie le changement
                SetChangement(True)
            ElseIf (e.Column = SAVE_FPS_COL_PO_PN_CERTIFICATION) Then
                Me.EtatsLignes(index) = Etat.Change

                'modifie le changement
                SetChangement(True)
            ElseIf (e.Column = SAVE_FPS_COL_PO_PN_INCOTERM) Then
                If (PO.Lignes(index).IDIncoterm <> FPS_PO.ActiveSheet.Cells(e.Row, e.Column).Value) Then
                    Me.PO.Lignes(index).IDIncoterm = FPS_PO.ActiveSheet.Cells(e.Row, e.Column).Value
                    Me.EtatsLignes(index) = Etat.Change
                    'modifie le changement
                    SetChangement(True)
                End If
            ElseIf (e.Column = SAVE_FPS_COL_PO_PN_UNITPRICE) Then
                If (Me.PO.Lignes(index).PrixUnitaire <> Me.FPS_PO.ActiveSheet.Cells(e.Row, e.Column).Value) Then
                    Me.PO.Lignes(index).PrixUnitaire = Me.FPS_PO.ActiveSheet.Cells(e.Row, e.Column).Value
                    Me.EtatsLignes(index) = Etat.Change
                    'modifie le changement
                    SetChangement(True)
                    Me.CalculMontantTotalHT()
                End If
            ElseIf (e.Column = SAVE_FPS_COL_PO_PN_LEADTIME) Then
                ' Delais holds the lead time value multiplied by the unit cell, e.g. 3 with unit 7
                ' gives 21. That product is passed to PO.CalculDelais to refill the date column
                ' before the model is updated.
                If (Me.PO.Lignes(index).Delais <> Me.FPS_PO.ActiveSheet.Cells(e.Row, e.Column).Value * Me.FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_LEADTIMEUNIT).Value) Then
                    Me.FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_LEADTIMEDATE).Value = Me.PO.CalculDelais(Me.FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_LEADTIME).Value * Me.FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_LEADTIMEUNIT).Value)
                    Me.PO.Lignes(index).Delais = Me.FPS_PO.ActiveSheet.Cells(e.Row, e.Column).Value * Me.FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_LEADTIMEUNIT).Value
                    Me.EtatsLignes(index) = Etat.Change

                    'modifie le changement
                    SetChangement(True)

                End If
            ElseIf (e.Column = SAVE_FPS_COL_PO_PN_CURRENCY) Then
                ' The displayed currency is compared with Devise, but the line receives the ID
                ' read from the hidden currency ID column of the same row.
                If Me.PO.Lignes(index).Devise <> FPS_PO_Sheet1.Cells(e.Row, e.Column).Value Then
                    Me.PO.Lignes(index).IDDevise = FPS_PO_Sheet1.Cells(e.Row, SAVE_FPS_COL_PO_PN_IDCURRENCY).Value
                    Me.EtatsLignes(index) = Etat.Change

                    'modifie le changement
                    SetChangement(True)
                End If
            ElseIf (e.Column = SAVE_FPS_COL_PO_PN_LEADTIMEUNIT) Then
                ' Same computation as for the lead time column, triggered here by a change of
                ' unit: the product of unit and value is compared, stored and used to refill the
                ' date.
                If (Me.PO.Lignes(index).Delais <> Me.FPS_PO.ActiveSheet.Cells(e.Row, e.Column).Value * Me.FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_LEADTIME).Value) Then
                    Me.FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_LEADTIMEDATE).Value = Me.PO.CalculDelais(Me.FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_LEADTIME).Value * Me.FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_LEADTIMEUNIT).Value)
                    Me.PO.Lignes(index).Delais = Me.FPS_PO.ActiveSheet.Cells(e.Row, e.Column).Value * Me.FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_LEADTIME).Value
                    Me.EtatsLignes(index) = Etat.Change

                    'modifie le changement
                    SetChangement(True)
                End If
            ElseIf (e.Column = SAVE_FPS_COL_PO_PN_LEADTIMEDATE) Then
                'convertit le date pour avoir une difference en jours
                Dim DateDepart As Date = Me.PO.GetDateDepartCalculDelais()
                ' The date cell must hold a DateTime for DirectCast to succeed.
                Dim LeadTimeDate As DateTime = DirectCast(Me.FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_LEADTIMEDATE).Value, DateTime)
                ' Whole days from the PO start date to the chosen date, with times of day dropped:
                ' a start on the 1st and a choice on the 22nd of the same month gives 21.
                Dim CntSwap As Integer = CType(LeadTimeDate.Date.Subtract(DateDepart.Date).Days, Integer)

                ' Any exception thrown while refilling the lead time cells and the model is caught
                ' and ignored.
                Try

                    If Not Me.PO.Lignes(index).Delais = CntSwap Then
                        ' The day count is split back into a value and the unit returned by
                        ' getLeadTimeUnit, so that value times unit gives CntSwap again, as the
                        ' lead time branches above expect.
                        Me.FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_LEADTIME).Value = CntSwap / getLeadTimeUnit(CntSwap)
                        Me.FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_LEADTIMEUNIT).Value = getLeadTimeUnit(CntSwap)
                        Me.PO.Lignes(index).Delais = CntSwap
                        Me.EtatsLignes(index) = Etat.Change

                        'modifie le changement
                        SetChangement(True)
                    End If

                Catch ex As Exception

                End Try
            End If

            ' Characteristic columns form a block of FPS_COL_PO_PN_NBCHARACTERISTIC columns, and
            ' TabCaracteristiques is indexed by the offset inside that block.
            If Me.FPS_COL_PO_PN_NBCHARACTERISTIC > 0 AndAlso e.Column >= SAVE_FPS_COL_PO_PN_CHARACTERISTIC AndAlso e.Column < SAVE_FPS_COL_PO_PN_CHARACTERISTIC + FPS_COL_PO_PN_NBCHARACTERISTIC Then
                If Not PO.Lignes(index).Caracteristiques Is Nothing Then
                    'recherche la caracteristiques correspondante
                    Dim indexcharact As Integer = -1
                    For i As Integer = 0 To PO.Lignes(index).Caracteristiques.GetUpperBound(0)
                        If PO.Lignes(index).Caracteristiques(i).Caracteristique.IDCaracteristique = CType(TabCaracteristiques(e.Column - SAVE_FPS_COL_PO_PN_CHARACTERISTIC), CCharacteristic).IDCaracteristique Then
                            indexcharact = i
                            Exit For
                        End If
                    Next
                    ' The value is stored only when the characteristic was found on the line and
                    ' differs from the cell. A cell showing -1 while the model value is Nothing
                    ' counts as still empty, so it causes no change.
                    If Not indexcharact = -1 AndAlso Not (PO.Lignes(index).Caracteristiques(indexcharact).Valeur = Nothing AndAlso FPS_PO.ActiveSheet.Cells(e.Row, e.Column).Value = -1) AndAlso Not PO.Lignes(index).Caracteristiques(indexcharact).Valeur = FPS_PO.ActiveSheet.Cells(e.Row, e.Column).Value Then
                        PO.Lignes(index).Caracteristiques(indexcharact).Valeur = FPS_PO.ActiveSheet.Cells(e.Row, e.Column).Value
                        'met a l'etat modifié
                        Me.EtatsLignes(index) = Etat.Change

                        'modifie le changement
                        SetChangement(True)
                    End If
                End If
            End If

            ' Follow-up grid moves run with ModificationEnCours set, so a nested call cannot start
            ' them again; Finally clears the flag even after a failure.
            If Not Me.ModificationEnCours And Not Me.ChargementEnCours Then
                Me.ModificationEnCours = True
                Try
                    Select Case e.Column
                        Case SAVE_FPS_COL_PO_PN_QTY
                            If Not Qtemodif = 0 AndAlso Not IndexRefModif = -1 Then
                                ' The reference row's quantity gains Qtemodif while
                                ' ChargementEnCours is set, so a CellChanged raised by this write
                                ' passes both guards untouched. For example, +2 on a split row
                                ' raises a reference row of 8 to 10.
                                Me.ChargementEnCours = True
                                With FPS_PO.ActiveSheet.Cells.Item(IndexRefModif, SAVE_FPS_COL_PO_PN_QTY)
                                    .Value = .Value + Qtemodif
                                    CalculMontantTotalHT()
                                End With
                                Me.ChargementEnCours = False
                            End If
                        Case SAVE_FPS_COL_PO_PN_PRIORITY
                            ' Only a split row whose priority really changed is moved, using the
                            ' old priority saved earlier.
                            If LigneSplit(e.Row, FPS_PO.ActiveSheet) AndAlso Not Priorite = 0 Then
                                'on deplace la ligne
                                PermuterPriorite(Priorite, e.Row, FPS_PO.ActiveSheetIndex)
                            End If
                    End Select

                Catch ex As Exception
                    ' Clearing the flag after a failure keeps later edits from being ignored.
                    Me.ChargementEnCours = False
                Finally
                    Me.ModificationEnCours = False
                End Try
            End If
        End If

        If Not Me.ChargementEnCours Then
            If e.Column = SAVE_FPS_COL_PO_PN_COSTS Then
                Dim index1 As Integer = 0
                Dim index2 As Integer = 0
                'fait un swap sur la grid pour permettre une bonne modif du commentaire :(
                index1 = e.Row
                ' index2 counts consecutive split rows from the edited row upward, giving its
                ' position under the reference row. Rows 7 and 6 split with row 5 not split gives
                ' 2; a row that is not split gives 0.
                If LigneSplit(e.Row, FPS_PO.ActiveSheet) Then
                    While LigneSplit(index1, FPS_PO.ActiveSheet)
                        index2 += 1
                        index1 -= 1
                    End While
                End If

                ' Listeners receive the vendor ID, the line index and the split position, not the
                ' cost value itself.
                RaiseEvent FraisChanged(FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_IDVENDOR).Value, FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_INDEX).Value, index2)
            ElseIf e.Column = SAVE_FPS_COL_PO_PN_CERTIFICATION Then
                Dim index1 As Integer = 0
                Dim index2 As Integer = 0
                'fait un swap sur la grid pour permettre une bonne modif du commentaire :(
                index1 = e.Row
                If LigneSplit(e.Row, FPS_PO.ActiveSheet) Then
                    While LigneSplit(index1, FPS_PO.ActiveSheet)
                        index2 += 1
                        index1 -= 1
                    End While
                End If
                ' Same payload as for costs, sent for certification edits.
                RaiseEvent CertificationsChanged(FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_IDVENDOR).Value, FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_INDEX).Value, index2)
            End If

            'remet a l'état modifié une ligne pour laquelle un commentaire a été modifié
            If e.Column <> SAVE_FPS_COL_PO_PN_INDEX AndAlso e.Column <> SAVE_FPS_COL_PO_PN_SELECTION AndAlso e.Column <> SAVE_FPS_COL_PO_PN_STOCKUOM AndAlso e.Column <> SAVE_FPS_COL_PO_PN_CONVUOMREF _
            AndAlso e.Column <> SAVE_FPS_COL_PO_PN_DIVUOM AndAlso e.Column <> SAVE_FPS_COL_PO_PN_STORERECE AndAlso FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_IDCOND).Value <> 0 Then  'si le commentaire existe
                ' Nothing is raised for the listed excluded columns or when the IDCOND cell is 0;
                ' otherwise the split position is counted as for costs.
                Dim index1 As Integer = 0
                Dim index2 As Integer = 0
                'fait un swap sur la grid pour permettre une bonne modif du commentaire :(
                index1 = e.Row
                If Me.LigneSplit(e.Row, FPS_PO.ActiveSheet) Then
                    While Me.LigneSplit(index1, FPS_PO.ActiveSheet)
                        index2 += 1
                        index1 -= 1
                    End While
                End If

                ' For a characteristic column the characteristic ID and the changed cell's value
                ' are sent. Other columns send the corrected column.
                If e.Column >= SAVE_FPS_COL_PO_PN_CHARACTERISTIC AndAlso e.Column < SAVE_FPS_COL_PO_PN_CHARACTERISTIC + FPS_COL_PO_PN_NBCHARACTERISTIC Then
                    RaiseEvent CellChanged(FPS_PO.ActiveSheetIndex, FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_IDVENDOR).Value, FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_INDEX).Value, index2, CType(TabCaracteristiques(e.Column - SAVE_FPS_COL_PO_PN_CHARACTERISTIC), CCharacteristic).IDCaracteristique, FPS_PO.ActiveSheet.Cells(e.Row, e.Column).Value, True)
                Else
                    ' The final Boolean tells listeners whether the fifth argument is a
                    ' characteristic ID (True) or a corrected column (False).
                    RaiseEvent CellChanged(FPS_PO.ActiveSheetIndex, FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_IDVENDOR).Value, FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_INDEX).Value, index2, ColCorrige, FPS_PO.ActiveSheet.Cells(e.Row, e.Column).Value, False)
                End If
            End If

        End If

    End Sub
    ''' <summary>
    ''' A double click on a data cell opens the same view as the context menu item, but only when
    ''' that item is enabled and the active sheet is not sheet index 1.
    ''' </summary>
    Private Sub FPS_PO_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_PO.CellDoubleClick

        If e.ColumnHeader = False And e.RowHeader = False Then
            If Not FPS_PO.ActiveSheetIndex = 1 Then
                If CTXMNU_PO_VIEW_INFOS.Enabled Then
                    Me.CTXMNU_PO_VIEW_INFOS_Click(sender, New System.EventArgs)
                End If
            End If
        End If
    End Sub

#End Region


End Class
