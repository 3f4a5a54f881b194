' Fills the order screen of the purchase-order control from the in-memory order PO.
' AfficheCommentaires rebuilds the comment grid FPS_PO_Sheet2 from the order-line grid
' FPS_PO_Sheet1. Each Sheet1 row gets a header row, followed by one editable row per ranked
' comment of the matching PO.Lignes entry. AfficheGeneralInfos fills the header fields, combos and
' date pickers from PO, then refreshes the lines and receipts. Both methods hold ChargementEnCours
' True while they write to the controls and set it back to False at the end.
Imports Microsoft.Office.Interop
Imports DRADEREX.DocManagement
Imports DRADEREX.TCPFileTransfert
Imports DRADEREX.Outlook
Imports System.Data
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Windows
Imports DRADEREX.AlgoSyntheseDim


Partial Public Class CTabPO
   Inherits System.Windows.Forms.UserControl

#Region " INDEX COLONNES DE LA GRILLE COMMANDE "

#End Region

#Region "COMMENTAIRES A CONSERVER"

   'Affichage des commentaires de chaque ligne de la commande
   Public Sub AfficheCommentaires(Optional ByVal AfficherTout As Boolean = False)
      ' Masquer is set per order row and cleared at the bottom of the loop body, so hiding one row
      ' never carries over to the next.
      Dim Masquer As Boolean
      RefreshComment = False
      ChargementEnCours = True
      Dim DerniereLigneAlt, DerniereLignePN As Integer
      Dim TexteEntete As String
      Dim LigneCom As Integer = 0
      ' The comment sheet is emptied and regrown row by row; LigneCom always points at the next
      ' Sheet2 row to be written.
      FPS_PO_Sheet2.RowCount = 0
      Dim NumAlt As Integer
      Dim NumPN As Integer = 0
      NumAlt = 0
      ' -1 means no PN or ALT header row has been written yet in the current block.
      DerniereLignePN = -1
      DerniereLigneAlt = -1
      Dim IndexLigne, IndexCom As Integer
      Dim CellTexte As TextCellType
      Dim IndexSplit, IndexComSplit As Integer
      Dim CellTexteSplit As TextCellType

      ' IndexLigne is reassigned inside the loop for group rows, so this loop does not visit every
      ' Sheet1 row one by one.
      For IndexLigne = 0 To FPS_PO_Sheet1.RowCount - 1
         'Les lignes non sélectionnées sont masquées
         If Not AfficherTout AndAlso FPS_PO_Sheet1.Cells(IndexLigne, SAVE_FPS_COL_PO_PN_SELECTION).Value = False Then
            Masquer = True
         End If

         'Numérotation de l'entête de ligne
         If LigneInterchange(IndexLigne, FPS_PO_Sheet1) Then
            ' Consecutive interchange rows sharing an IDPN share a number. For example, PN(IDPN
            ' 10), ALT(20), ALT(20), ALT(30), PN(11) gives the headers "1", "ALT 1", "ALT 1", "ALT
            ' 2", "2".
            If Not DerniereLigneAlt = -1 Then
               ' The previous ALT row's IDPN is read back through the PO.Lignes index stored in
               ' its Sheet2 INDEXLIGNE cell, not from Sheet1.
               If PO.Lignes(CInt(FPS_PO_Sheet2.Cells(DerniereLigneAlt, Constantes.FPS_COL_PO_COMMENT_INDEXLIGNE).Value)).IDPN <> FPS_PO_Sheet1.Cells(IndexLigne, SAVE_FPS_COL_PO_PN_IDPN).Value Then NumAlt += 1
            Else
               NumAlt += 1
            End If
            TexteEntete = "ALT " & NumAlt
            DerniereLigneAlt = LigneCom
         Else
            ' A non-interchange row restarts ALT numbering, so the next interchange block begins
            ' again at "ALT 1".
            NumAlt = 0
            If Not DerniereLignePN = -1 Then
               If PO.Lignes(CInt(FPS_PO_Sheet2.Cells(DerniereLignePN, Constantes.FPS_COL_PO_COMMENT_INDEXLIGNE).Value)).IDPN <> FPS_PO_Sheet1.Cells(IndexLigne, SAVE_FPS_COL_PO_PN_IDPN).Value Then NumPN += 1
            Else
               NumPN += 1
            End If
            TexteEntete = CStr(NumPN)
            NumAlt = 0
            DerniereLignePN = LigneCom
            ' Clearing the last ALT row forces the first interchange row after this PN to take the
            ' increment branch.
            DerniereLigneAlt = -1
         End If

         ' A plain line gets one header row plus its own comments; group rows take the Else branch
         ' below.
         If Not LigneGroupe(IndexLigne, FPS_PO_Sheet1) Then
            FPS_PO_Sheet2.RowCount += 1
            ' Interchange headers are right-aligned italic and PN headers left-aligned bold, so
            ' the two kinds can be told apart in the header column.
            FPS_PO_Sheet2.RowHeader.Cells(LigneCom, 0).CellType = Module1.getRowHeader(TexteEntete, Nothing)
            If LigneInterchange(IndexLigne, FPS_PO_Sheet1) Then
               FPS_PO_Sheet2.RowHeader.Cells(LigneCom, 0).HorizontalAlignment = CellHorizontalAlignment.Right
               FPS_PO_Sheet2.RowHeader.Cells(LigneCom, 0).Font = New System.Drawing.Font(FPS_PO_Sheet2.RowHeader.DefaultStyle.Font, System.Drawing.FontStyle.Italic)
            Else
               FPS_PO_Sheet2.RowHeader.Cells(LigneCom, 0).HorizontalAlignment = CellHorizontalAlignment.Left
               FPS_PO_Sheet2.RowHeader.Cells(LigneCom, 0).Font = New System.Drawing.Font(FPS_PO_Sheet2.RowHeader.DefaultStyle.Font, System.Drawing.FontStyle.Bold)
            End If
            ' INDEXLIGNE stores the PO.Lignes index, which is how the numbering above and the
            ' comment rows find their order line again.
            FPS_PO_Sheet2.Cells(LigneCom, Constantes.FPS_COL_PO_COMMENT_INDEXLIGNE).Value = FPS_PO_Sheet1.Cells(IndexLigne, SAVE_FPS_COL_PO_PN_INDEX).Value
            FPS_PO_Sheet2.Cells(LigneCom, Constantes.FPS_COL_PO_COMMENT_PN).Value = FPS_PO_Sheet1.Cells(IndexLigne, SAVE_FPS_COL_PO_PN_PN).Value
            FPS_PO_Sheet2.Cells(LigneCom, Constantes.FPS_COL_PO_COMMENT_DESCRIPTION).Value = FPS_PO_Sheet1.Cells(IndexLigne, SAVE_FPS_COL_PO_PN_DESCRIPTION).Value
            FPS_PO_Sheet2.Cells(LigneCom, Constantes.FPS_COL_PO_COMMENT_COND).Value = FPS_PO_Sheet1.Cells(IndexLigne, SAVE_FPS_COL_PO_PN_COND).Value
            FPS_PO_Sheet2.Cells(LigneCom, Constantes.FPS_COL_PO_COMMENT_UOM).Value = FPS_PO_Sheet1.Cells(IndexLigne, SAVE_FPS_COL_PO_PN_UOM).Value
            FPS_PO_Sheet2.Cells(LigneCom, Constantes.FPS_COL_PO_COMMENT_QTY).Value = FPS_PO_Sheet1.Cells(IndexLigne, SAVE_FPS_COL_PO_PN_QTY).Value
            If Masquer Then FPS_PO_Sheet2.Rows(LigneCom).Visible = False

            ' Lines without a comment array get only the header row.
            If Not PO.Lignes(CInt(FPS_PO_Sheet1.Cells(IndexLigne, SAVE_FPS_COL_PO_PN_INDEX).Value)).Commentaires Is Nothing Then
               For IndexCom = 0 To PO.Lignes(CInt(FPS_PO_Sheet1.Cells(IndexLigne, SAVE_FPS_COL_PO_PN_INDEX).Value)).Commentaires.GetUpperBound(0)
                  ' Comments with Rang 0 are skipped and get no row.
                  If Not PO.Lignes(CInt(FPS_PO_Sheet1.Cells(IndexLigne, SAVE_FPS_COL_PO_PN_INDEX).Value)).Commentaires(IndexCom).Rang = 0 Then
                     FPS_PO_Sheet2.RowCount += 1
                     ' LigneCom advances before each comment row, so the header row stays at its
                     ' original index and comments follow directly beneath it.
                     LigneCom += 1
                     FPS_PO_Sheet2.Rows(LigneCom).Height = 36
                     ' The comment text starts in the PN column and spans all but one column,
                     ' giving a wide editable area; Locked=False leaves it editable while header
                     ' rows keep their default locking.
                     FPS_PO_Sheet2.Cells(LigneCom, Constantes.FPS_COL_PO_COMMENT_PN).ColumnSpan = FPS_PO_Sheet2.ColumnCount - 1
                     FPS_PO_Sheet2.Cells(LigneCom, Constantes.FPS_COL_PO_COMMENT_PN).BackColor = Constantes.K_COLOR_SPREAD_EVENROWBACKCOLOR
                     FPS_PO_Sheet2.Cells(LigneCom, Constantes.FPS_COL_PO_COMMENT_PN).Locked = False
                     CellTexte = New TextCellType
                     CellTexte.MaxLength = 500
                     CellTexte.Multiline = True
                     CellTexte.WordWrap = True
                     CellTexte.StringTrim = System.Drawing.StringTrimming.EllipsisWord
                     CellTexte.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
                     FPS_PO_Sheet2.Cells(LigneCom, Constantes.FPS_COL_PO_COMMENT_PN).CellType = CellTexte
                     ' INDEXCOM and RANG keep the position in the Commentaires array and the rank,
                     ' linking the edited row back to its comment.
                     FPS_PO_Sheet2.Cells(LigneCom, Constantes.FPS_COL_PO_COMMENT_INDEXCOM).Value = IndexCom
                     FPS_PO_Sheet2.Cells(LigneCom, Constantes.FPS_COL_PO_COMMENT_RANG).Value = PO.Lignes(CInt(FPS_PO_Sheet1.Cells(IndexLigne, SAVE_FPS_COL_PO_PN_INDEX).Value)).Commentaires(IndexCom).Rang
                     ' Stored text goes through Module1.AjouteRetourLigne before display in the
                     ' multiline cell.
                     FPS_PO_Sheet2.Cells(LigneCom, Constantes.FPS_COL_PO_COMMENT_PN).Value = Module1.AjouteRetourLigne(PO.Lignes(CInt(FPS_PO_Sheet1.Cells(IndexLigne, SAVE_FPS_COL_PO_PN_INDEX).Value)).Commentaires(IndexCom).Valeur)
                     If Masquer Then FPS_PO_Sheet2.Rows(LigneCom).Visible = False
                  End If
               Next
            End If
            ' This step moves LigneCom past the header row, or past the last comment row, ready
            ' for the next order line.
            LigneCom += 1
         Else
            'Ligne de groupe : les commentaires sont ceux de la première ligne splittée
            FPS_PO_Sheet2.RowCount += 1
            FPS_PO_Sheet2.RowHeader.Cells(LigneCom, 0).CellType = Module1.getRowHeader(TexteEntete, Nothing)
            If LigneInterchange(IndexLigne, FPS_PO_Sheet1) Then
               FPS_PO_Sheet2.RowHeader.Cells(LigneCom, 0).HorizontalAlignment = CellHorizontalAlignment.Right
               FPS_PO_Sheet2.RowHeader.Cells(LigneCom, 0).Font = New System.Drawing.Font(FPS_PO_Sheet2.RowHeader.DefaultStyle.Font, System.Drawing.FontStyle.Italic)
            Else
               FPS_PO_Sheet2.RowHeader.Cells(LigneCom, 0).HorizontalAlignment = CellHorizontalAlignment.Left
               FPS_PO_Sheet2.RowHeader.Cells(LigneCom, 0).Font = New System.Drawing.Font(FPS_PO_Sheet2.RowHeader.DefaultStyle.Font, System.Drawing.FontStyle.Bold)
            End If
            ' The group row's INDEXLIGNE and comments come from the row just after it (IndexLigne
            ' + 1), so a group row must be followed by at least one Sheet1 row.
            FPS_PO_Sheet2.Cells(LigneCom, Constantes.FPS_COL_PO_COMMENT_INDEXLIGNE).Value = FPS_PO_Sheet1.Cells(IndexLigne + 1, SAVE_FPS_COL_PO_PN_INDEX).Value
            ' The PN, description, condition, unit and quantity shown still come from the group
            ' row itself.
            FPS_PO_Sheet2.Cells(LigneCom, Constantes.FPS_COL_PO_COMMENT_PN).Value = FPS_PO_Sheet1.Cells(IndexLigne, SAVE_FPS_COL_PO_PN_PN).Value
            FPS_PO_Sheet2.Cells(LigneCom, Constantes.FPS_COL_PO_COMMENT_DESCRIPTION).Value = FPS_PO_Sheet1.Cells(IndexLigne, SAVE_FPS_COL_PO_PN_DESCRIPTION).Value
            FPS_PO_Sheet2.Cells(LigneCom, Constantes.FPS_COL_PO_COMMENT_COND).Value = FPS_PO_Sheet1.Cells(IndexLigne, SAVE_FPS_COL_PO_PN_COND).Value
            FPS_PO_Sheet2.Cells(LigneCom, Constantes.FPS_COL_PO_COMMENT_UOM).Value = FPS_PO_Sheet1.Cells(IndexLigne, SAVE_FPS_COL_PO_PN_UOM).Value
            FPS_PO_Sheet2.Cells(LigneCom, Constantes.FPS_COL_PO_COMMENT_QTY).Value = FPS_PO_Sheet1.Cells(IndexLigne, SAVE_FPS_COL_PO_PN_QTY).Value
            If Masquer Then FPS_PO_Sheet2.Rows(LigneCom).Visible = False

            If Not PO.Lignes(CInt(FPS_PO_Sheet1.Cells(IndexLigne + 1, SAVE_FPS_COL_PO_PN_INDEX).Value)).Commentaires Is Nothing Then
               For IndexComSplit = 0 To PO.Lignes(CInt(FPS_PO_Sheet1.Cells(IndexLigne + 1, SAVE_FPS_COL_PO_PN_INDEX).Value)).Commentaires.GetUpperBound(0)
                  If Not PO.Lignes(CInt(FPS_PO_Sheet1.Cells(IndexLigne + 1, SAVE_FPS_COL_PO_PN_INDEX).Value)).Commentaires(IndexComSplit).Rang = 0 Then
                     FPS_PO_Sheet2.RowCount += 1
                     LigneCom += 1
                     FPS_PO_Sheet2.Rows(LigneCom).Height = 36
                     ' These comment rows are built like those of plain lines; only the source
                     ' line (the first split row) differs.
                     FPS_PO_Sheet2.Cells(LigneCom, Constantes.FPS_COL_PO_COMMENT_INDEXCOM).Value = IndexComSplit
                     FPS_PO_Sheet2.Cells(LigneCom, Constantes.FPS_COL_PO_COMMENT_RANG).Value = PO.Lignes(CInt(FPS_PO_Sheet1.Cells(IndexLigne + 1, SAVE_FPS_COL_PO_PN_INDEX).Value)).Commentaires(IndexComSplit).Rang
                     FPS_PO_Sheet2.Cells(LigneCom, Constantes.FPS_COL_PO_COMMENT_PN).Value = Module1.AjouteRetourLigne(PO.Lignes(CInt(FPS_PO_Sheet1.Cells(IndexLigne + 1, SAVE_FPS_COL_PO_PN_INDEX).Value)).Commentaires(IndexComSplit).Valeur)
                     CellTexteSplit = New TextCellType
                     CellTexteSplit.MaxLength = 500
                     CellTexteSplit.Multiline = True
                     CellTexteSplit.WordWrap = True
                     CellTexteSplit.StringTrim = System.Drawing.StringTrimming.EllipsisWord
                     CellTexteSplit.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
                     FPS_PO_Sheet2.Cells(LigneCom, Constantes.FPS_COL_PO_COMMENT_PN).CellType = CellTexteSplit
                     FPS_PO_Sheet2.Cells(LigneCom, Constantes.FPS_COL_PO_COMMENT_PN).ColumnSpan = FPS_PO_Sheet2.ColumnCount - 1
                     FPS_PO_Sheet2.Cells(LigneCom, Constantes.FPS_COL_PO_COMMENT_PN).BackColor = Constantes.K_COLOR_SPREAD_EVENROWBACKCOLOR
                     FPS_PO_Sheet2.Cells(LigneCom, Constantes.FPS_COL_PO_COMMENT_PN).Locked = False
                     If Masquer Then FPS_PO_Sheet2.Rows(LigneCom).Visible = False
                  End If
               Next
            End If

            'On saute les lignes splittées du groupe
            IndexSplit = IndexLigne + 1
            ' The loop stops just past the last row of the order grid, so IndexSplit never goes
            ' past RowCount.
            Do While LigneSplit(IndexSplit, FPS_PO_Sheet1)
               IndexSplit += 1
               If IndexSplit = FPS_PO_Sheet1.RowCount Then Exit Do
            Loop
            ' Setting IndexLigne to IndexSplit - 1 means the For loop's increment resumes at the
            ' first row after the group, so split rows get no entry of their own.
            IndexLigne = IndexSplit - 1
            LigneCom += 1
         End If
         Masquer = False
      Next
      ChargementEnCours = False
   End Sub

#End Region

#Region "GESTION DES ONGLETS"
   'Si le commentaire est visible, on met l'icone à coté du nom de l'onglet
   Private Sub MiseAJourInfosBulle()
      Dim Text As String
      ' A non-empty comment shows icon 0 on the tab. The title is padded with eight leading spaces
      ' to make room for it.
      If Not RTB_COMMENT.Text = "" Then
         Me.TAB_COMMENT.ImageIndex = 0
         Text = Me.TAB_COMMENT.Text
         ' Trimming before padding keeps repeated calls from piling up spaces; the else branch
         ' trims the padding away and removes the icon.
         Text = Text.Trim
         Text = "        " & Text
         Me.TAB_COMMENT.Text = Text
      Else
         Text = Me.TAB_COMMENT.Text
         Me.TAB_COMMENT.Text = Text.Trim
         Me.TAB_COMMENT.ImageIndex = -1
      End If
   End Sub

#End Region

   Public Sub AfficheGeneralInfos(Optional ByVal ModeAjout As Boolean = False)
      Dim obj As Object

      ChargementEnCours = True
      ' Exchange rates are taken for the order date. The round trip through ToShortDateString
      ' keeps only the date part.
      TauxChange = Module1.getExchangeRates(CDate(PO.DateCmd.ToShortDateString))

      'Affichage des infos générales de la PO
      If ModeOuverture <> SPM_Core.Module1.ModeOuverture.AJOUT Then
         ' In any mode other than AJOUT, the order number and vendor are appended to the parent
         ' window title.
         FenParent.Text = FenParent.Text & " -- " & PO.Numero & " - " & PO.Fournisseur
      End If

      If PO.DropShipment = True Then
         PTB_DROPSHIPMENT.Image = Module1.images.GetObject("DropShipment")
         PTB_DROPSHIPMENT.Visible = True
      End If

      If InterSite Then
         'Affichage de l'icone correspondant à l'intersite
         PCB_INTERSITE.Image = Module1.images.GetObject("InterOutlet")
         PCB_INTERSITE.Visible = True
      End If

      'Affichage des infos de la PO dans les cases correspondantes 
      TBX_NUMBER.Text = PO.Numero
      TBX_USER.Text = PO.Operateur
      TBX_VENDOR.Text = PO.Fournisseur
      RTB_COMMENT.Text = PO.Commentaire

      DTP_DATE.Value = PO.DateCmd
      'Affichage de la date de délai uniquement si elle existe
      If Not PO.DateLimite = Nothing Then
         DTP_DEADLINE.Value = PO.DateLimite
         DTP_DEADLINE.Checked = True
      Else
         DTP_DEADLINE.Checked = False
      End If
      'Affichage de la date d'échéance uniquement si elle existe
      If Not PO.DateEcheance = Nothing Then
         DTP_DUEDATE.Value = PO.DateEcheance
         DTP_DUEDATE.Checked = True
      Else
         DTP_DUEDATE.Checked = False
      End If
      'Affichage de la date "a cloturer avant le" uniquement si elle existe
      If Not PO.DateACloturerAvant = Nothing Then
         DTP_TOCLOSEBEFORE.Value = PO.DateACloturerAvant
         DTP_TOCLOSEBEFORE.Visible = True
         CHB_CLOSEDATE.Checked = True
      Else
         DTP_TOCLOSEBEFORE.Visible = False
         CHB_CLOSEDATE.Checked = False
      End If

      TBX_VENDOR_REF.Text = PO.RefFournisseur

      ' Runs after RTB_COMMENT is filled, so the tab icon reflects the loaded comment.
      MiseAJourInfosBulle()

      ' An ID of 0 leaves the combo as it is. Otherwise each item is selected in turn until
      ' SelectedValue equals the stored ID; the same pattern is used for site, currency, payment
      ' mode, payment delay and VAT below.
      If Not PO.IDCriticite = 0 Then
         'retrouve l'objet
         For Each obj In CBX_PRIORITYLEVEL.Items
            CBX_PRIORITYLEVEL.SelectedItem = obj
            If CBX_PRIORITYLEVEL.SelectedValue = PO.IDCriticite Then Exit For
         Next
      End If
      If Not PO.InfosStatut.IDStatut = 0 Then
        ' The status ID is turned into a key by ComboSpreadStatus.SearchValue and then into
        ' display text through the resource manager.
        TBX_STATUS.Text = ressource.GetString(ComboSpreadStatus.SearchValue(PO.InfosStatut.IDStatut))
      End If


      Me.MiseAJourStatus()

      CHB_ACKNOWLEDGEMENT.Checked = PO.AccuseReception
      If Not PO.DateAccRece = Nothing Then
         ' The receipt date picker is only set when a date exists; otherwise it keeps its current
         ' value.
         DTP_ACKRECEIPT.Value = PO.DateAccRece
      End If

      If Not PO.IDSite = 0 Then
         'retrouve l'objet
         For Each obj In CBX_SITE.Items
            CBX_SITE.SelectedItem = obj
            If CBX_SITE.SelectedValue = PO.IDSite Then Exit For
         Next
      End If
      If Not PO.IDDevise = 0 Then
         'retrouve l'objet
         For Each obj In CBX_CURRENCY.Items
            CBX_CURRENCY.SelectedItem = obj
            If CBX_CURRENCY.SelectedValue = PO.IDDevise Then Exit For
         Next
      End If
      If Not PO.IDModePaiement = 0 Then
         'retrouve l'objet
         For Each obj In CBX_PAYMENT_MODE.Items
            CBX_PAYMENT_MODE.SelectedItem = obj
            If CBX_PAYMENT_MODE.SelectedValue = PO.IDModePaiement Then Exit For
         Next
      End If
      If Not PO.IDDelaisPaiement = 0 Then
         'retrouve l'objet
         For Each obj In CBX_PAYMENT_DELAY.Items
            CBX_PAYMENT_DELAY.SelectedItem = obj
            If CBX_PAYMENT_DELAY.SelectedValue = PO.IDDelaisPaiement Then Exit For
         Next
      End If
      If Not PO.IDTVA = 0 Then
         'retrouve l'objet
         For Each obj In CBX_VAT.Items
            CBX_VAT.SelectedItem = obj
            If CBX_VAT.SelectedValue = PO.IDTVA Then Exit For
         Next
      End If

      ' Must follow the currency lookup above, since both currency labels copy the combo's
      ' displayed text.
      Me.LBL_CURRENCY_IAT.Text = Me.CBX_CURRENCY.Text
      Me.LBL_CURRENCY_WT.Text = Me.CBX_CURRENCY.Text

      'Affichage des informations
      AfficheLignes(ModeAjout, 0, Nothing)

      ' The tab-change handler is called directly, so the currently selected general-info tab is
      ' refreshed without a real selection event.
      TAB_GENERALINFOS_SelectedIndexChanged(Me, New EventArgs)

      ' The receipts tab is marked as already loaded before AfficheReceptions fills it.
      TABRECEIPTDejaActive = True
      AfficheReceptions()

      ChargementEnCours = False
   End Sub

End Class
