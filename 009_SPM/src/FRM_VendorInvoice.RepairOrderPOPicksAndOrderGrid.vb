' Merges order lines into the vendor invoice being edited and keeps the orders grid and the
' invoice grid in step. Two picker-closing callbacks, one for repair orders and one for purchase
' orders, skip orders already in the orders grid and fetch each new order's invoice lines from
' webVendorInvoice. They append those lines to Facture.Lignes and show them through AfficheLignes,
' placing a line right after existing rows with the same IDPN, or else after the last row. Each
' invoice grid row stores in SAVE_FPS_COL_INVOICE_INDEX the index of its entry in Facture.Lignes,
' which the ranking and removal code read back. Removing an order hands its invoice rows to the
' invoice remove handler and drops the order rows only if that handler set Suppression.
Imports TalvoVia.Constantes
Imports SPM_Core.Module1
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.CalcEngine
Imports System.Math
Imports System.Collections.Generic
Imports TalvoVia.DTS_rep_ListeRepairOrder

Partial Public Class FRM_VendorInvoice
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument
#Region "Declaration"

#End Region

#Region "Form_Events"
    ''' <summary>
    ''' Gestion des entrées des repair orders
    ''' </summary>
    Private Sub frm_liste_RO_Closing(ByVal r As List(Of TBL_REP_CMDFOURRow))

        'On récupère toutes les lignes TBL_REP_CMDFOURRow différentes 
        Dim RowsToAdd As New List(Of TBL_REP_CMDFOURRow) 'lignes à ajouter 
        ' Only the orders grid is checked, so an IDCMDFOUR that appears twice in r is added twice.
        ' Column 3 is where this method itself stores IDCMDFOUR for each loaded repair order.
        For i As Integer = 0 To r.Count - 1 'on boucle sur les lignes de commande sélectionnées
            Dim RereadRows As Boolean = False 'boolean pour savoir si on relit 
            'la ligne à ajouter est-elle déjà dans le tableau 
            For j As Integer = 0 To FPS_ORDERS_Sheet1.RowCount - 1
                If r(i).IDCMDFOUR = FPS_ORDERS_Sheet1.Cells(j, 3).Value Then
                    RereadRows = True
                    Exit For
                End If
            Next
            If Not RereadRows Then
                RowsToAdd.Add(r(i))

            End If
        Next

        'on charge les lignes sélectionnées
        'Ajout des lignes de facture
        If RowsToAdd.Count > 0 Then
            ' Each kept order is processed on its own: a failure fetching or merging its lines
            ' shows the error and moves on to the next order.
            For i As Integer = 0 To RowsToAdd.Count - 1 'lignes sélectionnées
                Try
                    'récupération des lignes de commande
                    Dim newLignes As TalvoVia.CLigneInvoice() = webVendorInvoice.getInfosLignesRO(RowsToAdd(i).IDCMDFOUR)
                    If Not newLignes Is Nothing Then
                        For Each l As TalvoVia.CLigneInvoice In newLignes
                            ' Every incoming line is flagged with m_SelectionCreditNote before it
                            ' is merged.
                            l.m_SelectionCreditNote = True
                        Next

                        'n'Y A-T-IL PAS DEJA DES LIGNES DE FACTURES?
                        If Not Facture.Lignes Is Nothing Then
                            'triage des lignes pour savoir lesquelles sont ajoutés
                            For j As Integer = 0 To newLignes.GetUpperBound(0) 'lignes à insérer à la position rang
                                ' FindGroupe records whether line j found an existing row with the
                                ' same IDPN. Lines left without one are marked -1 and appended at
                                ' the end in the second pass.
                                Dim FindGroupe As Boolean = False
                                ' Rows are scanned top-down, so the first non-group row carrying
                                ' the same IDPN decides the placement. Group rows are skipped.
                                For k As Integer = 0 To FPS_INVOICE_Sheet1.RowCount - 1 'on insère la ligne à la position rang
                                    If LigneGroupe(k, FPS_INVOICE_Sheet1) Then
                                        'ok
                                    Else
                                        ' On a match, k is moved past the matched row. For a split
                                        ' row it walks forward while rows are split or until the
                                        ' end of the sheet; otherwise it steps one row. Either
                                        ' way, k - 1 is the last row of that run.
                                        If FPS_INVOICE_Sheet1.Cells(k, SAVE_FPS_COL_INVOICE_IDPN).Value = newLignes(j).IDPN Then
                                            'une ligne existe avec ce même pn, on insère au dessus d’elle
                                            If LigneSplit(k, FPS_INVOICE_Sheet1) Then
                                                'on se moove jusqu’à la fin de la ligne splittée
                                                Do While k <> FPS_INVOICE_Sheet1.RowCount AndAlso LigneSplit(k, FPS_INVOICE_Sheet1)
                                                    k += 1
                                                Loop
                                            Else
                                                k += 1
                                            End If

                                            ' Example: matched split rows at indices 4, 5 and 6
                                            ' leave k at 7, so the rank comes from the line behind
                                            ' row 6. If that line has Rang 3, the new line gets
                                            ' Rang 4. The cell value is an index into
                                            ' Facture.Lignes, not a rank.
                                            newLignes(j).Rang = Facture.Lignes(FPS_INVOICE_Sheet1.Cells(k - 1, SAVE_FPS_COL_INVOICE_INDEX).Value).Rang + 1 'car rang commence à 1 et aussi nouvelle ligne 
                                            ' The array grows by one slot per inserted line, so
                                            ' the newest line always sits at GetUpperBound, and
                                            ' that index is what AfficheLignes is given.
                                            ReDim Preserve Facture.Lignes(Facture.Lignes.GetUpperBound(0) + 1)
                                            Facture.Lignes(Facture.Lignes.GetUpperBound(0)) = newLignes(j)
                                            Dim indiceaAfficher As Integer = Facture.Lignes.GetUpperBound(0)
                                            ' ChargementEnCours is raised only around the display
                                            ' call and cleared right after it.
                                            ChargementEnCours = True
                                            AfficheLignes(True, indiceaAfficher, Nothing)
                                            ChargementEnCours = False
                                            FindGroupe = True
                                            CalculPrixTotal(0, 0)
                                            Exit For
                                        End If
                                    End If
                                    ' Runs once for every scanned row that is not a match, group
                                    ' rows included, so the total is recomputed repeatedly during
                                    ' the scan as well as after an insertion.
                                    CalculPrixTotal(0, 0)
                                Next

                                If Not FindGroupe Then
                                    ' -1 is the marker the second pass looks for. A line that was
                                    ' placed keeps its computed rank and is skipped there.
                                    newLignes(j).Rang = -1
                                End If
                            Next

                            'traitement des lignes restantes ( rang = -1 )
                            Dim rang As Integer
                            'recherche du dernier rang + 1 référencé 
                            If FPS_INVOICE_Sheet1.RowCount - 1 = -1 Then
                                ' With an empty invoice grid, ranks start at 1.
                                rang = 1
                            Else
                                ' Otherwise the next rank follows the line behind the last grid
                                ' row. For example, if that line has Rang 5, three unmatched lines
                                ' get 6, 7 and 8 in array order.
                                rang = Facture.Lignes(FPS_INVOICE_Sheet1.Cells(FPS_INVOICE_Sheet1.RowCount - 1, SAVE_FPS_COL_INVOICE_INDEX).Value).Rang + 1
                            End If

                            For j As Integer = 0 To newLignes.GetUpperBound(0)
                                If newLignes(j).Rang = -1 Then
                                    newLignes(j).Rang = rang
                                    rang += 1

                                    'insertion à la fin
                                    ReDim Preserve Facture.Lignes(Facture.Lignes.GetUpperBound(0) + 1)
                                    Facture.Lignes(Facture.Lignes.GetUpperBound(0)) = newLignes(j)
                                    Dim indiceaAfficher As Integer = Facture.Lignes.GetUpperBound(0)
                                    ChargementEnCours = True
                                    AfficheLignes(True, indiceaAfficher, Nothing)
                                    ChargementEnCours = False
                                End If
                            Next
                        Else
                            ' With no lines yet, the fetched array becomes Facture.Lignes as it
                            ' is, keeping the ranks it arrived with, and the lines are shown from
                            ' index 0.
                            ReDim Facture.Lignes(newLignes.GetUpperBound(0))
                            newLignes.CopyTo(Facture.Lignes, 0)
                            newLignes = Nothing
                            'ajout des lignes
                            Dim indiceaAfficher As Integer = 0
                            ChargementEnCours = True
                            AfficheLignes(True, indiceaAfficher, Nothing)
                            ChargementEnCours = False
                        End If
                    End If

                Catch ex As Exception
                    Dim err As New FRM_Erreur(ressource.GetString("Error_GettingPOInfo"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_VendorInvoice"), FRM_Erreur.MessageErreurIcone.Error)
                    err.ShowDialog()
                    err.Dispose()
                    ' Continue For skips the order-row block below. A repair order whose lines
                    ' failed to load is therefore not listed, and is not treated as a duplicate on
                    ' the next pick.
                    Continue For
                End Try
                'ajout des lignes order
                FPS_ORDERS_Sheet1.RowCount += 1
                ' The new order row stores 0 in the IDORDER column and the repair order's
                ' IDCMDFOUR in column 3, the column checked for duplicates at the top of this
                ' method. The client PO cell stays empty when REFREPAIRSHOP is null.
                FPS_ORDERS_Sheet1.Cells(FPS_ORDERS_Sheet1.RowCount - 1, FPS_COL_CUSTOMERINVOICE_ORDER_IDORDER).Value = 0 'IDORDER
                FPS_ORDERS_Sheet1.Cells(FPS_ORDERS_Sheet1.RowCount - 1, FPS_COL_CUSTOMERINVOICE_ORDER_NUMBER).Value = RowsToAdd(i).NUMDOC 'ORDER NUMBER
                If Not RowsToAdd(i).IsREFREPAIRSHOPNull Then
                    FPS_ORDERS_Sheet1.Cells(FPS_ORDERS_Sheet1.RowCount - 1, FPS_COL_CUSTOMERINVOICE_ORDER_CLIENTPO).Value = RowsToAdd(i).REFREPAIRSHOP 'CLIENTPO
                End If
                FPS_ORDERS_Sheet1.Cells(FPS_ORDERS_Sheet1.RowCount - 1, 3).Value = RowsToAdd(i).IDCMDFOUR 'IDORDER
            Next
        End If
    End Sub

#Region "Ligne Context Menu"
    Private Sub CTXMNU_ORDER_REMOVE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_ORDER_REMOVE.Click
        ' The invoice selection is cleared first, so that only rows belonging to the chosen orders
        ' are selected when the invoice remove handler runs.
        FPS_INVOICE_Sheet1.ClearSelection()
        Dim selectedRows As New ArrayList
        ' Each selection is a block of rows, and every row index inside each block is collected.
        For i As Integer = 0 To FPS_ORDERS_Sheet1.GetSelections.Length - 1
            For j As Integer = FPS_ORDERS_Sheet1.GetSelection(i).Row To FPS_ORDERS_Sheet1.GetSelection(i).Row + FPS_ORDERS_Sheet1.GetSelection(i).RowCount - 1
                selectedRows.Add(j)
            Next
        Next

        If selectedRows.Count > 0 Then

            For w As Integer = 0 To FPS_INVOICE_Sheet1.RowCount - 1
                'delete
                If LigneGroupe(w, FPS_INVOICE_Sheet1) = False Then
                    For x As Integer = 0 To selectedRows.Count - 1
                        ' The invoice row's SAVE_FPS_COL_INVOICE_INDEX cell points into
                        ' Facture.Lignes. The row is selected when that line's IDCommande equals
                        ' the order row's IDORDER cell; AddSelection with -1 for the columns
                        ' selects the whole row.
                        If Facture.Lignes(FPS_INVOICE_Sheet1.Cells(w, SAVE_FPS_COL_INVOICE_INDEX).Value).IDCommande = FPS_ORDERS_Sheet1.Cells(selectedRows(x), FPS_COL_VENDORINVOICE_ORDER_IDORDER).Value Then
                            FPS_INVOICE_Sheet1.AddSelection(w, -1, 1, -1)
                        End If
                    Next
                End If
            Next
            ' Removal of the selected invoice rows is delegated to the invoice remove handler, and
            ' Suppression is read after it returns.
            CTXMNU_INVOICE_REMOVE_Click(sender, e)

            ' Order rows are dropped only when Suppression was set, and the flag is reset to False
            ' afterwards so the next removal starts clear.
            If Suppression = True Then
                ' Rows are removed from the last index of the sorted list to the first, so lower
                ' indices don't shift.
                selectedRows.Sort()
                For i As Integer = selectedRows.Count - 1 To 0 Step -1
                    FPS_ORDERS_Sheet1.RemoveRows(selectedRows(i), 1)
                Next
                Suppression = False
            End If

            ' With the selected orders gone, View and Remove are disabled until a new selection
            ' enables them again.
            If CTXMNU_ORDER_VIEW.Visible Then CTXMNU_ORDER_VIEW.Enabled = False
            If CTXMNU_ORDER_REMOVE.Visible Then CTXMNU_ORDER_REMOVE.Enabled = False
        End If

    End Sub
#End Region
#End Region

#Region "Liste des PO"
    ''' <summary>
    ''' Handles the purchase-order picker closing, with the same duplicate filter and line merge as
    ''' for repair orders, keyed on the first element of each selected item.
    ''' </summary>
    Private Sub FRM_LISTE_PO_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs)

        ' GetSelectedID may return Nothing, in which case nothing is added. The sender must be an
        ' FRM_Liste, or the cast throws.
        Dim RowsSelected As System.Collections.ArrayList = CType(sender, FRM_Liste).GetSelectedID
        If Not RowsSelected Is Nothing Then 'récupération rang et numLigne (si doublon dans frm_liste, pas de doublon possible ici)

            'on essaye d'ajouter les lignes sur d'autres Rang déjà présents
            
            Dim RowsToAdd As New ArrayList
            For i As Integer = 0 To RowsSelected.Count - 1
                Dim RereadRows As Boolean = False 'boolean pour savoir si on relit 
                For j As Integer = 0 To FPS_ORDERS_Sheet1.RowCount - 1
                    ' The check is made against FPS_COL_VENDORINVOICE_ORDER_IDORDER. Like the
                    ' repair-order filter, it does not catch the same ID selected twice.
                    If RowsSelected(i)(0) = FPS_ORDERS_Sheet1.Cells(j, FPS_COL_VENDORINVOICE_ORDER_IDORDER).Value Then
                        RereadRows = True
                        Exit For
                    End If
                Next
                If Not RereadRows Then
                    RowsToAdd.Add(RowsSelected(i))

                End If
            Next
            
            'Ajout des lignes de facture
            If RowsToAdd.Count > 0 Then
                For i As Integer = 0 To RowsToAdd.Count - 1 'lignes sélectionnées
                    Try
                        ' Fetches one order's invoice lines using "VENDORINVOICE_PN" and the
                        ' current user's ID. A Nothing result adds no lines.
                        Dim newLignes As TalvoVia.CLigneInvoice() = webVendorInvoice.getInfosLignesCmd(RowsToAdd(i)(0), "VENDORINVOICE_PN", User.IDUser)
                        If Not newLignes Is Nothing Then
                            For Each l As TalvoVia.CLigneInvoice In newLignes
                                l.m_SelectionCreditNote = True
                            Next

                            'n'Y A-T-IL PAS DEJA DES LIGNES DE FACTURES?
                            If Not Facture.Lignes Is Nothing Then
                                'triage des lignes pour savoir lesquelles sont ajoutés
                                For j As Integer = 0 To newLignes.GetUpperBound(0) 'lignes à insérer à la position rang
                                    Dim FindGroupe As Boolean = False
                                    For k As Integer = 0 To FPS_INVOICE_Sheet1.RowCount - 1 'on insère la ligne à la position rang
                                        If LigneGroupe(k, FPS_INVOICE_Sheet1) Then
                                            'ok
                                        Else
                                            ' Placement follows the repair-order rules: a matched
                                            ' line goes after the last row of the matching IDPN
                                            ' run, with that row's line rank plus 1; otherwise it
                                            ' gets rank -1 for the second pass.
                                            If FPS_INVOICE_Sheet1.Cells(k, SAVE_FPS_COL_INVOICE_IDPN).Value = newLignes(j).IDPN Then
                                                'une ligne existe avec ce même pn, on insère au dessus d’elle
                                                If LigneSplit(k, FPS_INVOICE_Sheet1) Then
                                                    'on se moove jusqu’à la fin de la ligne splittée
                                                    Do While k <> FPS_INVOICE_Sheet1.RowCount AndAlso LigneSplit(k, FPS_INVOICE_Sheet1)
                                                        k += 1
                                                    Loop
                                                Else
                                                    k += 1
                                                End If

                                                newLignes(j).Rang = Facture.Lignes(FPS_INVOICE_Sheet1.Cells(k - 1, SAVE_FPS_COL_INVOICE_INDEX).Value).Rang + 1 'car rang commence à 1 et aussi nouvelle ligne 
                                                ReDim Preserve Facture.Lignes(Facture.Lignes.GetUpperBound(0) + 1)
                                                Facture.Lignes(Facture.Lignes.GetUpperBound(0)) = newLignes(j)
                                                Dim indiceaAfficher As Integer = Facture.Lignes.GetUpperBound(0)
                                                ChargementEnCours = True
                                                AfficheLignes(True, indiceaAfficher, Nothing)
                                                ChargementEnCours = False
                                                FindGroupe = True
                                                Exit For
                                            End If
                                        End If
                                    Next

                                    If Not FindGroupe Then
                                        newLignes(j).Rang = -1
                                    End If
                                Next

                                'traitement des lignes restantes ( rang = -1 )
                                Dim rang As Integer
                                'recherche du dernier rang + 1 référencé 
                                If FPS_INVOICE_Sheet1.RowCount - 1 = -1 Then
                                    rang = 1
                                Else
                                    ' Same tail ranking as for repair orders: the rank after the
                                    ' line behind the last grid row, or 1 for an empty grid.
                                    rang = Facture.Lignes(FPS_INVOICE_Sheet1.Cells(FPS_INVOICE_Sheet1.RowCount - 1, SAVE_FPS_COL_INVOICE_INDEX).Value).Rang + 1
                                End If


                                For j As Integer = 0 To newLignes.GetUpperBound(0)
                                    If newLignes(j).Rang = -1 Then
                                        newLignes(j).Rang = rang
                                        rang += 1

                                        'insertion à la fin
                                        ReDim Preserve Facture.Lignes(Facture.Lignes.GetUpperBound(0) + 1)
                                        Facture.Lignes(Facture.Lignes.GetUpperBound(0)) = newLignes(j)
                                        Dim indiceaAfficher As Integer = Facture.Lignes.GetUpperBound(0)
                                        ChargementEnCours = True
                                        AfficheLignes(True, indiceaAfficher, Nothing)
                                        ChargementEnCours = False
                                    End If
                                Next
                            Else
                                ' With no lines yet, the fetched array becomes Facture.Lignes with
                                ' its ranks unchanged.
                                ReDim Facture.Lignes(newLignes.GetUpperBound(0))
                                newLignes.CopyTo(Facture.Lignes, 0)
                                newLignes = Nothing
                                'ajout des lignes
                                Dim indiceaAfficher As Integer = 0
                                ChargementEnCours = True
                                AfficheLignes(True, indiceaAfficher, Nothing)
                                ChargementEnCours = False
                            End If
                        End If
                    Catch ex As Exception
                        ' A failure is reported and the loop moves on to the next order, leaving
                        ' lines already merged for earlier orders in place.
                        Dim err As New FRM_Erreur(ressource.GetString("Error_GettingPOInfo"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_VendorInvoice"), FRM_Erreur.MessageErreurIcone.Error)
                        err.ShowDialog()
                        err.Dispose()
                    End Try

                Next
            End If
        End If

    End Sub
#End Region

#Region "Order"
    ''' <summary>
    ''' Right-clicking a row header, a column header or the corner selects the clicked row alone
    ''' when it is not already selected, and always does so for the corner, so the context menu acts
    ''' on that row.
    ''' </summary>
    Private Sub FPS_ORDERS_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_ORDERS.CellClick
        If e.ColumnHeader Or e.RowHeader Then
            If e.Button = System.Windows.Forms.MouseButtons.Right Then
                ' Or does not short-circuit, so both conditions are evaluated. IsSelected with
                ' column -1 tests the whole row.
                If FPS_ORDERS_Sheet1.IsSelected(e.Row, -1) = False Or (e.ColumnHeader = True And e.RowHeader = True) Then
                    FPS_ORDERS_Sheet1.ClearSelection()
                    FPS_ORDERS_Sheet1.ActiveRowIndex = e.Row
                    FPS_ORDERS_Sheet1.AddSelection(e.Row, -1, 1, -1)
                    ' The selection handler is called directly with the first selection so the
                    ' menu items are refreshed.
                    FPS_ORDERS_SelectionChanged(sender, New FarPoint.Win.Spread.SelectionChangedEventArgs(e.View, FPS_ORDERS_Sheet1.GetSelection(0)))
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' nSelectedRows sums the row counts of every selection block. View is enabled whenever it is
    ''' visible, whatever the count; Remove is disabled in Creer mode and enabled in every other
    ''' mode.
    ''' </summary>
    Private Sub FPS_ORDERS_SelectionChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles FPS_ORDERS.SelectionChanged
        Dim nSelectedRows As Integer = 0
        For i As Integer = 0 To FPS_ORDERS_Sheet1.GetSelections.GetUpperBound(0)
            nSelectedRows += FPS_ORDERS_Sheet1.GetSelections()(i).RowCount
        Next
        Select Case Me.ModeOuverture
            Case SPM_Core.Module1.ModeOuverture.Creer
                If nSelectedRows = 1 Then
                    If CTXMNU_ORDER_VIEW.Visible Then CTXMNU_ORDER_VIEW.Enabled = True
                Else
                    If CTXMNU_ORDER_VIEW.Visible Then CTXMNU_ORDER_VIEW.Enabled = True
                End If
                If CTXMNU_ORDER_REMOVE.Visible Then CTXMNU_ORDER_REMOVE.Enabled = False
            Case Else
                If nSelectedRows = 1 Then
                    If CTXMNU_ORDER_VIEW.Visible Then CTXMNU_ORDER_VIEW.Enabled = True
                Else
                    If CTXMNU_ORDER_VIEW.Visible Then CTXMNU_ORDER_VIEW.Enabled = True
                End If
                If CTXMNU_ORDER_REMOVE.Visible Then CTXMNU_ORDER_REMOVE.Enabled = True
        End Select
    End Sub

#End Region

#Region "Facture"
    ''' <summary>
    ''' Cancelling every header sort keeps the invoice grid in the order the lines were displayed.
    ''' The ranking depends on that order: the last grid row gives the tail rank, and split rows are
    ''' read as adjacent.
    ''' </summary>
    Private Sub FPS_INVOICE_AutoSortingColumn(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AutoSortingColumnEventArgs) Handles FPS_INVOICE.AutoSortingColumn
        e.Cancel = True
    End Sub


#End Region
End Class
