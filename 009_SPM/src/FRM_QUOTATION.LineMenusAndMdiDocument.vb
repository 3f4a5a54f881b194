' Handles the quotation window's line context menu and its MDI document contract. Menu handlers
' read the selected rows of the FPS_PN grid, map each row to its entry in Quotation.Lignes through
' the hidden index column, change that entry, copy the result back into the grid cells, and mark
' the line in EtatsLignes. Every edit ends in SetChangement, which raises the unsaved flag and
' refreshes the requisition and send buttons. Recalculation and bulk row changes run with
' ChargementEnCours set so that change handlers stay quiet. The I_MdiDocument members let the MDI
' parent save, print or close the quotation, and saving or printing asks first when there are
' pending changes.
Imports SM = TalvoVia.modFunctions
Imports WebSPM = TalvoVia.com.torreto.www.WebSPM


Partial Public Class FRM_QUOTATION
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument
    Implements I_Document_InfosAble


#Region "Propriétés des lignes"

#Region "Origine de la ligne"

    ''' <summary>
    ''' The origin partner id comes from a hidden grid column; zero or negative means the line has
    ''' no origin, for example after SetCasPartculier has cleared it.
    ''' </summary>
    Private Sub CTXMNU_QUOTATION_VIEW_ORIGIN_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_QUOTATION_VIEW_ORIGIN.Click
        Dim IDTiersOrigine As Integer = CInt(FPS_PN.ActiveSheet.Cells.Item(FPS_PN.ActiveSheet.ActiveRowIndex, SAVE_FPS_COL_QUOTATION_PN_IDTIERSORIGIN).Value)


        If IDTiersOrigine <= 0 Then Exit Sub
        Dim OriginStockorVendor As Boolean
        ' PNDuStock on the data line chooses the window: true opens the store, false opens the
        ' vendor, both in read-only mode.
        OriginStockorVendor = CType(Quotation.Lignes(CInt(FPS_PN_Sheet1.Cells.Item(FPS_PN.ActiveSheet.ActiveRowIndex, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value)), TalvoVia.CLigneDevisClient).PNDuStock
        If OriginStockorVendor Then
            OuvreFenetreStore(SPM_Core.Module1.ModeOuverture.Lecture, IDTiersOrigine, Me)
        Else
            OuvreFenetreVendor(SPM_Core.Module1.ModeOuverture.Lecture, IDTiersOrigine, Me)
        End If
    End Sub

    Private Sub CTXMNU_QUOTATION_TBA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_QUOTATION_TBA.Click
        SetCasPartculier(TalvoVia.CLigneDevisClient.TypeCasParticulier.TBA)
    End Sub

    ''' <summary>
    ''' Returns False as soon as any row in any selected range is a group or split row. Only a
    ''' selection made entirely of plain lines counts as modifiable.
    ''' </summary>
    Private Function IsCasParticulierModifiable() As Boolean
        Dim i As Integer
        Dim ind As Integer
        With FPS_PN.ActiveSheet
            ' A multi-range selection is walked range by range. Rows run from Row to Row +
            ' RowCount - 1, so a range starting at row 4 with 3 rows covers rows 4, 5 and 6.
            For i = 0 To .GetSelections.Length - 1
                For ind = .GetSelection(i).Row To .GetSelection(i).Row + .GetSelection(i).RowCount - 1
                    If IsLigneGroupe(ind, FPS_PN.ActiveSheet) Then Return False
                    If IsLigneSplit(ind, FPS_PN.ActiveSheet) Then Return False
                Next
            Next
        End With
        Return True
    End Function

    ''' <summary>
    ''' Applies a special-case status to every plain selected line; Aucun is not allowed here.
    ''' </summary>
    Private Sub SetCasPartculier(ByVal type As TalvoVia.CLigneDevisClient.TypeCasParticulier)
        Debug.Assert(type <> TalvoVia.CLigneDevisClient.TypeCasParticulier.Aucun)
        Dim i As Integer

        Dim ind As Integer
        Dim IndexData As Integer
        With FPS_PN.ActiveSheet
            For i = 0 To .GetSelections.Length - 1
                For ind = .GetSelection(i).Row To .GetSelection(i).Row + .GetSelection(i).RowCount - 1
                    ' Group and split rows are skipped rather than rejected, so a mixed selection
                    ' still updates its plain lines.
                    If IsLigneGroupe(ind, FPS_PN.ActiveSheet) OrElse IsLigneSplit(ind, FPS_PN.ActiveSheet) Then Continue For

                    IndexData = CInt(.Cells.Item(ind, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value)
                    ' Lines already marked UnknowPN keep that status, because an unknown PN can't
                    ' be turned into TBA or NoQuote.
                    If CType(Quotation.Lignes(IndexData), TalvoVia.CLigneDevisClient).m_CasParticulier <> TalvoVia.CLigneDevisClient.TypeCasParticulier.UnknowPN Then
                        CType(Quotation.Lignes(IndexData), TalvoVia.CLigneDevisClient).m_CasParticulier = type
                        ' The origin partner is cleared in both the data and the hidden grid
                        ' column, so the view-origin menu exits early on this line afterwards.
                        CType(Quotation.Lignes(IndexData), TalvoVia.CLigneDevisClient).IDTiersOrigine = 0
                        ' Origine is rebuilt from the new status text before it is copied into the
                        ' visible origin cell.
                        UpdateOriginSiCasParticulier(IndexData)
                        .Cells.Item(ind, SAVE_FPS_COL_QUOTATION_PN_ORIGIN).Value = CType(Quotation.Lignes(IndexData), TalvoVia.CLigneDevisClient).Origine
                        .Cells.Item(ind, SAVE_FPS_COL_QUOTATION_PN_IDTIERSORIGIN).Value = 0
                        ' Each changed line is flagged in EtatsLignes so the save step can tell
                        ' which lines to write.
                        EtatsLignes(IndexData) = Module1.Etat.Change
                        ChangementQuotation = True
                        SetChangement()
                    End If
                Next
            Next i
        End With
    End Sub
    ''' <summary>
    ''' Only lines with a special case get their Origine overwritten; a line with Aucun keeps its
    ''' current origin text.
    ''' </summary>
    Private Sub UpdateOriginSiCasParticulier(ByVal IndexLigne As Integer)
        If (CType(Quotation.Lignes(IndexLigne), TalvoVia.CLigneDevisClient).m_CasParticulier <> TalvoVia.CLigneDevisClient.TypeCasParticulier.Aucun) Then
            CType(Quotation.Lignes(IndexLigne), TalvoVia.CLigneDevisClient).Origine = GetRessourceCasParticulierFromType(CType(Quotation.Lignes(IndexLigne), TalvoVia.CLigneDevisClient).m_CasParticulier)
        End If
    End Sub
    ''' <summary>
    ''' Maps a special-case status to its localized label. Alternative is read through GetLocalStr,
    ''' while the other statuses come straight from the resource manager.
    ''' </summary>
    Private Function GetRessourceCasParticulierFromType(ByVal type As TalvoVia.CLigneDevisClient.TypeCasParticulier) As String
        Select Case type
            Case TalvoVia.CLigneDevisClient.TypeCasParticulier.TBA
                Return Module1.ressource.GetString("Status_TBA")
            Case TalvoVia.CLigneDevisClient.TypeCasParticulier.NoQuote
                Return Module1.ressource.GetString("Status_NOQUOTE")
            Case TalvoVia.CLigneDevisClient.TypeCasParticulier.UnknowPN
                Return Module1.ressource.GetString("Status_UNKNOWN_PN")
            Case TalvoVia.CLigneDevisClient.TypeCasParticulier.Alternative
                Return Module1.GetLocalStr("Status_ALTERNATE")
            Case Else
                Debug.Assert(False)
        End Select

    End Function

    Private Sub CTXMNU_QUOTATION_NOQUOTE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_QUOTATION_NOQUOTE.Click
        SetCasPartculier(TalvoVia.CLigneDevisClient.TypeCasParticulier.NoQuote)
    End Sub

    ''' <summary>
    ''' Builds one clipboard text from the PN of each selected row, one PN per line.
    ''' </summary>
    Private Sub CTXMNU_QUOTATION_PNCOPY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_QUOTATION_PNCOPY.Click
        Dim PNString As String = ""
        Dim ind As Integer
        Dim grp As Boolean
        Dim i As Integer
        Dim sPN As String

        For ind = 0 To FPS_PN.ActiveSheet.GetSelections.Length - 1
            For i = FPS_PN.ActiveSheet.GetSelection(ind).Row To FPS_PN.ActiveSheet.GetSelection(ind).Row + FPS_PN.ActiveSheet.GetSelection(ind).RowCount - 1
                grp = IsLigneGroupe(i, FPS_PN.ActiveSheet)
                ' The condition reduces to "not a split row", so group rows and plain rows are
                ' copied and split rows are not.
                If grp OrElse (grp = False And IsLigneSplit(i, FPS_PN.ActiveSheet) = False) Then
                    sPN = CStr(FPS_PN.ActiveSheet.Cells.Item(i, SAVE_FPS_COL_QUOTATION_PN_PN).Value)
                    ' Leading spaces are trimmed off the PN text before it is added.
                    sPN = sPN.TrimStart(" "c)
                    ' The line break goes in only between entries, so the text has no leading or
                    ' trailing newline.
                    If PNString <> "" Then
                        PNString = PNString & vbCrLf
                    End If
                    PNString = PNString & sPN
                End If
            Next
        Next

        If PNString <> "" Then
            ' The second argument keeps the text on the clipboard after the application exits. An
            ' empty selection leaves the clipboard as it was.
            Clipboard.SetDataObject(PNString, True)
        End If
    End Sub


    ''' <summary>
    ''' Stores the new exchange-rate date on the data line, then recalculates the grid row in order:
    ''' costs, margin, price in the customer currency, and finally the quotation total.
    ''' ChargementEnCours is held during the recalculation so that cell and text change handlers
    ''' don't react to it.
    ''' </summary>
    Private Sub UpdateColonneFromDateTauxChange(ByVal idxSpread As Integer, ByVal idxLigne As Integer, ByVal DateTaux As Date)
        CType(Quotation.Lignes(idxLigne), TalvoVia.CLigneDevisClient).m_ExchangeRateDate = DateTaux
        EtatsLignes(idxLigne) = Module1.Etat.Change
        ChargementEnCours = True
        CalculMontantFrais(idxLigne, idxSpread, FPS_PN.ActiveSheetIndex)
        CalculMarge(idxSpread, FPS_PN.ActiveSheetIndex)
        CalculPrixDeviseClient(idxSpread, FPS_PN.ActiveSheetIndex)
        CalculMontantTotalHT()
        SetChangement()
        ChargementEnCours = False
    End Sub
    Private Sub MNU_EXCHRATEDATE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_QUOTATION_EXCHRATEDATE.Click
        Dim iDate As Integer
        Dim DatePickerForm As FRM_EXCHRATEDATE

        ' Only the first row of the first selection gives the date shown in the picker.
        Dim IndexLigneSpread As Integer = FPS_PN.ActiveSheet.GetSelection(0).Row
        Dim IndexLigneData As Integer = CInt(FPS_PN.ActiveSheet.Cells(IndexLigneSpread, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value)
        ' Nothing happens on the second sheet, which has index 1.
        If FPS_PN.ActiveSheetIndex = 1 Then
            Exit Sub
        Else
            ' The picker is editable unless the window is open in read mode.
            DatePickerForm = New FRM_EXCHRATEDATE(CType(Quotation.Lignes(IndexLigneData), TalvoVia.CLigneDevisClient).m_ExchangeRateDate, (ModeOuverture <> SPM_Core.Module1.ModeOuverture.Lecture))
        End If
        ' Changes are applied only when the dialog returns OK and reports an actual change.
        If DatePickerForm.ShowDialog = Windows.Forms.DialogResult.OK AndAlso DatePickerForm.IsChangement Then
            If DatePickerForm.IsApplyToAllLines Then
                ' Apply-to-all walks every grid row and skips only group rows.
                For iDate = 0 To FPS_PN.ActiveSheet.Rows.Count - 1
                    If Not IsLigneGroupe(iDate, FPS_PN.ActiveSheet) Then
                        IndexLigneData = CInt(FPS_PN.ActiveSheet.Cells(iDate, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value)
                        UpdateColonneFromDateTauxChange(iDate, IndexLigneData, DatePickerForm.ExchRateDate)
                    End If
                Next
            Else
                Debug.Assert(Not IsLigneGroupe(IndexLigneSpread, FPS_PN.ActiveSheet))
                UpdateColonneFromDateTauxChange(IndexLigneSpread, IndexLigneData, DatePickerForm.ExchRateDate)
            End If
        End If
        ' Runs on every path past the sheet check, so the dialog is disposed whether it was
        ' confirmed or cancelled.
        DatePickerForm.Dispose()
    End Sub

#End Region

    Private Sub BTN_CHANGETOREQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_CHANGETOREQ.Click
        ' A locked customer blocks requisition creation and shows the shared lock message.
        ' Otherwise the requisition is created from the quotation's expiry date and id inside the
        ' same MDI parent.
        If SPM_Core.Module1.rs_Customer.isCustomerLocked(CType(Quotation, TalvoVia.CDevisClient).IDClient) Then
            FRM_CUSTOMER.ShowLockedMessage()
        Else
            FRM_REQUISITION.CreateRequisitionFromQuotation(CType(Quotation, TalvoVia.CDevisClient).m_ExpiryDate, CType(Quotation, TalvoVia.CDevisClient).IDDevis, Me.MdiParent)
        End If
    End Sub

    ''' <summary>
    ''' Sets the unsaved flag, then refreshes the two buttons whose state depends on it.
    ''' </summary>
    Private Sub SetChangement()
        Changement = True
        UpdateBtnChangeToReq()
        UpdateBtnSendQTN()
    End Sub

    Private Sub CTXMNU_QUOTATION_ADDPN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_QUOTATION_ADDPN.Click
        Dim FRMAddPN As New FRM_AddPN
        ' A cancelled add-PN dialog adds nothing.
        If FRMAddPN.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub

        Dim AddedPNList() As Integer
        Dim PNList As ArrayList = FRMAddPN.GetPNList()
        ' Ids are looked up for the typed PNs on the selected site; Nothing means no PN was found.
        AddedPNList = Module1.webPN.GetIdFromPN(PNList, False, CInt(CBX_SITE.SelectedValue)) ' resultats des PN existants
        If AddedPNList Is Nothing = False Then
            ' Verifier si le PN ajouté existe deja (dans ce cas return)
            If VerifPNDoublonOnAddPN(PNList) Then
                Exit Sub
            End If
            ' add PN dans la grille
            AddPNList_WithUnknowPN(AddedPNList, PNList, FRMAddPN.CheckBoxIgnoreUnknownPN.CheckState = CheckState.Checked)
        Else
            'aucun resultat ajoute
            Module1.MsgBox("Message_NoPnToAdd", "Title_AddPNInformation", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Compares every quotation line with every typed PN, ignoring case. For example, "ab-12"
    ''' matches an existing "AB-12". The first match shows a message naming that PN and returns
    ''' True. An empty list or a quotation with no lines returns False.
    ''' </summary>
    Private Function VerifPNDoublonOnAddPN(ByVal PNlist As ArrayList) As Boolean
        If PNlist.Count > 0 Then
            If Quotation.Lignes IsNot Nothing Then
                If Quotation.Lignes.Length > 0 Then
                    Dim i As Integer
                    Dim k As Integer
                    Dim msg As String
                    For i = 0 To Quotation.Lignes.Length - 1
                        For k = 0 To PNlist.Count - 1
                            If CType(Quotation.Lignes(i), TalvoVia.CLigneDevisClient).PN.ToLower = PNlist(k).Tolower() Then
                                msg = Replace(Module1.ressource.GetString("Duplicate_PN_Forbidden"), "#1", PNlist(k))
                                Module1.MsgBox(msg, "Title_AddPNInformation", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                Return True
                            End If
                        Next
                    Next
                End If
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Opens the PN form in creation mode, pre-filled with the active row's PN text, as a non-modal
    ''' child of the same MDI parent.
    ''' </summary>
    Private Sub CTXMNU_QUOTATION_UNKNOWNPN_CREATEPN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_QUOTATION_UNKNOWNPN_CREATEPN.Click
        Dim LIGNE As String = CStr(FPS_PN_Sheet1.Cells.Item(FPS_PN_Sheet1.ActiveRowIndex, SAVE_FPS_COL_QUOTATION_PN_PN).Value)
        Dim FRMPN As New FRM_PN
        FRMPN.Mode = FRM_PN.PNModes.Creation
        FRMPN.IDPN = 0
        FRMPN.TBX_PN.Text = LIGNE
        FRMPN.MdiParent = Me.MdiParent
        FRMPN.Show()
    End Sub
    ''' <summary>
    ''' Opens the PN list in single-select mode, pre-filtered on the active row's PN. The selected
    ''' PN is handled by FRM_LISTE_PN_SelectAndReplace. The list is tracked in FenetresEnfants only
    ''' if Open succeeds.
    ''' </summary>
    Private Sub CTXMNU_QUOTATION_UNKNOWNPN_ADD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_QUOTATION_UNKNOWNPN_SEARCH_REPLACE.Click
        Dim PN(0) As String
        PN(0) = CStr(FPS_PN_Sheet1.Cells.Item(FPS_PN_Sheet1.ActiveRowIndex, SAVE_FPS_COL_QUOTATION_PN_PN).Value)
        Dim FRMListePN As New FRM_Liste(New FRM_Liste.Liste() With {.TypeListe = FRM_Liste.TypeListe.ListePN}, True, FarPoint.Win.Spread.OperationMode.SingleSelect, True, PN, True, CInt(CBX_SITE.SelectedValue), False, False, False)
        FRMListePN.MdiParent = Me.MdiParent
        FRMListePN.FenetreParent = Me
        AddHandler FRMListePN.BoutonSelectClick, AddressOf FRM_LISTE_PN_SelectAndReplace
        If FRMListePN.Open Then
            FenetresEnfants.Add(FRMListePN)
        End If
    End Sub

    Private Sub FPS_PN_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FPS_PN.MouseDown
        Dim Range As FarPoint.Win.Spread.Model.CellRange
        Range = FPS_PN.GetCellFromPixel(0, 0, e.X, e.Y)
        ' A click that hits no cell, where both row and column come back as -1, still refreshes
        ' the menu state.
        If Range.Row = -1 And Range.Column = -1 Then
            UpdateMenuAfterSelectionChange(True)
        End If
    End Sub

    ''' <summary>
    ''' Returns the raw hidden index value as Object; callers convert it themselves.
    ''' </summary>
    Private Function GetDataIndex(ByVal SpreadIndex As Integer) As Object
        Return FPS_PN_Sheet1.Cells.Item(SpreadIndex, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value
    End Function

    ''' <summary>
    ''' When a row carries a negative index, the index of the row just below it is used instead. For
    ''' example, a row with -1 followed by a row with 7 gives 7.
    ''' </summary>
    Private Function GetLineOrGroupDataIndex(ByVal SpreadIndex As Integer) As Integer
        Dim DataIndex As Integer
        DataIndex = CInt(GetDataIndex(SpreadIndex))
        If DataIndex < 0 Then DataIndex = CInt(GetDataIndex(SpreadIndex + 1))
        Return DataIndex
    End Function

    ''' <summary>
    ''' Returns -1 when no group row is selected, otherwise the hidden index of the first selected
    ''' group row.
    ''' </summary>
    Private Function GetFisrtSelectedGroupeLine_DataIndex() As Object
        Dim spreadIndex As Integer
        spreadIndex = GetFirstSelectedGroupeLine_SpreadIndex()
        If spreadIndex < 0 Then Return -1
        Return GetDataIndex(spreadIndex)
    End Function

    ''' <summary>
    ''' Looks the unknown line's PN up again on the current site. If it is found, the line is
    ''' replaced by the returned lines under the same item number.
    ''' </summary>
    Private Sub CTXMNU_QUOTATION_REFRESH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_QUOTATION_UNKNOWNPN_REFRESH.Click
        Dim spreadIndex As Integer
        Dim DataIndex As Integer
        Dim NewDataIndexes() As Integer

        spreadIndex = GetFirstSelectedGroupeLine_SpreadIndex()
        DataIndex = CInt(GetFisrtSelectedGroupeLine_DataIndex())
        Dim nrItem As Integer
        nrItem = GetNrItem(spreadIndex)
        If DataIndex < 0 OrElse spreadIndex < 0 Then Return
        Dim NewPN As ArrayList
        NewPN = New ArrayList
        NewPN.Add(CType(Quotation.Lignes(DataIndex), TalvoVia.CLigneDevisClient).PN)
        NewDataIndexes = Module1.webPN.GetIdFromPN(NewPN, True, CInt(CBX_SITE.SelectedValue))
        If NewDataIndexes Is Nothing Then
            ' Nothing back from the lookup means the PN is still unknown; the line stays as it is
            ' and an information message is shown.
            Module1.MsgBox("MESSAGE_REFRESHUNKNOWNPNISNOTPOSSIBLE", "TITLE_QUOTATION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ReplaceLinebyPnList(spreadIndex, NewDataIndexes, nrItem)
        End If
    End Sub
    ''' <summary>
    ''' Renames the PN of the first selected group line in the data and in the grid, then runs the
    ''' unknown-PN refresh so the new name is looked up straight away. Cancelling the rename dialog
    ''' changes nothing.
    ''' </summary>
    Private Sub CTXMNU_QUOTATION_UNKNOWNPN_RENAME_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_QUOTATION_UNKNOWNPN_RENAME.Click
        Dim spreadIndex As Integer
        Dim DataIndex As Integer
        Dim RenameForm As Frm_Rename

        spreadIndex = GetFirstSelectedGroupeLine_SpreadIndex()
        DataIndex = CInt(GetFisrtSelectedGroupeLine_DataIndex())
        If DataIndex < 0 OrElse spreadIndex < 0 Then Return

        RenameForm = New Frm_Rename
        RenameForm.LibellePN = CType(Quotation.Lignes(DataIndex), TalvoVia.CLigneDevisClient).PN
        If RenameForm.ShowDialog <> Windows.Forms.DialogResult.OK Then
        Else
            CType(Quotation.Lignes(DataIndex), TalvoVia.CLigneDevisClient).PN = RenameForm.LibellePN
            FPS_PN_Sheet1.Cells.Item(spreadIndex, SAVE_FPS_COL_QUOTATION_PN_PN).Value = CType(Quotation.Lignes(DataIndex), TalvoVia.CLigneDevisClient).PN
            EtatsLignes(DataIndex) = Module1.Etat.Change
            ChangementQuotation = True
            SetChangement()
            CTXMNU_QUOTATION_REFRESH_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Replaces the interchange rows under the selected group with the current interchange list of
    ''' its PN.
    ''' </summary>
    Private Sub CTXMNU_QUOTATION_REFRESH_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_QUOTATION_REFRESH.Click
        'recherche toutes les lignes interchanges jusqu'a la derniere ligne visible de cet interchange

        Dim spreadIdxGrp As Integer 'premiere ligne de groupe
        Dim spreadIndex As Integer
        Dim DataIndex As Integer 'Data Index de Quotation.Lignes
        Dim IDPN As Integer
        Dim IndexGrpList As ArrayList

        spreadIdxGrp = GetFirstSelectedGroupeLine_SpreadIndex()
        spreadIndex = spreadIdxGrp
        IDPN = CInt(FPS_PN_Sheet1.Cells(spreadIdxGrp, SAVE_FPS_COL_QUOTATION_PN_IDPN).Value)
        IndexGrpList = New ArrayList
        ' The scan goes on while rows are interchange rows or share the group's IDPN, and it stops
        ' at the first other row or at the end of the sheet. It collects the interchange rows and
        ' leaves spreadIndex just past the block.
        Do While spreadIndex < FPS_PN_Sheet1.RowCount AndAlso _
                    Not (Not IsLigneInterchange(spreadIndex, FPS_PN_Sheet1) AndAlso _
                    IDPN <> FPS_PN_Sheet1.Cells.Item(spreadIndex, SAVE_FPS_COL_QUOTATION_PN_IDPN).Value)

            If IsLigneInterchange(spreadIndex, FPS_PN_Sheet1) Then IndexGrpList.Add(spreadIndex)

            spreadIndex += 1
        Loop
        'recupere l historique des interchanges
        Dim AlternateInterchange() As TalvoVia.CLigneQuotation = Nothing
        Dim IDPNList(0) As Integer
        IDPNList(0) = IDPN
        Try
            ' A failed web call shows the error and leaves AlternateInterchange as Nothing, which
            ' ends the refresh below without touching the grid.
            AlternateInterchange = Module1.webQuotation.getInterchangePN(IDPNList, CInt(CBX_SITE.SelectedValue), 0)
        Catch ex As Exception
            Dim ErrorForm As FRM_Erreur
            ErrorForm = New FRM_Erreur(Module1.ressource.GetString("Error_GettingPNInfo"), ex.Message & vbCr & ex.StackTrace, Module1.ressource.GetString("Title_Quotation"), FRM_Erreur.MessageErreurIcone.Error)
            ErrorForm.ShowDialog()
            ErrorForm.Dispose()
        End Try
        ' One element means there is no interchange besides the PN itself, so the existing rows
        ' are left alone.
        If AlternateInterchange Is Nothing OrElse AlternateInterchange.GetUpperBound(0) = 0 Then 'PN du devis et l interchange est le meme
            Exit Sub
        End If
        'efface les lignes interchanges de l'affichage
        Dim ValTransfert As ValeurpourNrItem
        ' Item numbering values are captured before any row is removed, for the renumbering at the
        ' end.
        ValTransfert = CalculValeurpourNrItem()


        ChargementEnCours = True
        ' Data for each collected non-group row is deleted while loading is flagged, so change
        ' handlers don't react.
        For Each idxSpread As Integer In IndexGrpList
            If IsLigneGroupe(idxSpread, FPS_PN_Sheet1) = False Then
                SupprimerLigneQuot(FPS_PN_Sheet1, idxSpread)
            End If
        Next
        ChargementEnCours = False
        Dim k As Integer
        ' The grid rows are then removed from the bottom up, so the indexes still to remove don't
        ' shift. Each removal raises IndexLigneSpreadChanged with -1.
        IndexGrpList.Sort()
        For k = IndexGrpList.Count - 1 To 0 Step -1
            FPS_PN_Sheet1.Rows.Remove(CInt(IndexGrpList(k)), 1)
            RaiseEvent IndexLigneSpreadChanged(CInt(IndexGrpList(k)), -1)
        Next
        'recupere les nouveaux interchanges
        spreadIndex -= IndexGrpList.Count
        ' The first returned element is dropped. Four elements (upper bound 3) become a
        ' three-element array holding elements 1 to 3.
        Dim uprBound As Integer = AlternateInterchange.GetUpperBound(0)
        Dim tmpinterchange(uprBound - 1) As TalvoVia.CLigneQuotation
        Array.Copy(AlternateInterchange, 1, tmpinterchange, 0, AlternateInterchange.GetLength(0) - 1)
        'redimensionner le tableau
        AlternateInterchange = New TalvoVia.CLigneQuotation(uprBound - 1) {}
        Array.Copy(tmpinterchange, AlternateInterchange, tmpinterchange.GetLength(0))
        'recupere les lignes dont les interchanges seront crees
        DataIndex = GetLineOrGroupDataIndex(spreadIdxGrp)
        Dim ParentIndex As Integer = CType(Quotation.Lignes(DataIndex), TalvoVia.CLigneDevisClient).Rang
        Dim RangSuivant As Integer 'New rang 
        ' New lines take ranks starting at the rank of the row after the block. At the end of the
        ' sheet they start at the last row's rank + 1, so a last rank of 20 gives 21, 22 and so
        ' on.
        If spreadIndex < FPS_PN_Sheet1.RowCount Then
            DataIndex = GetLineOrGroupDataIndex(spreadIndex)
            RangSuivant = CType(Quotation.Lignes(DataIndex), TalvoVia.CLigneDevisClient).Rang
        Else
            DataIndex = GetLineOrGroupDataIndex(spreadIndex - 1)
            RangSuivant = CType(Quotation.Lignes(DataIndex), TalvoVia.CLigneDevisClient).Rang + 1
        End If
        For i As Integer = 0 To AlternateInterchange.GetUpperBound(0)
            CType(AlternateInterchange(i), TalvoVia.CLigneDevisClient).Rang = RangSuivant
            CType(AlternateInterchange(i), TalvoVia.CLigneDevisClient).RangParent = ParentIndex
            RangSuivant += 1
        Next i
        For i As Integer = 0 To AlternateInterchange.GetUpperBound(0)
            ' Each new interchange line gets the current date as its exchange-rate date.
            CType(AlternateInterchange(i), TalvoVia.CLigneDevisClient).m_ExchangeRateDate = DateTime.Now
        Next i
        'cree les interchanges dans la Data et met a jour les Info HItorique->DataIndex

        Dim indexe As Integer = copyNewLinesInData(AlternateInterchange)
        RangNouvelleLigne = RangSuivant
        ChargementEnCours = True
        AfficheLignes(True, indexe, Nothing, True)
        RenumeroItemSince(ValTransfert, True)
        ChargementEnCours = False

    End Sub

    ''' <summary>
    ''' Appends the lines to the end of Quotation.Lignes and returns the index of the first appended
    ''' line. For example, 5 existing lines and 3 new ones give indexCopy 5 and a new upper bound of
    ''' 7. Erase clears the caller's array through ByRef, so only Quotation.Lignes holds the lines
    ''' afterwards.
    ''' </summary>
    Private Function copyNewLinesInData(ByRef Lignes() As TalvoVia.CLigneQuotation) As Integer
        Dim indexCopy As Integer
        If Quotation.Lignes Is Nothing Then
            indexCopy = 0
        Else
            indexCopy = Quotation.Lignes.GetUpperBound(0) + 1
        End If

        ReDim Preserve Quotation.Lignes(indexCopy + Lignes.GetUpperBound(0))
        Lignes.CopyTo(Quotation.Lignes, indexCopy)
        Erase Lignes
        Return indexCopy

    End Function
#End Region

#Region "Implémente IMdiDocument"

    ''' <summary>
    ''' Constant capability flags read by the MDI parent: cancel, print and menu are on, refresh is
    ''' off.
    ''' </summary>
    Public ReadOnly Property CanBeCancel As Object
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property CanBePrint As Object Implements I_MdiDocument.CanBePrint
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property CanBeRefresh As Object Implements I_MdiDocument.CanBeRefresh
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property MenuEnable As Object Implements I_MdiDocument.MenuEnable
        Get
            Return True
        End Get
    End Property

    Public Sub RefreshDocument() Implements I_MdiDocument.RefreshDocument
    End Sub

    ''' <summary>
    ''' Asks to save only when there are pending changes; answering Yes saves through
    ''' EnregistreQuotation.
    ''' </summary>
    Public Sub SaveDocument() Implements I_MdiDocument.SaveDocument
        If Changement Then
            If MessageBox.Show(Module1.ressource.GetString("Question_Save"), Module1.ressource.GetString("Title_Quotation"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                EnregistreQuotation(True)
            End If
        End If
    End Sub

    Public Sub CloseDocument() Implements I_MdiDocument.CloseDocument
        Me.Close()
    End Sub


#End Region

#Region "SetChangement"
    Private Sub TbxT_Customer_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbxT_Customer.TextChanged
        If ChargementEnCours Then Exit Sub
        SetChangement()
    End Sub

#End Region

#Region "I_Document_InfosAble"

#End Region

    ''' <summary>
    ''' Imprime le devis enregistré (les changements en cours le sont d'abord), comme la liste des
    ''' devis : le rapport choisi reçoit les données de getPrintInfos, en aperçu sans imprimante.
    ''' Le choix « envoyé » du rapport trace l'envoi (UpdateStatutAndBTN).
    ''' </summary>
    Public Sub PrintDocument() Implements I_MdiDocument.PrintDocument
        ' Declining the save or a failed save stops the print, so only the stored state is ever
        ' printed.
        If Changement Then
            If MessageBox.Show(ressource.GetString("Question_SaveChanges"), ressource.GetString("Title_Quotation"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No OrElse Not EnregistreQuotation(True) Then Exit Sub
        End If
        ' An id of 0 means the quotation has never been stored, so there is nothing to print.
        If Quotation.IDDevis = 0 Then Exit Sub
        Try
            Dim fenetreImpression As New FRM_SelectReport("QUOT", True, FRM_SelectReport.TypeDoc.Quotation, Quotation.IDDevis)
            fenetreImpression.GetSetInfosEnvoi = Quotation.InfosEnvoi
            If fenetreImpression.ShowDialog() = DialogResult.OK AndAlso fenetreImpression.FileName <> "" Then
                DebutAttente()
                Dim LR As New CrystalDecisions.CrystalReports.Engine.ReportDocument
                LR.Load(fenetreImpression.FileName)
                LR.SetDataSource(webQuotation.getPrintInfos(New Integer() {Quotation.IDDevis}, -1, Nothing))
                ' With no printer chosen, the report goes to an MDI viewer that keeps the loaded
                ' report as its source. With a printer, one copy is printed and the report is
                ' closed and disposed right away.
                If fenetreImpression.GetPrinter Is Nothing Then
                    Dim frm As New FRM_Report(ressource.GetString("Title_Quotation"))
                    frm.MdiParent = Me.MdiParent
                    frm.FenetreParent = Me
                    frm.CRV_Viewer.ReportSource = LR
                    frm.ExportFileName = Quotation.Numero
                    frm.Show()
                Else
                    LR.PrintOptions.PrinterName = fenetreImpression.GetPrinter
                    LR.PrintToPrinter(1, False, 0, 0)
                    LR.Close()
                    LR.Dispose()
                End If
                ' Envoyé : l'envoi est tracé, le statut passe à envoyé s'il ne l'est pas déjà (ou clôturé) ;
                ' l'envoi tracé n'est pas repris par le prochain enregistrement.
                If fenetreImpression.RDB_SENT.Checked Then
                    UpdateStatutAndBTN(CType(fenetreImpression.GetSetInfosEnvoi, TalvoVia.CDevisClient.SEnvoi), Quotation.InfosStatut.IDStatut < Global.TalvoVia.Statut.Quotation.Envoyée)
                    Quotation.InfosEnvoi.IDOperateur = 0
                End If
            End If
        Catch ex As Exception
            Dim frm As New FRM_Erreur(ressource.GetString("Error_GettingReport"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Quotation"), FRM_Erreur.MessageErreurIcone.Error)
            frm.ShowDialog()
            frm.Dispose()
        End Try
        ' The wait state ends after the try block, on error paths and on cancelled dialogs alike.
        FinAttente(False)
    End Sub

    Public Sub CancelDocument() Implements I_MdiDocument.CancelDocument
    End Sub


    ''' <summary>
    ''' Fields, colour and context menus of the window in its opening mode.
    ''' </summary>
    Private Sub InitModeOuverture()
        AppliqueModeOuverture(Me, ModeOuverture)
        ' Grid rows get their own mode rules under the quotation category, apart from the form
        ' controls.
        AppliqueModeLignes(FPS_PN_Sheet1, ModeOuverture, eCategories.Category_Quotation)
    End Sub

End Class
