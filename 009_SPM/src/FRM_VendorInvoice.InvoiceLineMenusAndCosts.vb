' Handles the vendor invoice's product-line grid (row buttons and the view, remove and duplicate
' context menus) and its global costs grid (add, remove, edit, allocate over lines, remove
' allocation). Each grid row maps to the model through a hidden INDEX cell, which is its position
' in Facture.Lignes or Facture.Frais, and each edit flags that position in EtatsLignes or
' EtatsFrais and sets Changement. ChargementEnCours is held true around edits made by code so that
' the CellChanged handler ignores them. Child windows open non-modally, are tracked in
' FenetresEnfants, and hand back their results through Closing handlers (FRM_Cost_Closing,
' FRM_LISTE_COSTS_Closing), after which totals are refreshed with CalculMontantTotalHT.
Imports System.Data.SqlClient

Imports uiWizard
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports DRADEREX.Document
Imports DRADEREX.DBTools
Imports DRADEREX.GridTools
Imports DRADEREX.TextTool
Imports TalvoVia.CAPIServer

Partial Public Class FRM_VendorInvoice
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument

#Region "Accés en lecture seule aux champs"

#End Region

#Region "Evènements"
#Region "Spread"
#Region "Lignes produit"
    ''' <summary>
    ''' Cet événement permet de détecter lorsque l'utilisateur clique sur une case d'une cellule de type FpButton (boutons "..." dans la liste des produits facturés).
    ''' </summary>
    ''' <param name="sender">Objet à l'origine de l'événement.</param>
    ''' <param name="e">Paramètre de l'événement.</param>
    ''' <remarks>Lorsque l'utilisateur clique sur un bouton, la procédure déterminera s'il doit ouvrir la fenêtre de gestion des frais ou celle de gestion de la certification.</remarks>
    Private Sub FPS_INVOICE_ButtonClicked(ByVal sender As Object, ByVal e As EditorNotifyEventArgs) Handles FPS_INVOICE.ButtonClicked
        ' A checkbox click in the grid only updates the row selection; button clicks are handled
        ' below by column.
        If TypeOf (e.EditingControl) Is FarPoint.Win.FpCheckBox Then
            ' SELECTION D'UNE LIGNE
            updateSelectionClick(sender, e)
        End If

        If TypeOf (e.EditingControl) Is FarPoint.Win.FpButton Then
            ' UN BOUTON EST PRESSE
            Select Case e.Column
                ' The row's INDEX cell gives the position in Facture.Lignes. The cost form
                ' receives that line's currency ID, the currency found from the row's currency
                ' cell through ComboSpreadCurrency.SearchValue, and the invoice exchange rate.
                Case SAVE_FPS_COL_INVOICE_COSTS_BUTTON
                    ' Click sur le bouton pour afficher la gestion des frais
                    Dim FRM_F As FRM_Cost = New FRM_Cost(Facture.Lignes(FPS_INVOICE.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_INVOICE_INDEX).Value).IDDevise, ComboSpreadCurrency.SearchValue(FPS_INVOICE.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_INVOICE_CURRENCY).Value), TauxChange)
                    FRM_F.FenetreParent = Me
                    FRM_F.MdiParent = Me.MdiParent
                    ' The row and sheet indexes are stored on the child because the form is
                    ' non-modal. FRM_Cost_Closing uses them to write back to the original cell
                    ' even if the active row has changed since.
                    FRM_F.GetSetIndexLigne = e.Row
                    FRM_F.GetSetIndexSheetView = FPS_INVOICE.ActiveSheetIndex
                    FRM_F.Mode = ModeOuverture
                    ' Existing costs are passed only when the line already has some; otherwise the
                    ' cost form starts with none.
                    If Facture.Lignes(FPS_INVOICE.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_INVOICE_INDEX).Value).Frais IsNot Nothing Then
                        FRM_F.GetSetFrais = Facture.Lignes(FPS_INVOICE.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_INVOICE_INDEX).Value).Frais
                    End If
                    ' The Closing handler is attached before opening so the result is captured
                    ' whenever the child closes.
                    AddHandler FRM_F.Closing, AddressOf FRM_Cost_Closing
                    ' Only a form that actually opened is tracked as a child window.
                    If FRM_F.open Then
                        FenetresEnfants.Add(FRM_F)
                    End If
                Case SAVE_FPS_COL_INVOICE_CERTIFICATION_BUTTON
                    Dim CertifAppliquee As TalvoVia.CCert = Facture.Lignes(FPS_INVOICE.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_INVOICE_INDEX).Value).Certif
                    ' Lines without a certification ignore the button.
                    If CertifAppliquee Is Nothing Then Exit Sub
                    ' The certification is shown modally in consultation mode and disposed right
                    ' after, since a form shown with ShowDialog is not disposed on close.
                    Dim frm_cert As New frm_certifs(CertifAppliquee, SPM_Core.Module1.ModeOuverture.ModeConsultation, True)
                    frm_cert.ShowDialog()
                    frm_cert.Dispose()
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Fonction permettant de gérer la fermeture de la fenêtre de gestion des frais. Elle place les différentes informations dans leurs cellule respective de la liste produit de la facture.
    ''' </summary>
    ''' <param name="sender">Objet à l'origine de l'événement (FRM_Cost).</param>
    ''' <param name="e">Paramètre de l'événement.</param>
    ''' <remarks>Aucun traitement n'est effectué si l'utlisateur a fermé la fenêtre autrement qu'avec le boutons "OK".</remarks>
    Private Sub FRM_Cost_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim FenEnfant As FRM_Cost = CType(sender, FRM_Cost)
        ' Only a Yes result is applied; any other way of closing leaves the grid and the model
        ' untouched.
        If FenEnfant.DialogResult = Windows.Forms.DialogResult.Yes Then
            ' Order of updates: the displayed cost total, then the line's cost array in the model,
            ' then the line's state as changed, then the invoice dirty flag.
            FPS_INVOICE.Sheets(FenEnfant.GetSetIndexSheetView).Cells(FenEnfant.GetSetIndexLigne, SAVE_FPS_COL_INVOICE_COSTS).Value = FenEnfant.GetTotalFrais
            Facture.Lignes(FPS_INVOICE.Sheets(FenEnfant.GetSetIndexSheetView).Cells(FenEnfant.GetSetIndexLigne, SAVE_FPS_COL_INVOICE_INDEX).Value).Frais = FenEnfant.GetSetFrais
            EtatsLignes(FPS_INVOICE.Sheets(FenEnfant.GetSetIndexSheetView).Cells(FenEnfant.GetSetIndexLigne, SAVE_FPS_COL_INVOICE_INDEX).Value) = etat.Change
            Changement = True
        End If
    End Sub

    ''' <summary>
    ''' Déclenche le click du menu "Visualiser" lié à la liste produit dans la feuille de facture.
    ''' </summary>
    ''' <param name="sender">Objet à l'origine de l'événement.</param>
    ''' <param name="e">Paramètre de l'événement.</param>
    Private Sub CTXMNU_INVOICE_VIEW_PN_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_INVOICE_VIEW_PN.Click
        Dim FRM_PN As New FRM_PN
        ' The part ID comes from the active row's IDPN cell, and the part form opens read-only in
        ' consultation mode.
        FRM_PN.IDPN = FPS_INVOICE.ActiveSheet.Cells(FPS_INVOICE.ActiveSheet.ActiveRowIndex, SAVE_FPS_COL_INVOICE_IDPN).Value
        FRM_PN.Mode = SPM_Core.Module1.ModeOuverture.ModeConsultation
        FRM_PN.MdiParent = Me.MdiParent
        FRM_PN.FenetreParent = Me
        If FRM_PN.open Then
            FenetresEnfants.Add(FRM_PN)
        End If
    End Sub
    ''' <summary>
    ''' Déclenche le click du menu "Supprimer" lié à la liste produit dans la feuille de facture, permettant de supprimer des lignes à la facture.
    ''' </summary>
    ''' <param name="sender">Objet à l'origine de l'événement.</param>
    ''' <param name="e">Paramètre de l'événement.</param>
    Private Sub CTXMNU_INVOICE_REMOVE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_INVOICE_REMOVE.Click
        ' Suppression des lignes sélectionnées
        ChargementEnCours = True
        ' ChargementEnCours stays true during removal so the grid edits made by RemovePNFacture
        ' are not taken for user changes.
        RemovePNFacture(FPS_INVOICE.ActiveSheet, True)
        ChargementEnCours = False
    End Sub

    ''' <summary>
    ''' Déclenche le click du menu "Dupliquer" lié à la liste produit dans la feuille de facture, permettant de créer un exemplaire de la ligne choisie par l'utilisateur.
    ''' </summary>
    ''' <param name="sender">Objet à l'origine de l'événement.</param>
    ''' <param name="e">Paramètre de l'événement.</param>
    Private Sub CTXMNU_INVOICE_DUPLICATE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_INVOICE_DUPLICATE.Click
        'Duplication d'une ligne facture
        ChargementEnCours = True
        ReDim Preserve Facture.Lignes(Facture.Lignes.GetUpperBound(0) + 1)
        Dim ligneDestination As Integer = Facture.Lignes.GetUpperBound(0)
        ' The source is read from the active row's INDEX cell, not from the row number, because
        ' grid rows and model positions are not the same thing.
        Dim ligneSource As Integer = FPS_INVOICE_Sheet1.Cells(FPS_INVOICE_Sheet1.ActiveRowIndex, SAVE_FPS_COL_INVOICE_INDEX).Value
        Facture.Lignes(ligneDestination) = New TalvoVia.CLigneInvoice()
        With Facture.Lignes(ligneDestination)
            .BN = Facture.Lignes(ligneSource).BN
            ' The certification goes through Copy only when one exists, so a line without a
            ' certification gives a copy without one.
            If Facture.Lignes(ligneSource).Certif IsNot Nothing Then .Certif = Facture.Lignes(ligneSource).Certif.Copy
            .Condition = Facture.Lignes(ligneSource).Condition
            .DateFab = Facture.Lignes(ligneSource).DateFab
            .DatePeremption = Facture.Lignes(ligneSource).DatePeremption
            .DateSortie = Facture.Lignes(ligneSource).DateSortie
            .Description = Facture.Lignes(ligneSource).Description
            .Frais = Facture.Lignes(ligneSource).Frais
            .IDCommande = Facture.Lignes(ligneSource).IDCommande
            .IDCond = Facture.Lignes(ligneSource).IDCond
            .IDDevise = Facture.Lignes(ligneSource).IDDevise
            .IDLigneMouvement = Facture.Lignes(ligneSource).IDLigneMouvement
            .IDPN = Facture.Lignes(ligneSource).IDPN
            .IDUOM = Facture.Lignes(ligneSource).IDUOM
            .IDUOMBase = Facture.Lignes(ligneSource).IDUOMBase
            .NumeroMouvement = Facture.Lignes(ligneSource).NumeroMouvement
            .PN = Facture.Lignes(ligneSource).PN
            .PrixUnitaire = Facture.Lignes(ligneSource).PrixUnitaire
            .PrixUnitaireRemise = Facture.Lignes(ligneSource).PrixUnitaireRemise
            ' All quantities are reset to zero, so the duplicate adds nothing to the totals until
            ' a quantity is entered.
            .Qte = 0
            .QteRestante = 0
            .QteTotale = 0
            .Rang = Facture.Lignes(ligneSource).Rang + 1
            .SN = Facture.Lignes(ligneSource).SN
            .UOM = Facture.Lignes(ligneSource).UOM
        End With
        ' The new line is displayed while ChargementEnCours is still true, so filling its cells
        ' does not reach the change handler.
        AfficheLignes(True, ligneDestination, Nothing)
        Changement = True
        ChargementEnCours = False
    End Sub
#End Region

#Region "Frais"
    Private Sub CTXMNU_COSTS_ADD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_COSTS_ADD.Click
        ' The cost list opens in extended selection mode so several costs can be picked at once.
        ' The picked costs are added in FRM_LISTE_COSTS_Closing.
        Dim FRM_Liste As New FRM_Liste(New FRM_Liste.Liste With {.TypeListe = FRM_Liste.TypeListe.ListeFrais}, True, FarPoint.Win.Spread.OperationMode.ExtendedSelect, True, Nothing, True, -1, True, False, False)
        FRM_Liste.MdiParent = Me.MdiParent
        FRM_Liste.FenetreParent = Me
        AddHandler FRM_Liste.Closing, AddressOf FRM_LISTE_COSTS_Closing
        If FRM_Liste.Open Then
            FenetresEnfants.Add(FRM_Liste)
        End If
    End Sub

    Private Sub CTXMNU_COSTS_REMOVE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_COSTS_REMOVE.Click
        Dim i As Integer
        Dim NItemsSelected As Integer = 0
        ' Selected rows are counted across every selection range. With more than one row the
        ' confirmation uses a generic question; with one row it names the cost from the active
        ' row.
        For i = 0 To FPS_COSTS_Sheet1.GetSelections.GetUpperBound(0)
            NItemsSelected += FPS_COSTS_Sheet1.GetSelection(i).RowCount
        Next
        Dim Texte As String
        If NItemsSelected > 1 Then
            Texte = ressource.GetString("Question_RemoveSelectedItems")
        Else
            Texte = ressource.GetString("Question_RemoveCost") & " " & FPS_COSTS_Sheet1.Cells(FPS_COSTS_Sheet1.ActiveRowIndex, FPS_COL_VENDORINVOICE_GLOBALCOSTS_COST).Value & " ?"
        End If
        ' The default button is the second one (No), so pressing Enter does not delete anything.
        If MessageBox.Show(Texte, ressource.GetString("Title_Cost"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            Dim lignes_supp As New ArrayList
            For i = 0 To FPS_COSTS_Sheet1.GetSelections.Length - 1
                ' Each selected row's cost is removed from the model through its INDEX cell, and
                ' its row number is kept for removal from the grid afterwards.
                For j = FPS_COSTS_Sheet1.GetSelection(i).Row To FPS_COSTS_Sheet1.GetSelection(i).Row + FPS_COSTS_Sheet1.GetSelection(i).RowCount - 1
                    SupprimerFrais(FPS_COSTS_Sheet1.Cells(j, FPS_COL_VENDORINVOICE_GLOBALCOSTS_INDEX).Value)
                    lignes_supp.Add(j)
                Next
            Next
            ' Grid rows are deleted from the highest number down so earlier removals don't shift
            ' rows still waiting to go. Example: to remove rows 2 and 5, deleting 5 first leaves 2
            ' in place; deleting 2 first would move the old row 5 to 4.
            lignes_supp.Sort()
            For i = lignes_supp.Count - 1 To 0 Step -1
                FPS_COSTS_Sheet1.Rows.Remove(lignes_supp(i), 1)
            Next
            FPS_COSTS_Sheet1.ClearSelection()
            ' The selection is now empty, so the remove item is disabled until a new selection
            ' enables it.
            If CTXMNU_COSTS_REMOVE.Visible Then CTXMNU_COSTS_REMOVE.Enabled = False
            Changement = True
            CalculMontantTotalHT()
        End If
    End Sub

    Private Sub FRM_LISTE_COSTS_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ' GetSelectedID returns Nothing when nothing was picked. Element (0) of each entry is the
        ' cost ID matched against the IDCOST column, and elements (0) and (1) are passed to
        ' AjouterFrais.
        Dim SelectedID As ArrayList = CType(sender, FRM_Liste).GetSelectedID
        If SelectedID IsNot Nothing Then
            For x As Integer = 0 To SelectedID.Count - 1
                Dim present As Boolean = False
                For y = 0 To FPS_COSTS_Sheet1.RowCount - 1
                    ' A cost already in the grid is skipped, so picking one twice still yields a
                    ' single row.
                    If FPS_COSTS_Sheet1.Cells(y, FPS_COL_VENDORINVOICE_GLOBALCOSTS_IDCOST).Value = SelectedID(x)(0) Then
                        present = True
                        Exit For
                    End If
                Next
                If present = False Then
                    AjouterFrais(SelectedID(x)(0), SelectedID(x)(1))
                End If
            Next
        End If
    End Sub

    Private Sub FPS_COSTS_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_COSTS.CellClick
        ' A right-click on a data cell that is not already selected replaces the selection with
        ' that whole row, so the context menu acts on the clicked row. A right-click inside an
        ' existing selection keeps it for actions on several rows.
        If Not (e.ColumnHeader Or e.RowHeader) Then
            If e.Button = Windows.Forms.MouseButtons.Right Then
                If Not FPS_COSTS_Sheet1.IsSelected(e.Row, -1) Or (e.ColumnHeader And e.RowHeader) Then
                    FPS_COSTS_Sheet1.ClearSelection()
                    FPS_COSTS_Sheet1.ActiveRowIndex = e.Row
                    FPS_COSTS_Sheet1.AddSelection(e.Row, -1, 1, -1)
                    ' The selection handler is called directly with the new selection so the
                    ' context menu states match the clicked row.
                    FPS_COSTS_SelectionChanged(sender, New FarPoint.Win.Spread.SelectionChangedEventArgs(e.View, FPS_COSTS_Sheet1.GetSelection(0)))
                End If
            End If
        End If
    End Sub
    'Changement de sélection
    Private Sub FPS_COSTS_SelectionChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles FPS_COSTS.SelectionChanged
        ' Same row count across every selection range as in the remove handler.
        Dim NItemsSelected As Integer = 0
        For i = 0 To FPS_COSTS_Sheet1.GetSelections.GetUpperBound(0)
            NItemsSelected += FPS_COSTS_Sheet1.GetSelections()(i).RowCount
        Next
        ' In consultation mode, allocate and remove are disabled whatever the selection.
        If ModeOuverture = SPM_Core.Module1.ModeOuverture.ModeConsultation Then
            If CTXMNU_COSTS_ALLOCATE.Visible Then CTXMNU_COSTS_ALLOCATE.Enabled = False
            If CTXMNU_COSTS_REMOVE.Visible Then CTXMNU_COSTS_REMOVE.Enabled = False
        Else
            ' Allocation works on exactly one cost. Remove allocation is enabled only when that
            ' row's allocation cell has a background image, the marker set by
            ' CTXMNU_COSTS_ALLOCATE_Click.
            If NItemsSelected = 1 Then
                If CTXMNU_COSTS_ALLOCATE.Visible Then CTXMNU_COSTS_ALLOCATE.Enabled = True
                If CTXMNU_COSTS_REMOVEALLOCATION.Visible Then CTXMNU_COSTS_REMOVEALLOCATION.Enabled = (CType(FPS_COSTS_Sheet1.Cells(FPS_COSTS_Sheet1.ActiveRowIndex, FPS_COL_VENDORINVOICE_GLOBALCOSTS_ALLOCATION).CellType, FarPoint.Win.Spread.CellType.GeneralCellType).BackgroundImage IsNot Nothing)
            Else
                If CTXMNU_COSTS_ALLOCATE.Visible Then CTXMNU_COSTS_ALLOCATE.Enabled = False
                If CTXMNU_COSTS_REMOVEALLOCATION.Visible Then CTXMNU_COSTS_REMOVEALLOCATION.Enabled = False
            End If
            ' In edit mode, remove is allowed for a selection of any size.
            If CTXMNU_COSTS_REMOVE.Visible Then CTXMNU_COSTS_REMOVE.Enabled = True
        End If
    End Sub
    'Changement de valeur dans la frame frais
    Private Sub FPS_COSTS_Sheet1_CellChanged(sender As Object, e As FarPoint.Win.Spread.SheetViewEventArgs) Handles FPS_COSTS_Sheet1.CellChanged
        ' Edits made by code while ChargementEnCours is true are ignored. The row's INDEX cell
        ' gives the cost's position in Facture.Frais.
        If Not ChargementEnCours Then
            Dim index_cout As Integer = FPS_COSTS.ActiveSheet.Cells(e.Row, FPS_COL_VENDORINVOICE_GLOBALCOSTS_INDEX).Value
            Select Case e.Column
                Case FPS_COL_VENDORINVOICE_GLOBALCOSTS_VALUE
                    ' Only a real change in amount flags the cost, recomputes the total and
                    ' dirties the invoice, so writing back the same value changes nothing.
                    If Facture.Frais(index_cout).Valeur <> FPS_COSTS.ActiveSheet.Cells(e.Row, e.Column).Value Then
                        Facture.Frais(index_cout).Valeur = FPS_COSTS.ActiveSheet.Cells(e.Row, e.Column).Value
                        EtatsFrais(index_cout) = etat.Change
                        CalculMontantTotalHT()
                        Changement = True
                    End If
                Case FPS_COL_VENDORINVOICE_GLOBALCOSTS_CURRENCY
                    ' Same rule for the currency ID: an unchanged value leaves state and totals
                    ' alone.
                    If Facture.Frais(index_cout).IDDevise <> FPS_COSTS.ActiveSheet.Cells(e.Row, e.Column).Value Then
                        Facture.Frais(index_cout).IDDevise = FPS_COSTS.ActiveSheet.Cells(e.Row, e.Column).Value
                        EtatsFrais(index_cout) = etat.Change
                        CalculMontantTotalHT()
                        Changement = True
                    End If
            End Select
        End If
    End Sub

    Private Sub CTXMNU_COSTS_ALLOCATE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_COSTS_ALLOCATE.Click
        ' ID, title, amount and currency of the cost to spread are read from the active row of the
        ' costs grid.
        Dim IDFrais As Integer = CType(FPS_COSTS_Sheet1.Cells(FPS_COSTS_Sheet1.ActiveRowIndex, FPS_COL_VENDORINVOICE_GLOBALCOSTS_IDCOST).Value, Integer)
        Dim TitreFrais As String = CType(FPS_COSTS_Sheet1.Cells(FPS_COSTS_Sheet1.ActiveRowIndex, FPS_COL_VENDORINVOICE_GLOBALCOSTS_COST).Value, String)
        Dim ValeurFrais As Decimal = CType(FPS_COSTS_Sheet1.Cells(FPS_COSTS_Sheet1.ActiveRowIndex, FPS_COL_VENDORINVOICE_GLOBALCOSTS_VALUE).Value, Decimal)
        Dim DeviseFrais As Integer = CType(FPS_COSTS_Sheet1.Cells(FPS_COSTS_Sheet1.ActiveRowIndex, FPS_COL_VENDORINVOICE_GLOBALCOSTS_CURRENCY).Value, Integer)
        Dim TotalHTLigne As Decimal = 0
        ' VALEUR TOTALE DES LIGNES
        For l As Integer = 0 To FPS_INVOICE_Sheet1.RowCount - 1
            If Not LigneGroupe(l, FPS_INVOICE_Sheet1) Then
                TotalHTLigne += ConversionDevise(FPS_INVOICE_Sheet1.Cells(l, SAVE_FPS_COL_INVOICE_QTY).Value * FPS_INVOICE_Sheet1.Cells(l, SAVE_FPS_COL_INVOICE_UNITPRICE).Value, FPS_INVOICE_Sheet1.Cells(l, SAVE_FPS_COL_INVOICE_CURRENCY).Value, CBX_CURRENCY.SelectedValue, TauxChange, True)
            End If
        Next
        ' With no line of any value there is nothing to share the cost over, so it is left
        ' unallocated and unmarked.
        If TotalHTLigne = 0 Then Exit Sub
        ' CALCUL DU MONTANT ALLOUE A DIVERSES LIGNES
        Dim TotalHT As Decimal = 0
        ' IndexLigneFacture is the line that absorbs the rounding remainder after the loop. It
        ' starts at 0, the first model line.
        Dim IndexLigneFacture As Integer = 0
        Dim Ligne As Decimal = 0
        Dim LigneMAJ As Integer
        Dim AllocationLigne As Decimal
        Dim PartLigne As Decimal
        ' The allocation cell of the cost row gets a centred image. That image is what the
        ' selection handler checks to enable remove allocation.
        Dim CellType As GeneralCellType = New GeneralCellType
        CellType.BackgroundImage = New FarPoint.Win.Picture(CType(images.GetObject("Allocation"), Image))
        CellType.BackgroundImage.AlignHorz = FarPoint.Win.HorizontalAlignment.Center
        FPS_COSTS_Sheet1.Cells(FPS_COSTS_Sheet1.ActiveRowIndex, FPS_COL_VENDORINVOICE_GLOBALCOSTS_ALLOCATION).CellType = CellType
        For l As Integer = 0 To FPS_INVOICE_Sheet1.RowCount - 1
            If Not LigneGroupe(l, FPS_INVOICE_Sheet1) Then
                LigneMAJ = CType(FPS_INVOICE_Sheet1.Cells(l, SAVE_FPS_COL_INVOICE_INDEX).Value, Integer)
                AllocationLigne = ConversionDevise(FPS_INVOICE_Sheet1.Cells(l, SAVE_FPS_COL_INVOICE_QTY).Value * FPS_INVOICE_Sheet1.Cells(l, SAVE_FPS_COL_INVOICE_UNITPRICE).Value, FPS_INVOICE_Sheet1.Cells(l, SAVE_FPS_COL_INVOICE_CURRENCY).Value, CBX_CURRENCY.SelectedValue, TauxChange, True)
                ' Ligne stays at zero, so IndexLigneFacture ends on the last non-group line with a
                ' positive converted amount.
                If AllocationLigne > Ligne Then IndexLigneFacture = FPS_INVOICE_Sheet1.Cells(l, SAVE_FPS_COL_INVOICE_INDEX).Value
                ' Each line's share is its value over the first-pass total, and its portion is
                ' rounded to two decimals. Example: cost 100 over three lines of 100 gives 33.33
                ' each, so TotalHT reaches 99.99.
                PartLigne = AllocationLigne / TotalHTLigne
                TotalHT += Math.Round((ValeurFrais * PartLigne), 2)
                ' Lines worth zero get no cost entry and are not flagged as changed.
                If AllocationLigne <> 0 Then
                    Dim FraisExiste As Boolean = False
                    ' If the line already has an entry for this cost ID, its amount and currency
                    ' are overwritten, so allocating the same cost again replaces the earlier
                    ' split instead of adding to it.
                    If Facture.Lignes(LigneMAJ).Frais IsNot Nothing Then
                        For h As Integer = 0 To Facture.Lignes(LigneMAJ).Frais.GetUpperBound(0)
                            If Facture.Lignes(LigneMAJ).Frais(h).IDFrais = IDFrais Then
                                Facture.Lignes(LigneMAJ).Frais(h).Valeur = Math.Round((ValeurFrais * PartLigne), 2)
                                Facture.Lignes(LigneMAJ).Frais(h).IDDevise = DeviseFrais
                                FraisExiste = True
                                Exit For
                            End If
                        Next
                    End If
                    ' Otherwise the line's cost array is created with one slot, or grown by one,
                    ' and a new entry is filled with the ID, the rounded portion, the currency and
                    ' the title.
                    If Not FraisExiste Then
                        If Facture.Lignes(LigneMAJ).Frais Is Nothing Then
                            ReDim Facture.Lignes(LigneMAJ).Frais(0)
                        Else
                            ReDim Preserve Facture.Lignes(LigneMAJ).Frais(Facture.Lignes(LigneMAJ).Frais.GetUpperBound(0) + 1)
                        End If
                        Dim IndexFrais As Integer = Facture.Lignes(LigneMAJ).Frais.GetUpperBound(0)
                        Facture.Lignes(LigneMAJ).Frais(IndexFrais) = New TalvoVia.CFrais
                        Facture.Lignes(LigneMAJ).Frais(IndexFrais).IDFrais = IDFrais
                        Facture.Lignes(LigneMAJ).Frais(IndexFrais).Valeur = Math.Round((ValeurFrais * PartLigne), 2)
                        Facture.Lignes(LigneMAJ).Frais(IndexFrais).IDDevise = DeviseFrais
                        Facture.Lignes(LigneMAJ).Frais(IndexFrais).Frais = TitreFrais
                    End If
                    ' The line's cost amount is recalculated from its model index and grid row,
                    ' and the line is flagged as changed.
                    CalculMontantFrais(LigneMAJ, l, 0)
                    EtatsLignes(LigneMAJ) = Module1.Etat.Change
                    Changement = True
                End If
            End If
        Next
        ' The rounding gap goes to the chosen line's entry for this cost, so the portions add up
        ' exactly to the cost. Example: 100 − 99.99 adds 0.01, giving 33.34 on that line.
        If TotalHT <> ValeurFrais Then
            For i As Integer = 0 To Facture.Lignes(IndexLigneFacture).Frais.GetUpperBound(0)
                If Facture.Lignes(IndexLigneFacture).Frais(i).IDFrais = IDFrais Then
                    Facture.Lignes(IndexLigneFacture).Frais(i).Valeur += (ValeurFrais - TotalHT)
                End If
            Next
        End If
        CalculMontantTotalHT()
    End Sub

    Private Sub CTXMNU_COSTS_REMOVEALLOCATION_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_COSTS_REMOVEALLOCATION.Click
        ' The allocation is removed from the lines through the cost's model index. The cell is
        ' then reset to a plain GeneralCellType, which drops the image marker, so remove
        ' allocation is disabled for this row from the next selection on.
        RemoveRepartitionFrais(FPS_COSTS_Sheet1.Cells(FPS_COSTS_Sheet1.ActiveRowIndex, FPS_COL_VENDORINVOICE_GLOBALCOSTS_INDEX).Value)
        FPS_COSTS_Sheet1.Cells(FPS_COSTS_Sheet1.ActiveRowIndex, FPS_COL_VENDORINVOICE_GLOBALCOSTS_ALLOCATION).CellType = New GeneralCellType
        CalculMontantTotalHT()

    End Sub
#End Region


#End Region

#End Region

End Class
