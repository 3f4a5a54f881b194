' Manages the vendor invoice's payment grid, pasting stock comments into the note, the view,
' modify, new and save picture buttons, and copying header controls into the Facture object.
' Payments live in the Facture.Paiements array, with EtatsPaiements as a parallel array of
' per-payment states kept at the same length. Each grid row stores its array position in the index
' column, so rows and objects are linked by that value rather than by row order. Grid edits are
' written back to the matching CPaiement and set Changement, which PCT_SAVE_Click checks before
' offering to save.
Imports SPM_Core.Module1

Partial Public Class FRM_VendorInvoice
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument

#Region "Variables"

#End Region

#Region "Accesseurs"

#End Region

#Region "Events"

    ''' <summary>
    ''' Adds one grid row and one payment slot together, so the new row's index always points at the
    ''' newly created CPaiement.
    ''' </summary>
    Private Sub CTXMNU_PAYMENT_ADD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_PAYMENT_ADD.Click
        FPS_PAYMENT_Sheet1.RowCount += 1
        If Facture.Paiements Is Nothing Then
            ' With no payments yet, creates a one-element array whose only slot is index 0.
            ReDim Facture.Paiements(0)
        Else
            ReDim Preserve Facture.Paiements(Facture.Paiements.GetUpperBound(0) + 1)
        End If
        ' Resizes the state array to the same upper bound as Paiements, keeping both arrays the
        ' same length.
        ReDim Preserve EtatsPaiements(Facture.Paiements.GetUpperBound(0))
        Dim index As Integer = Facture.Paiements.GetUpperBound(0)
        Facture.Paiements(index) = New TalvoVia.CPaiement
        ' Stores the array position in the row, e.g. after two earlier adds the new row gets 2, so
        ' later edits and removals find the right object even after other rows are deleted.
        FPS_PAYMENT_Sheet1.Cells(FPS_PAYMENT_Sheet1.RowCount - 1, FPS_COL_VENDORINVOICE_PAYMENT_INDEX).Value = index
        FPS_PAYMENT_Sheet1.Cells(FPS_PAYMENT_Sheet1.RowCount - 1, FPS_COL_VENDORINVOICE_PAYMENT_DATE).Value = Date.Now
        If TBX_DUETOTAL_IT.Text <> "" Then
            ' Spaces are stripped before parsing, e.g. "1 250,00" becomes "1250,00"; the result is
            ' parsed with the current culture and throws on text that is not a number.
            FPS_PAYMENT_Sheet1.Cells(FPS_PAYMENT_Sheet1.RowCount - 1, FPS_COL_VENDORINVOICE_PAYMENT_VALUE).Value = Decimal.Parse(TBX_DUETOTAL_IT.Text.Replace(" ", ""))
        End If
        FPS_PAYMENT_Sheet1.Cells(FPS_PAYMENT_Sheet1.RowCount - 1, FPS_COL_VENDORINVOICE_PAYMENT_CURRENCY).Value = CBX_CURRENCY.Text
        FPS_PAYMENT_Sheet1.Cells(FPS_PAYMENT_Sheet1.RowCount - 1, FPS_COL_VENDORINVOICE_PAYMENT_MODE).Value = CBX_PAYMENTMODE.SelectedValue
        Changement = True
    End Sub

    Private Sub CTXMNU_PAYMENT_REMOVE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_PAYMENT_REMOVE.Click
        Dim cpt, i As Integer
        Dim cpt1 As String
        Dim cptTotal As Integer = 0
        ' Sums rows over every selection range to choose the prompt, e.g. ranges of 2 rows and 1
        ' row give 3, so the generic multi-item question is used.
        For i = 0 To FPS_PAYMENT_Sheet1.GetSelections.GetUpperBound(0)
            cptTotal += FPS_PAYMENT_Sheet1.GetSelection(i).RowCount
        Next
        If cptTotal > 1 Then
            cpt1 = ressource.GetString("Question_RemoveSelectedItems")
        Else
            ' With a single row, the prompt quotes the payment date of the active row.
            cpt1 = ressource.GetString("Question_RemovePayment") & " " & FPS_PAYMENT_Sheet1.Cells(FPS_PAYMENT_Sheet1.ActiveRowIndex, FPS_COL_VENDORINVOICE_PAYMENT_DATE).Value & " ?"
        End If
        If MessageBox.Show(cpt1, ressource.GetString("Title_Payment"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
            Dim pos As New ArrayList
            Dim max As Integer
            ' Each selected row's payment is removed from the model first, by its stored index,
            ' and its grid position is recorded for the row removal that follows.
            For i = 0 To FPS_PAYMENT_Sheet1.GetSelections.Length - 1
                cpt = FPS_PAYMENT_Sheet1.GetSelection(i).Row
                max = FPS_PAYMENT_Sheet1.GetSelection(i).Row + FPS_PAYMENT_Sheet1.GetSelection(i).RowCount - 1
                While cpt <= max
                    SupprimerPaiement(FPS_PAYMENT_Sheet1.Cells(cpt, FPS_COL_VENDORINVOICE_PAYMENT_INDEX).Value)
                    pos.Add(cpt)
                    cpt += 1
                End While
            Next
            ' Sorting and then deleting from the highest position down keeps the remaining
            ' positions valid, e.g. for rows 1 and 3, row 3 goes first; deleting row 1 first would
            ' shift the old row 3 up to position 2.
            pos.Sort()
            For i = pos.Count - 1 To 0 Step -1
                FPS_PAYMENT_Sheet1.Rows.Remove(pos(i), 1)
            Next
            ' Nothing stays selected after removal, so the remove entry is disabled until a new
            ' selection is made.
            FPS_PAYMENT_Sheet1.ClearSelection()
            If CTXMNU_PAYMENT_REMOVE.Visible Then
                CTXMNU_PAYMENT_REMOVE.Enabled = False
            End If
            Changement = True
            CalculMontantPayeTTC()
        End If
    End Sub

    ''' <summary>
    ''' On a right-click over a data cell that is not already selected, selects that whole row and
    ''' makes it active. It then calls the selection handler directly so the remove entry's state
    ''' matches the new selection. A right-click inside an existing multi-row selection keeps that
    ''' selection.
    ''' </summary>
    Private Sub FPS_PAYMENT_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_PAYMENT.CellClick
        If Not (e.ColumnHeader Or e.RowHeader) Then
            If e.Button = Windows.Forms.MouseButtons.Right Then
                If Not FPS_PAYMENT_Sheet1.IsSelected(e.Row, -1) Or (e.ColumnHeader And e.RowHeader) Then
                    FPS_PAYMENT_Sheet1.ClearSelection()
                    FPS_PAYMENT_Sheet1.ActiveRowIndex = e.Row
                    FPS_PAYMENT_Sheet1.AddSelection(e.Row, -1, 1, -1)
                    FPS_PAYMENT_SelectionChanged(sender, New FarPoint.Win.Spread.SelectionChangedEventArgs(e.View, FPS_PAYMENT_Sheet1.GetSelection(0)))
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Remove is enabled only when the form is not in view mode; the Visible check leaves a hidden
    ''' menu entry untouched.
    ''' </summary>
    Private Sub FPS_PAYMENT_SelectionChanged(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles FPS_PAYMENT.SelectionChanged
        Select Case ModeOuverture
            Case Global.SPM_Core.Module1.ModeOuverture.Visualiser
                If CTXMNU_PAYMENT_REMOVE.Visible Then
                    CTXMNU_PAYMENT_REMOVE.Enabled = False
                End If
            Case Else
                If CTXMNU_PAYMENT_REMOVE.Visible Then
                    CTXMNU_PAYMENT_REMOVE.Enabled = True
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Ignored while ChargementEnCours is set, so filling the grid does not count as an edit. Each
    ''' column maps to one CPaiement property, and only a value that differs is written back,
    ''' setting that payment's state to Etat.Change and raising Changement.
    ''' </summary>
    Private Sub FPS_PAYMENT_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles FPS_PAYMENT_Sheet1.CellChanged
        If Not ChargementEnCours Then
            ' The array slot comes from the row's index column, not from e.Row, because deletions
            ' shift row positions without renumbering the array.
            Dim indice As Integer = FPS_PAYMENT_Sheet1.Cells(e.Row, FPS_COL_VENDORINVOICE_PAYMENT_INDEX).Value
            Select Case e.Column
                Case FPS_COL_VENDORINVOICE_PAYMENT_DATE
                    If Facture.Paiements(indice).DatePaiement <> FPS_PAYMENT_Sheet1.Cells(e.Row, e.Column).Value Then
                        Facture.Paiements(indice).DatePaiement = FPS_PAYMENT_Sheet1.Cells(e.Row, e.Column).Value
                        EtatsPaiements(indice) = Etat.Change
                        Changement = True
                    End If
                Case FPS_COL_VENDORINVOICE_PAYMENT_VALUE
                    If Facture.Paiements(indice).Montant <> FPS_PAYMENT_Sheet1.Cells(e.Row, e.Column).Value Then
                        Facture.Paiements(indice).Montant = FPS_PAYMENT_Sheet1.Cells(e.Row, e.Column).Value
                        EtatsPaiements(indice) = Etat.Change
                        ' Only an amount change recalculates the paid total; the other columns
                        ' leave it as it is.
                        CalculMontantPayeTTC()
                        Changement = True
                    End If
                Case FPS_COL_VENDORINVOICE_PAYMENT_MODE
                    If Facture.Paiements(indice).IDModePaiement <> FPS_PAYMENT_Sheet1.Cells(e.Row, e.Column).Value Then
                        Facture.Paiements(indice).IDModePaiement = FPS_PAYMENT_Sheet1.Cells(e.Row, e.Column).Value
                        EtatsPaiements(indice) = Etat.Change
                        Changement = True
                    End If
                Case FPS_COL_VENDORINVOICE_PAYMENT_REFERENCE
                    If Facture.Paiements(indice).Reference <> FPS_PAYMENT_Sheet1.Cells(e.Row, e.Column).Value Then
                        Facture.Paiements(indice).Reference = FPS_PAYMENT_Sheet1.Cells(e.Row, e.Column).Value
                        EtatsPaiements(indice) = Etat.Change
                        Changement = True
                    End If
                Case FPS_COL_VENDORINVOICE_PAYMENT_BANK
                    If Facture.Paiements(indice).Banque <> FPS_PAYMENT_Sheet1.Cells(e.Row, e.Column).Value Then
                        Facture.Paiements(indice).Banque = FPS_PAYMENT_Sheet1.Cells(e.Row, e.Column).Value
                        EtatsPaiements(indice) = Etat.Change
                        Changement = True
                    End If
                Case FPS_COL_VENDORINVOICE_PAYMENT_ACCOUNT
                    If Facture.Paiements(indice).Compte <> FPS_PAYMENT_Sheet1.Cells(e.Row, e.Column).Value Then
                        Facture.Paiements(indice).Compte = FPS_PAYMENT_Sheet1.Cells(e.Row, e.Column).Value
                        EtatsPaiements(indice) = Etat.Change
                        Changement = True
                    End If
                Case FPS_COL_VENDORINVOICE_PAYMENT_RATE
                    If Facture.Paiements(indice).Taux <> FPS_PAYMENT_Sheet1.Cells(e.Row, e.Column).Value Then
                        Facture.Paiements(indice).Taux = FPS_PAYMENT_Sheet1.Cells(e.Row, e.Column).Value
                        EtatsPaiements(indice) = Etat.Change
                        Changement = True
                    End If
                Case FPS_COL_VENDORINVOICE_PAYMENT_NOTE
                    If Facture.Paiements(indice).Remarque <> FPS_PAYMENT_Sheet1.Cells(e.Row, e.Column).Value Then
                        Facture.Paiements(indice).Remarque = FPS_PAYMENT_Sheet1.Cells(e.Row, e.Column).Value
                        EtatsPaiements(indice) = Etat.Change
                        Changement = True
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Opens the comment list in extended selection so several comments can be chosen. The Closing
    ''' handler is attached before Open, and the list is tracked in FenetresEnfants only when Open
    ''' returns True.
    ''' </summary>
    Private Sub CTXMNU_COMMENT_ADD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_COMMENT_ADD.Click
        Dim FRM_LISTE_COMMENT As New FRM_Liste(New FRM_Liste.Liste With {.TypeListe = FRM_Liste.TypeListe.ListeCommentaire}, True, FarPoint.Win.Spread.OperationMode.ExtendedSelect, False, Nothing, True, -1, True, False, False)
        FRM_LISTE_COMMENT.MdiParent = Me.MdiParent
        FRM_LISTE_COMMENT.FenetreParent = Me
        AddHandler FRM_LISTE_COMMENT.Closing, AddressOf FRM_LISTE_COMMENT_Closing
        If FRM_LISTE_COMMENT.Open Then
            FenetresEnfants.Add(FRM_LISTE_COMMENT)
        End If
    End Sub

    ''' <summary>
    ''' Runs as the comment list closes and reads its selected IDs; the first element of each
    ''' selected item is passed to getCommentaire.
    ''' </summary>
    Private Sub FRM_LISTE_COMMENT_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim ID As ArrayList = CType(sender, FRM_Liste).GetSelectedID

        If Not ID Is Nothing Then
            For i As Integer = 0 To ID.Count - 1
                Try
                    ' Texts are appended in selection order, with a line break between them when
                    ' the note already has text.
                    If RTB_NOTE.Text <> "" Then
                        RTB_NOTE.Text &= vbCrLf & AjouteRetourLigne(webGeneralData.getCommentaire(ID(i)(0)))
                    Else
                        RTB_NOTE.Text = AjouteRetourLigne(webGeneralData.getCommentaire(ID(i)(0)))
                    End If
                Catch ex As Exception
                    Dim FRM_ERR As New FRM_Erreur(ressource.GetString("Error_GettingComment"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_VendorInvoice"), FRM_Erreur.MessageErreurIcone.Error)
                    FRM_ERR.ShowDialog()
                    FRM_ERR.Dispose()
                End Try
            Next
        End If
    End Sub

    ''' <summary>
    ''' Switches the form to read-only viewing; menus are reset before the controls are set up for
    ''' the new mode.
    ''' </summary>
    Private Sub PCT_VIEW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Mode Ouverture = Visualisation
        ModeOuverture = ModeOuverture.Visualiser
        InitMenus()
        InitModeOuverture()
    End Sub

    Private Sub PCT_MODIFY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ModeOuverture = ModeOuverture.Modifier
        InitMenus()
        InitModeOuverture()
    End Sub

    ''' <summary>
    ''' Opens a separate form in creation mode with invoice ID 0 under the same MDI parent; the
    ''' current form and its data are left as they are.
    ''' </summary>
    Private Sub PCT_NEW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim NEW_FRM_VendorInvoice As New FRM_VendorInvoice
        NEW_FRM_VendorInvoice.Mode = SPM_Core.Module1.ModeOuverture.Creation
        NEW_FRM_VendorInvoice.IDFacture = 0
        NEW_FRM_VendorInvoice.MdiParent = Me.MdiParent
        NEW_FRM_VendorInvoice.Show()
    End Sub

    ''' <summary>
    ''' Asks only when there are unsaved changes; answering Yes calls EnregistreInvoice(True).
    ''' </summary>
    Private Sub PCT_SAVE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Changement Then
            If MessageBox.Show(ressource.GetString("Question_Save"), ressource.GetString("Title_Invoice"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.Yes Then EnregistreInvoice(True)
        End If
    End Sub
#End Region

#Region "Methodes"

    ''' <summary>
    ''' Copies the header controls into Facture. Currency and site map "no selection" (-1) to ID 0,
    ''' while payment mode, payment delay and VAT map list index 0 to ID 0. For example, with
    ''' CBX_VAT on its first entry, IDTVA becomes 0 whatever value that entry holds.
    ''' </summary>
    Private Sub MiseAJourClasseFacture()

        Facture.Numero = TBX_NUMBER.Text
        Facture.Commentaire = RTB_NOTE.Text
        Facture.DateDebutEcheance = DTP_STARTINGDATE.Value
        Facture.DateEcheance = DTP_DATEOFPAYMENT.Value
        Facture.DateCaptured = DTP_DATE.Value
        Facture.Operateur = TBX_USER.Text
        Facture.ReferenceTiers = TBX_VENDORREF.Text
        ' Devise
        If CBX_CURRENCY.SelectedIndex <> -1 Then
            Facture.IDDevise = CBX_CURRENCY.SelectedValue
        Else
            Facture.IDDevise = 0
        End If
        ' mode de paiement
        If CBX_PAYMENTMODE.SelectedIndex <> 0 Then
            Facture.IDModePaiement = CBX_PAYMENTMODE.SelectedValue
        Else
            Facture.IDModePaiement = 0
        End If
        ' Delai de paiement
        If CBX_DELAY_PAYMENT.SelectedIndex <> 0 Then
            Facture.IDDelaisPaiement = CBX_DELAY_PAYMENT.SelectedValue
        Else
            Facture.IDDelaisPaiement = 0
        End If
        ' Site
        If CBX_SITE.SelectedIndex <> -1 Then
            Facture.IDSite = CBX_SITE.SelectedValue
        Else
            Facture.IDSite = 0
        End If

        ' TVA
        If CBX_VAT.SelectedIndex <> 0 Then
            Facture.IDTVA = CBX_VAT.SelectedValue
        Else
            Facture.IDTVA = 0
        End If

        ' The calculation option is always set to TTC, whatever the form shows.
        Facture.optionCalculInvoice = TalvoVia.eOptionCalculInvoice.TTC
    End Sub

#End Region

End Class
