' Sets up the requisition-to-PO consolidation form, checks the edited PO dataset and submits its
' changes, and keeps quantities and priorities in step while the user edits. The load handler
' styles the form and its three spreads, then calls AfficheInfos to fill them. The OK handler
' works on the DataSet bound to FPS_POLIST: it removes zero-quantity rows, collects the pending
' changes and passes them to webRequisition.reqToPO. The spread change handler works at two nested
' levels, PO lines and their restock rows. Each quantity or priority cell keeps its previous value
' in its Tag, so every edit can be applied as a difference against that value.
Imports TalvoVia.Constantes.Divers
Imports TalvoVia
Imports FarPoint.Win.Spread

Partial Public Class FRM_SelectPOToComplete
    Inherits System.Windows.Forms.Form

    Private Sub FRM_SelectPOToComplete_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' ChargementEnCours stays True across all the setup steps and is cleared only after
        ' AfficheInfos has run.
        ChargementEnCours = True
        InitStyle(Me)
        Me.BackColor = Color.LightGray
        InitMenuExtender(MenuExtender1)
        InitMenus()
        ' The spread layouts are set before AfficheInfos is called, and the requisition reference
        ' is added to the title in between.
        MiseEnFormeSpreadLgnReq()
        MiseEnFormeHeaderSpread()
        MiseEnFormeSpreadPN()

        Me.Text = Me.Text + " -- " + RefReq

        AfficheInfos()
        ChargementEnCours = False
    End Sub

    Private Sub BTN_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_OK.Click
        Dim dset As DataSet = DirectCast(Me.FPS_POLIST.DataSource, DataSet)
        ' Column 12 holds column 11 minus column 6, as the change handler computes it. So a
        ' checked line (column 7) whose column 12 is above zero has less in column 6 than in
        ' column 11, and its column 10 is set to -1.
        For i As Integer = 0 To Me.FPS_LGNREQ_Sheet1.RowCount - 1
            If Me.FPS_LGNREQ_Sheet1.Cells(i, 7).Value = True Then
                If Me.FPS_LGNREQ_Sheet1.Cells(i, 12).Value > 0 Then
                    Me.FPS_LGNREQ_Sheet1.Cells(i, 10).Value = -1
                End If
            End If
        Next

        If Me.FPS_POLIST_Sheet1.RowCount <> 0 Then
            ' Walks the relations PN → PNPO → POLgnPO → ReapproRese down to each restock row of
            ' each PO line.
            For Each PN As DataRow In dset.Tables("PN").Rows

                For Each lgnPO As DataRow In PN.GetChildRows("PNPO")
                    For Each lgnPN As DataRow In lgnPO.GetChildRows("POLgnPO")
                        For Each reapproRese As DataRow In lgnPN.GetChildRows("ReapproRese")
                            If reapproRese("QTE") = 0 Then reapproRese.Delete()
                        Next
                        ' Only PO lines with zero quantity that were added or modified are
                        ' removed; unchanged lines with zero quantity are left as they are.
                        If lgnPN("QTE") = 0 AndAlso lgnPN.RowState <> DataRowState.Unchanged Then
                            If IsDBNull(lgnPN("DEST")) Then
                                ' A line with no DEST has its nonzero restock rows turned into
                                ' standalone PO lines with DEST set to RefReq. Each new line takes
                                ' the current IDLgnPO and the counter then drops by one, so if it
                                ' held -5 the rows get -5, -6 and so on.
                                For Each reapproRese As DataRow In lgnPN.GetChildRows("ReapproRese")
                                    If reapproRese("QTE") <> 0 Then
                                        Dim NewRow As DataRow = dset.Tables("LGNPO").NewRow
                                        NewRow("IDREF") = lgnPN("IDREF")
                                        NewRow("IDCOND") = lgnPN("IDCOND")
                                        NewRow("IDCMDFOUR") = lgnPN("IDCMDFOUR")
                                        NewRow("IDUOM") = lgnPN("IDUOM")
                                        NewRow("IDUOMSTOCK") = lgnPN("IDUOMSTOCK")
                                        NewRow("IDDEPOTRECE") = lgnPN("IDDEPOTRECE")
                                        NewRow("IDLGNCMDFOUR") = IDLgnPO
                                        IDLgnPO -= 1
                                        NewRow("IDLGNCMDCLIENT") = reapproRese("IDLGNCMDCLIENT")
                                        NewRow("QTE") = reapproRese("QTE")
                                        NewRow("PRIORITE") = reapproRese("PRIORITE")
                                        NewRow("DEST") = RefReq
                                        dset.Tables("LGNPO").Rows.Add(NewRow)

                                    End If
                                Next
                                ' AcceptChanges makes an added row Unchanged, so Delete then marks
                                ' it Deleted instead of detaching it, and the deletion still shows
                                ' up in GetChanges.
                                lgnPN.AcceptChanges()
                                lgnPN.Delete()
                            Else
                                ' Delete detaches a row that is still Added, so that row never
                                ' reaches GetChanges; a modified row is marked Deleted.
                                lgnPN.Delete()
                            End If
                        End If
                    Next
                Next
            Next
        End If

        ' GetChanges returns Nothing when nothing was added, modified or deleted, and that case
        ' closes the form through the cancel path.
        dset = DirectCast(Me.FPS_POLIST.DataSource, DataSet).GetChanges(DataRowState.Added Or DataRowState.Modified Or DataRowState.Deleted)
        If Not dset Is Nothing Then
            Dim changementTypo As New FRM_Tranformation
            changementTypo.GetSetTypeDeTransformation = FRM_Tranformation.TypeTransformation.RequisitionToPO
            If changementTypo.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim selInfo() As Boolean = changementTypo.GetSelectedInfos
                ' The first flag returned by the transformation dialog decides whether IDREF is
                ' added to the PO.
                Dim AddIDRefInPO As Boolean = selInfo(0)

                DebutAttente()
                Try
                    ' The call sends the requisition id, the change set, the user, that flag, the
                    ' interoutlet checkbox, the three site selections and the index chosen in
                    ' cmbDS.
                    retour = webRequisition.reqToPO(IDReq, dset, User.IDUser, AddIDRefInPO, Me.chkInteroutletOrder.Checked, Me.cmbSite.SelectedValue, Me.cmbStoreSite1.SelectedValue, Me.cmbStoreSite2.SelectedValue, Me.cmbDS.SelectedIndex)
                Catch ex As Exception

                    Dim erreur As New FRM_Erreur(ressource.GetString("Error_SavingPO"), ex.Message + vbCr + ex.StackTrace, ressource.GetString("Title_POConsolidation"), FRM_Erreur.MessageErreurIcone.Error)
                    erreur.ShowDialog()
                    erreur.Dispose()
                    FinAttente(False)
                    Me.DialogResult = Windows.Forms.DialogResult.None
                    Exit Sub

                End Try
                ' The form closes once reqToPO has succeeded; on a failure the error dialog is
                ' shown and the form stays open.
                FinAttente(False)
                Me.Close()
            Else
                ' Cancelling the transformation dialog leaves the form open, and the bound dataset
                ' keeps the edits made above.
                dset = Nothing
            End If

        Else
            'aucune ligne
            BTN_CANCEL_Click(sender, e)
        End If
    End Sub

    Private Sub BTN_CANCEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_CANCEL.Click
        ' The OK handler also reuses this handler when there are no changes.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

#Region "Choix Table de consolidation"

    Private Sub FPS_POLIST_Change(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ChangeEventArgs) Handles FPS_POLIST.Change
        Dim sheet As SheetView = e.View.GetSheetView()

        ' Edits on the top-level sheet, which has no parent view, are ignored.
        If e.View.Parent Is Nothing Then Exit Sub

        ' The first child relation of the parent sheet gives the level of the edited sheet:
        ' "POLgnPO" means a PO-line sheet, "ReapproRese" means a restock sheet.
        Dim relation As String = e.View.Parent.GetSheetView().GetChildRelation(0)

        If relation = "POLgnPO" Then
            If IsLigneReappro(sheet, e.Row) Then
                Select Case e.Column
                    Case 5 ' modification de qte
                        ' The Tag of a restock PO line is its edited quantity plus the sum of
                        ' column 4 over its restock rows. For example, 10 with restock rows of 3
                        ' and 2 gives a Tag of 15. Rows whose value cannot be read raise
                        ' VersionNotFoundException and are skipped.
                        Dim viewReappro As SheetView = sheet.GetChildView(sheet.ActiveRowIndex, 0)

                        Dim qte As Decimal
                        For i As Integer = 0 To viewReappro.RowCount - 1
                            Try
                                qte += viewReappro.Cells(i, 4).Value
                            Catch ex As System.Data.VersionNotFoundException
                            End Try
                        Next
                        sheet.Cells(sheet.ActiveRowIndex, 5).Tag = e.View.GetSheetView().Cells(sheet.ActiveRowIndex, 5).Value + qte
                        MiseAJourQteTotale(sheet)

                    Case 13 'modification de priorite
                        ' PermutePriorite gets the old priority from the Tag and the new one from
                        ' the Value. The Tag is then updated so the next change compares against
                        ' the current value. False marks the PO-line level.
                        PermutePriorite(sheet.Cells(sheet.ActiveRowIndex, 13).Tag, sheet.Cells(sheet.ActiveRowIndex, 13).Value, sheet.ActiveRowIndex, sheet, False)
                        sheet.Cells(sheet.ActiveRowIndex, 13).Tag = sheet.Cells(sheet.ActiveRowIndex, 13).Value
                End Select
            Else
                Select Case e.Column
                    Case 5 'qte
                        ' Sorted on IDREF and IDUOM so that FindRows can look up a unit's conversion
                        ' factor for the requisition line's part by the unit's id.
                        Dim GetValue As New DataView(DirectCast(FPS_POLIST_Sheet1.DataSource, DataSet).Tables("UOMPN"), "", "IDREF, IDUOM", DataViewRowState.CurrentRows)

                        MiseAJourQteTotale(sheet)

                        Dim lgnReq As Integer = GetIndexLgnReq(sheet, e.Row, False)
                        If lgnReq <> -1 Then 'il faut modifier la qte à reaprovisionner sur la ligen reapprovisionnable,la qte ajustee
                            Dim vRea As Decimal
                            Dim uomPN As Decimal
                            ' vRea is the factor for the requisition line's unit (column 2) of its
                            ' part (column 0). uomPN is the factor for the PO's unit, taken from
                            ' column 4 of the parent row.
                            Dim cRea = GetValue.FindRows(New Object() {FPS_LGNREQ_Sheet1.Cells(lgnReq, 0).Value, FPS_LGNREQ_Sheet1.Cells(lgnReq, 2).Value})
                            If cRea.Length Then vRea = cRea(0).Row("VALEUR")

                            Dim daPN = GetValue.FindRows(New Object() {FPS_LGNREQ_Sheet1.Cells(lgnReq, 0).Value, sheet.Parent.Cells(sheet.ParentRowIndex, 4).Value})
                            If daPN.Length Then uomPN = daPN(0).Row("VALEUR")

                            If uomPN <> 0 Then
                                ' Column 6 changes by the difference between the new and old PO
                                ' quantities, each converted as qty / uomPN * vRea. For example,
                                ' old 10, new 14, uomPN 2 and vRea 1 add 2 to column 6. Column 12
                                ' is then recomputed as column 11 minus column 6.
                                FPS_LGNREQ_Sheet1.Cells(lgnReq, 6).Value = FPS_LGNREQ_Sheet1.Cells(lgnReq, 6).Value - (sheet.Cells(e.Row, 5).Tag / uomPN * vRea) + ((sheet.Cells(e.Row, 5).Value / uomPN) * vRea)
                                FPS_LGNREQ_Sheet1.Cells(lgnReq, 12).Value = FPS_LGNREQ_Sheet1.Cells(lgnReq, 11).Value - FPS_LGNREQ_Sheet1.Cells(lgnReq, 6).Value
                            End If

                            ' The Tag becomes the starting value for the next edit. It is
                            ' refreshed only when a requisition line was found.
                            sheet.Cells(e.Row, 5).Tag = sheet.Cells(e.Row, 5).Value
                            UpdateReqLineColorAndDependances(lgnReq)
                            ' Clears the pending state of the requisition line's row, so these
                            ' computed values do not show as unsaved edits.
                            FPS_LGNREQ_Sheet1.GetDataView(False).Item(lgnReq).Row.AcceptChanges()
                        Else
                            ' When no matching requisition line is found, a warning is shown; the
                            ' quantities and the Tag stay unchanged.
                            Dim erreur As New FRM_InfoErreur(ressource.GetString("Title_POConsolidation"), ressource.GetString("Error_ReqLineReqNotFound"), 0, FRM_InfoErreur.MessageErreurIcone.Warning, 0, False)
                            erreur.ShowDialog()
                            erreur.Dispose()
                        End If

                    Case 13

                        PermutePriorite(sheet.Cells(sheet.ActiveRowIndex, 13).Tag, sheet.Cells(sheet.ActiveRowIndex, 13).Value, sheet.ActiveRowIndex, sheet, False)
                        sheet.Cells(sheet.ActiveRowIndex, 13).Tag = sheet.Cells(sheet.ActiveRowIndex, 13).Value
                End Select
            End If
        ElseIf relation = "ReapproRese" Then

            Select Case e.Column
                Case 4
                    Dim GetValue As New DataView(DirectCast(FPS_POLIST_Sheet1.DataSource, DataSet).Tables("UOMPN"), "", "IDREF, IDUOM", DataViewRowState.CurrentRows)
                    Dim lgnReq As Integer = GetIndexLgnReq(sheet, e.Row, True)

                    If lgnReq <> -1 Then
                        ' The restock quantities are updated before the requisition line is
                        ' recalculated.
                        MiseAJourQteReappro(e.View.GetSheetView())

                        Dim vRea As Decimal
                        Dim uomPN As Decimal
                        Dim cRea = GetValue.FindRows(New Object() {FPS_LGNREQ_Sheet1.Cells(lgnReq, 0).Value, FPS_LGNREQ_Sheet1.Cells(lgnReq, 2).Value})
                        If cRea.Length Then vRea = cRea(0).Row("VALEUR")

                        ' For a restock row, the PO's unit sits two levels up, in column 4 of the
                        ' grandparent PO row.
                        Dim daPN = GetValue.FindRows(New Object() {FPS_LGNREQ_Sheet1.Cells(lgnReq, 0).Value, sheet.Parent.Parent.Cells(sheet.Parent.ParentRowIndex, 4).Value})
                        If daPN.Length Then uomPN = daPN(0).Row("VALEUR")

                        If uomPN <> 0 Then
                            ' Same difference as at the PO-line level, but the restock quantity is
                            ' read from column 4 and its previous value from that cell's Tag.
                            FPS_LGNREQ_Sheet1.Cells(lgnReq, 6).Value = FPS_LGNREQ_Sheet1.Cells(lgnReq, 6).Value - (sheet.Cells(e.Row, 4).Tag / uomPN * vRea) + ((sheet.Cells(e.Row, 4).Value / uomPN) * vRea)
                            FPS_LGNREQ_Sheet1.Cells(lgnReq, 12).Value = FPS_LGNREQ_Sheet1.Cells(lgnReq, 11).Value - FPS_LGNREQ_Sheet1.Cells(lgnReq, 6).Value
                        End If

                        sheet.Cells(e.Row, 4).Tag = sheet.Cells(e.Row, 4).Value
                        UpdateReqLineColorAndDependances(lgnReq)
                        FPS_LGNREQ_Sheet1.GetDataView(False).Item(lgnReq).Row.AcceptChanges()

                    Else
                        Dim erreur As New FRM_InfoErreur(ressource.GetString("Title_POConsolidation"), ressource.GetString("Error_ReqLineReqNotFound"), 0, FRM_InfoErreur.MessageErreurIcone.Warning, 0, False)
                        erreur.ShowDialog()
                        erreur.Dispose()
                    End If

                Case 6 ' modification de priorite
                    ' Restock priority lives in column 6; True marks the restock level for
                    ' PermutePriorite.
                    PermutePriorite(sheet.Cells(sheet.ActiveRowIndex, 6).Tag, sheet.Cells(sheet.ActiveRowIndex, 6).Value, sheet.ActiveRowIndex, sheet, True)
                    sheet.Cells(sheet.ActiveRowIndex, 6).Tag = sheet.Cells(sheet.ActiveRowIndex, 6).Value
            End Select

        End If
    End Sub

#End Region

End Class
