' Keeps the item numbers and bank details of the invoice form consistent. Rows of the first
' spreadsheet sheet map to Facture.Lignes through the index column, where -1 marks an inserted row
' without a line of its own. RenumeroItemSince walks these rows in runs and writes increasing item
' numbers, and AfficheNrItemDansTab copies them into the row headers. The bank binding filters the
' account binding and picks default entries, while combo and calculation handlers mark the
' document changed unless ChargementEnCours is set. The characteristics menu reuses one
' FRM_LGNCARACTERISTIC and stores its pending changes in Facture.DTSCaractLignes.
Partial Public Class frm_customerInvoice
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument

#Region "renumerotation des lignes de splits"

    Private Class ValeurpourNrItem
        Public m_IndexPremierNouvelleLigne As Integer
        Public m_NrItemDernireLigne As Integer

    End Class

    Private Function GetNrItem(ByVal idxSpread As Integer) As Integer
        Dim Sheet As FarPoint.Win.Spread.SheetView
        Dim i As Integer
        Sheet = FPS_INVOICE.Sheets(0)
        If idxSpread < 0 OrElse idxSpread >= Sheet.RowCount Then Return 0
        'Pour les lignes rajoutées, on va cherche l'information dans la ligne en dessous aussi avec la même condition
        i = Sheet.Cells(idxSpread, SAVE_FPS_COL_INVOICE_INDEX).Value
        ' Example: if row 4 holds -1 and row 5 holds 2, both rows return Facture.Lignes(2).m_Item.
        If i = -1 Then i = Sheet.Cells(idxSpread + 1, SAVE_FPS_COL_INVOICE_INDEX).Value
        Return Facture.Lignes(i).m_Item
    End Function

    Private Function RenumeroItemSince(ByVal val As ValeurpourNrItem, Optional ByVal flagAfficheNrItem As Boolean = False)
        Return RenumeroItemSince(val.m_IndexPremierNouvelleLigne, val.m_NrItemDernireLigne, flagAfficheNrItem)
    End Function

    ''' <summary>
    ''' Numbers one run per RenumeroItem call, each run one higher than the last, and counts the
    ''' runs. The loop stops when RenumeroItem returns -1 (end of sheet) or 0. Example: from row 3
    ''' with item 5, rows 3-4 get 5, rows 5-6 get 6, the sheet ends, and 2 is returned.
    ''' </summary>
    Private Function RenumeroItemSince(ByVal idxspread As Integer, ByVal NrItem As Integer, Optional ByVal flagAfficheNrItem As Boolean = False) As Integer
        Dim nb As Integer = 0
        Do
            idxspread = RenumeroItem(idxspread, NrItem)
            NrItem = NrItem + 1
            nb += 1
        Loop While idxspread > 0
        If flagAfficheNrItem Then 'Affiche le nouveau nr item (utilisé lors du passage du mode split en mode normal après insertion de ligne).
            AfficheNrItemDansTab()
        End If
        Return nb
    End Function

    ''' <summary>
    ''' Numbers one run starting at idxspread and returns the row where the next run starts. The
    ''' run's reference is the IDPN and COND of its first row; since that row always matches both,
    ''' it is always numbered.
    ''' </summary>
    Private Function RenumeroItem(ByVal idxspread As Integer, ByVal NrItem As Integer) As Integer
        Dim Sheet As FarPoint.Win.Spread.SheetView
        Dim idele As Integer
        Dim i As Integer
        Dim cond As String
        Sheet = FPS_INVOICE.Sheets(0)
        If idxspread >= Sheet.RowCount Then Return -1
        idele = Sheet.Cells(idxspread, SAVE_FPS_COL_INVOICE_IDPN).Value
        cond = Sheet.Cells(idxspread, SAVE_FPS_COL_INVOICE_COND).Value
        Do
            i = Sheet.Cells(idxspread, SAVE_FPS_COL_INVOICE_INDEX).Value
            ' A group row of the same product with another COND starts a new run, so its index is
            ' returned without being numbered.
            If Sheet.Cells(idxspread, SAVE_FPS_COL_INVOICE_IDPN).Value = idele And _
                Sheet.Cells(idxspread, SAVE_FPS_COL_INVOICE_COND).Value <> cond And _
                LigneGroupe(idxspread, FPS_INVOICE.Sheets(0)) Then
                Return idxspread
            End If
            'Si le produit est différent de celui recherché -> sortie car terminé
            If Sheet.Cells(idxspread, SAVE_FPS_COL_INVOICE_IDPN).Value <> idele Then Return idxspread

            ' Rows with a negative index have no entry in Facture.Lignes; GetNrItem gives them the
            ' number of the row below.
            If i >= 0 Then ' Reorganise le n° de ligne.
                EtatsLignes(i) = Module1.Etat.Change
                Facture.Lignes(i).m_Item = NrItem.ToString
            End If
            idxspread = idxspread + 1
            If idxspread >= Sheet.RowCount Then Return -1 'On a tous rangé
        Loop
    End Function

    Private Sub AfficheNrItemDansTab()
        For i As Integer = 0 To FPS_INVOICE.Sheets.Count - 1
            If i = 1 Then Continue For
            AfficheNumeroItem(FPS_INVOICE.Sheets(i))
        Next
    End Sub

    Private Sub AfficheNumeroItem(ByRef SheetView As FarPoint.Win.Spread.SheetView)
        For idx As Integer = 0 To SheetView.RowCount - 1
            If Not LigneSplit(idx, SheetView) Then
                Dim nr As Integer
                ' GetNrItem always reads sheet 0, so row idx of any sheet takes the number stored
                ' for row idx of sheet 0.
                nr = GetNrItem(idx)

                SheetView.RowHeader.Cells(idx, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                If LigneGroupe(idx, SheetView) Then
                    SheetView.RowHeader.Cells(idx, 0).CellType = Module1.getRowHeader(nr, "Collapse")
                Else
                    SheetView.RowHeader.Cells(idx, 0).CellType = Module1.getRowHeader(nr)
                End If


            End If
        Next
    End Sub


#End Region
    Private Sub FRM_CustomerInvoice_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only a document opened in NEW mode calls tryToAnnuleResa for its format and number on
        ' closing, and only when the close goes ahead: a failed save or Cancel keeps it open with
        ' that number.
        If Mode = SPM_Core.Module1.ModeOuverture.NEW AndAlso Not e.Cancel Then
            webDocType.tryToAnnuleResa(Facture.IDFormat, TBX_NUMBER.Text, 0)
        End If
    End Sub

    Private Sub CTXMNU_INVOICE_Characteristics_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_INVOICE_Characteristics.Click
        Dim item As String
        Dim IDLGN As Integer
        Dim currentIdxSheet As Integer

        ' The item text reads the index column of FPS_INVOICE_Sheet1 at the active row, while the
        ' line ID below reads the active sheet.
        item = Facture.Lignes(CInt(FPS_INVOICE_Sheet1.Cells(FPS_INVOICE.ActiveSheet.ActiveRowIndex, SAVE_FPS_COL_INVOICE_INDEX).Value)).m_Item
        ' The dialog is built once per form and loads its data only then, so later openings keep
        ' edits accepted earlier.
        If m_frmCaract Is Nothing Then
            m_frmCaract = New FRM_LGNCARACTERISTIC(Facture.IDFacture, item)
        End If
        currentIdxSheet = CInt(FPS_INVOICE.ActiveSheet.Cells(FPS_INVOICE.ActiveSheet.ActiveRowIndex, SAVE_FPS_COL_INVOICE_INDEX).Value)
        IDLGN = Facture.Lignes(currentIdxSheet).IDLigne
        If m_frmCaract.ShowFRM(IDLGN, item) = DialogResult.OK Then
            If (m_frmCaract.getChange()) IsNot Nothing Then
                Changement = True
            End If
            ' On OK the pending changes of every line are stored, even when they are Nothing,
            ' while Changement is raised only when changes exist.
            Facture.DTSCaractLignes = m_frmCaract.getChange()
        End If
    End Sub


    Private Sub CTXMNU_INVOICE_REGENERATE_CARACT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_INVOICE_REGENERATE_CARACT.Click
        webCustomerInvoice.RegenerateCaractLignesFacture(User.IDUser, Facture.IDFacture)
        ' A dialog created earlier reloads from the server and loses its unsaved edits; one
        ' created later loads the new data itself.
        If Not m_frmCaract Is Nothing Then
            m_frmCaract.refreshData()
        End If
        MsgBox("Information_regenerateCaract", "Title_regenerateCaract", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub cbx_optioncalculinvoice_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbx_optioncalculinvoice.SelectedIndexChanged
        ' The guard keeps loading from marking the document changed; updateCompensation runs
        ' before the total is recalculated.
        If ChargementEnCours Then Exit Sub
        updateCompensation()

        Changement = True
        Me.CalculMontantTotalHT()
    End Sub

    Private Sub tbx_coeffinvoice_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbx_coeffinvoice.TextChanged
        If ChargementEnCours Then Exit Sub
        updateCompensation()

        Changement = True
        Me.CalculMontantTotalHT()
    End Sub

    Private Sub Bind_Bank_CurrentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Bind_Bank.CurrentChanged
        updateBankAccountFilter()
    End Sub

    Private Sub selectBankDefaut()
        Dim row() As TalvoVia.DTS_Bank.TBL_BANKRow
        ' With several default banks the first is taken; with none the selection stays as it was,
        ' and the default account is still chosen for the current bank.
        row = CType(Bind_Bank.DataSource, TalvoVia.DTS_Bank).TBL_BANK.Select("DEFAUT = 1")
        If row.Length > 0 Then
            cbx_bank.SelectedValue = row(0).ID
        End If
        selectAccountDefault()
    End Sub

    Private Sub selectAccountDefault()
        If Bind_Bank.Current Is Nothing Then Exit Sub
        Dim currentRow As TalvoVia.DTS_Bank.TBL_BANKRow
        Dim currentIDBank As Integer

        currentRow = CType(CType(Bind_Bank.Current, DataRowView).Row, TalvoVia.DTS_Bank.TBL_BANKRow)
        currentIDBank = currentRow.ID

        ' Account
        Dim rowAccount() As TalvoVia.DTS_Bank_Account.TBL_BANK_ACCOUNTRow
        Try
            ' For bank 7 the filter is IDBANK = 7 AND DEFAUT = 1. Any exception here is ignored
            ' and leaves the account selection unchanged.
            rowAccount = CType(Bind_Account.DataSource, TalvoVia.DTS_Bank_Account).TBL_BANK_ACCOUNT.Select("IDBANK = " & currentIDBank & " AND DEFAUT = 1")

            If rowAccount.Length > 0 Then
                cbx_account.SelectedValue = rowAccount(0).ID
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub updateBankAccountFilter()
        If Bind_Bank.Current IsNot Nothing Then
            Bind_Account.Filter = "IDBANK = " & CType(CType(Bind_Bank.Current, DataRowView).Row, TalvoVia.DTS_Bank.TBL_BANKRow).ID
        Else
            Bind_Account.Filter = "IDBANK = -1"
        End If

        ' Each bank change therefore also selects that bank's default account when one exists.
        selectAccountDefault()
    End Sub

    Private Sub cbx_bank_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbx_bank.SelectedValueChanged
        ' Both combos set m_saveBank and Changement only outside loading, so defaults chosen while
        ' loading are not flagged.
        If ChargementEnCours Then Exit Sub

        m_saveBank = True

        Changement = True
    End Sub

    Private Sub cbx_account_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbx_account.SelectedValueChanged
        If ChargementEnCours Then Exit Sub

        m_saveBank = True

        Changement = True
    End Sub
End Class
