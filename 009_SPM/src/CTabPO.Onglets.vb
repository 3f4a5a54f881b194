Imports FarPoint.Win.Spread
Imports TalvoVia

Partial Public Class CTabPO
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Les onglets de la commande (contacts, adresses, transitaire, réceptions, réquisitions,
    ''' factures) sont lus la première fois qu'ils sont affichés.
    ''' </summary>
    Private Sub TAB_GENERALINFOS_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles TAB_GENERALINFOS.SelectedIndexChanged
        ' Nothing loads while the order has IDPO 0. Each tab is read once: its flag is set after
        ' the load, so later visits to the same tab skip the read.
        If TAB_GENERALINFOS.SelectedTab Is Nothing OrElse PO.IDPO = 0 Then Exit Sub
        Dim Onglet As TabPage = TAB_GENERALINFOS.SelectedTab
        If Onglet Is TAB_CONTACT AndAlso Not TABCONTACTDejaActive Then
            AfficheInfosContact()
            TABCONTACTDejaActive = True
        ElseIf Onglet Is TAB_INVOICING_ADDRESS AndAlso Not TABINVOICINGDejaActive Then
            ' One routine fills both address tabs. The character argument picks which address it
            ' shows: "F" for the invoicing tab and "L" for the delivery tab.
            AfficheInfosCoord("F"c)
            TABINVOICINGDejaActive = True
        ElseIf Onglet Is TAB_DELIVERY_ADDRESS AndAlso Not TABDELIVERYDejaActive Then
            AfficheInfosCoord("L"c)
            TABDELIVERYDejaActive = True
        ElseIf Onglet Is TAB_FORWARDINGAGENT AndAlso Not TABFORWARDINGAGENTDejaActive Then
            ' ChargementEnCours is raised during the forwarding-agent load, so handlers that test
            ' it, such as the combo handlers below, ignore the changes the load makes.
            ChargementEnCours = True
            AfficheInfosTransitaire()
            ChargementEnCours = False
            TABFORWARDINGAGENTDejaActive = True
        ElseIf Onglet Is TAB_RECEIPT AndAlso Not TABRECEIPTDejaActive Then
            AfficheReceptions()
            TABRECEIPTDejaActive = True
        ElseIf Onglet Is TAB_REQUISITION AndAlso Not TABREQUISITIONDejaActive Then
            AfficheRequisition()
            TABREQUISITIONDejaActive = True
        ElseIf Onglet Is TAB_INVOICE AndAlso Not TABInvoiceDejaActive Then
            AfficheInvoice()
            TABInvoiceDejaActive = True
        End If
    End Sub

    Private Sub BTN_Send_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Send.Click
        ' Sending goes through Print, so pending changes are offered for saving first.
        Print()
    End Sub

    ''' <summary>
    ''' La commande ne s'envoie qu'enregistrée, sans changement en cours.
    ''' </summary>
    Private Sub UpdateBtnSendPO()
        ' Visible is part of the test, so a hidden button is also left disabled. With IDPO 0 the
        ' button stays disabled even when there is no change.
        BTN_Send.Enabled = BTN_Send.Visible AndAlso Not Changement AndAlso PO.IDPO <> 0
    End Sub

    ''' <summary>
    ''' Offres du PN de la ligne active (FRM_POInfos) ; l'offre choisie revient par AjouteInfosPN.
    ''' </summary>
    Private Sub CTXMNU_PO_VIEW_INFOS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_PO_VIEW_INFOS.Click
        Dim Sheet As SheetView = FPS_PO.ActiveSheet
        Dim Ligne As Integer = Sheet.ActiveRowIndex
        Dim Frm As New FRM_POInfos
        Frm.Mode = ModeOuverture
        Frm.TousFournisseurs = True
        ' The loop walks up over split rows to the first non-split row, stopping at row 0. The P/N
        ' label and IndexLigneSpread come from that row, while SetIDPN is read from the active row
        ' itself.
        Do While LigneSplit(Ligne, Sheet) AndAlso Ligne > 0
            Ligne -= 1
        Loop
        Frm.IndexLigneSpread = Ligne
        Frm.SetLibellePN = LTrim(CStr(Sheet.Cells(Ligne, SAVE_FPS_COL_PO_PN_PN).Value))
        Frm.IndexSheetView = FPS_PO.ActiveSheetIndex
        Frm.SetIDPN = CInt(Sheet.Cells(Sheet.ActiveRowIndex, SAVE_FPS_COL_PO_PN_IDPN).Value)
        Frm.MdiParent = Me.ParentForm.MdiParent
        Frm.FenetreParent = Me.ParentForm
        ' The form joins FenEnfants only when open returns True.
        If Frm.open Then FenParent.FenEnfants.Add(Frm)
    End Sub

    ''' <summary>
    ''' Imprime la commande enregistrée (les changements en cours sont d'abord enregistrés), avec
    ''' les paramètres d'impression des lignes, dans le rapport choisi.
    ''' </summary>
    Public Sub Print()
        ' Answering No leaves without printing, and so does a failed EnregistrePO.
        If Changement Then
            If MessageBox.Show(ressource.GetString("Question_SaveChanges"), ressource.GetString("Title_PO"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then Exit Sub
            If Not EnregistrePO(True) Then Exit Sub
        End If
        ' An order with IDPO 0 has nothing to print, whether or not a save was attempted.
        If PO.IDPO = 0 Then Exit Sub
        Try
            Dim Choix As New FRM_SelectReport("PO", True, FRM_SelectReport.TypeDoc.PO, PO.IDPO)
            ' The order's send information is handed to the dialog, and the value read back from
            ' it is what setPrintTraceInfo receives below.
            Choix.GetSetInfosEnvoi = PO.InfosEnvoi
            ' Cancel or an empty file name skips printing. FinAttente still runs after the Try.
            If Choix.ShowDialog = DialogResult.OK AndAlso Choix.FileName <> "" Then
                DebutAttente()
                ' The line print settings are recorded before the data source is built from
                ' LignesPN.
                EnregistrementParametresImpression()
                Dim Document As New CrystalDecisions.CrystalReports.Engine.ReportDocument
                Document.Load(Choix.FileName)
                Document.SetDataSource(webPO.getPrintInfos(New Integer() {PO.IDPO}, -1, LignesPN))
                Dim Rapport As New FRM_Report(ressource.GetString("Title_PO"))
                Rapport.MdiParent = Me.ParentForm.MdiParent
                Rapport.FenetreParent = Me.ParentForm
                Rapport.CRV_Viewer.ReportSource = Document
                Rapport.ExportFileName = PO.Numero
                Rapport.Show()
                ' Envoyée : la commande passe en attente de réception (setPrintTraceInfo).
                If Choix.RDB_SENT.Checked Then
                    webPO.setPrintTraceInfo(PO.IDPO, CType(Choix.GetSetInfosEnvoi, CPO.SEnvoi), True, Nothing)
                    ' RefreshDoc runs after the trace is written, so the control reloads with the
                    ' new state.
                    RefreshDoc()
                End If
            End If
        Catch ex As Exception
            ' A failure in loading, building or showing the report, or in writing the trace, ends
            ' up here with its message and stack trace.
            Dim Msg As New FRM_Erreur(ressource.GetString("Error_GettingReport"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_PO"), FRM_Erreur.MessageErreurIcone.Error)
            Msg.ShowDialog()
            Msg.Dispose()
        End Try
        ' This runs on every path past the Try, including a cancelled dialog where DebutAttente
        ' was never called.
        FinAttente(False)
    End Sub

#Region "Combos des lignes"
    ''' <summary>
    ''' Le dépôt de réception choisi passe dans la ligne de commande.
    ''' </summary>
    Private Sub ComboSpreadPOStore_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Changes made while code fills the grid are ignored, so only user choices reach the PO
        ' line.
        If ChargementEnCours Then Exit Sub
        Dim Sheet As SheetView = FPS_PO.ActiveSheet
        ' The INDEX cell maps the grid row to its position in PO.Lignes and EtatsLignes. For
        ' example, active row 5 holding INDEX 2 updates PO.Lignes(2).
        Dim Index As Integer = CInt(Sheet.Cells(Sheet.ActiveRowIndex, SAVE_FPS_COL_PO_PN_INDEX).Value)
        PO.Lignes(Index).IDDepotReception = CInt(Sheet.Cells(Sheet.ActiveRowIndex, SAVE_FPS_COL_PO_PN_STORERECE).Value)
        ' Flagging the line Etat.Change and calling SetChangement records the edit for saving.
        EtatsLignes(Index) = Etat.Change
        SetChangement(True)
    End Sub

    ''' <summary>
    ''' L'unité de stock choisie passe dans la ligne, avec son facteur de conversion et sa
    ''' divisibilité.
    ''' </summary>
    Private Sub ComboSpreadStockUOM_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If ChargementEnCours Then Exit Sub
        Dim Sheet As SheetView = FPS_PO.ActiveSheet
        Dim Ligne As Integer = Sheet.ActiveRowIndex
        Dim Index As Integer = CInt(Sheet.Cells(Ligne, SAVE_FPS_COL_PO_PN_INDEX).Value)
        Dim IDUOM As Integer = CInt(Sheet.Cells(Ligne, SAVE_FPS_COL_PO_PN_STOCKUOM).Value)
        ' ChargementEnCours stays raised while the conversion and divisibility cells are written,
        ' so handlers testing it, this one included, ignore those writes. It is cleared before the
        ' line is flagged.
        ChargementEnCours = True
        PO.Lignes(Index).IDStockUOM = IDUOM
        ' Both values are derived from the PO line at Index and the chosen unit ID, after
        ' IDStockUOM has already been updated.
        Sheet.Cells(Ligne, SAVE_FPS_COL_PO_PN_CONVUOMREF).Value = GetFacteurConvUOMRef(Index, IDUOM)
        Sheet.Cells(Ligne, SAVE_FPS_COL_PO_PN_DIVUOM).Value = IsUOMDiv(Index, IDUOM)
        ChargementEnCours = False
        EtatsLignes(Index) = Etat.Change
        SetChangement(True)
    End Sub
#End Region

End Class
