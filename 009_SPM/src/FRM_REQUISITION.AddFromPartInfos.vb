Imports VB = Microsoft.VisualBasic
Imports SpreadMVP
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports System.Math
Imports System.ComponentModel
Imports TalvoVia
Imports AMS_WpfUserControl
Partial Public Class FRM_REQUISITION
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument, I_Document_InfosAble
    ''' <summary>
    ''' Called with the info form as sender. Only the first entry of its GetInfosPN list is read, as
    ''' an object array whose fixed positions feed the line fields below. ChargementEnCours stays
    ''' True for the whole method and is reset to False at the end and on the one early exit. The
    ''' method first looks for a row already matching the chosen source, then either fills the
    ''' selected line, adds a line after a similar row, loads the part and its alternates from the
    ''' service, or adds an alternate line.
    ''' </summary>
    Public Sub AjouteInfosPN(ByVal sender As Object) Implements I_Document_InfosAble.AjouteInfosPN
        ChargementEnCours = True
        Dim ligneSel As Integer
        Dim IDPN As Integer
        Dim PN As String
        Dim Description As String
        Dim TypeAlternate As String
        Dim exist As Boolean = False
        Dim prev As Integer
        Dim sheetV As FarPoint.Win.Spread.SheetView
        Dim Certif As CCert
        Dim BlankStep As Boolean
        Dim ArrayPNInfo As System.Collections.ArrayList = CType(sender, FRM_RequisitionInfos).GetInfosPN
        Dim PNDuStock As Boolean = False
        Dim InfosPN As Object() = CType(ArrayPNInfo(0), Object())
        Dim rang As Integer
        Dim positionParent As Integer
        Dim Origine As String
        Dim RangPrincipal As Integer
        Dim PN_PNPROVIDER As CLigneRequisition()
        ' An info array with an upper bound below 10 marks a stock part. Positions 10 to 13 (lead
        ' time, MOQ, MOV, MLV) are read further down only when PNDuStock is False, so a shorter
        ' stock array is never indexed past its end there.
        If InfosPN.GetUpperBound(0) < 10 Then
            PNDuStock = True
        Else
            UpdateConsolidation()
        End If
        Origine = ""
        ' A 16-element array carries an origin, read here, and positions 14 and 15, which are
        ' copied as the kit work order and the maximum quantity. With any other length, Origine
        ' stays "" for the identity check, although position 1 is still copied into each line's
        ' Origine.
        If CType(ArrayPNInfo(0), Object()).Length = 16 Then
            Origine = ArrayPNInfo(0)(1)
        End If
        ' The row and sheet come from the info form. The part ID is read from the selected row
        ' before that row may move at the index check below.
        ligneSel = CType(sender, FRM_RequisitionInfos).IndexLigneSpread
        sheetV = FPS_REQUISITION.Sheets(CType(sender, FRM_RequisitionInfos).IndexSheetView)
        IDPN = CType(sheetV.Cells(ligneSel, SAVE_FPS_COL_REQUISITION_PN_IDPN).Value, Integer)
        ' From a split row, rang walks up to the first row that is not a split row, and the part
        ' text is read from the row below it. Example: a non-split row at 4 and split rows at 5
        ' and 6, with row 6 selected: rang stops at 4 and the part, description and alternate type
        ' come from row 5.
        If LigneSplit(ligneSel, sheetV) Then
            rang = ligneSel
            While LigneSplit(rang, sheetV)
                rang = rang - 1
            End While
            PN = LTrim(CType(sheetV.Cells(rang + 1, SAVE_FPS_COL_REQUISITION_PN_PN).Value, String))
            Description = CType(sheetV.Cells(rang + 1, SAVE_FPS_COL_REQUISITION_PN_DESCRIPTION).Value, String)
            TypeAlternate = CType(sheetV.Cells(rang + 1, SAVE_FPS_COL_REQUISITION_PN_TYPEALTERNATE).Value, String)
        Else
            PN = LTrim(CType(sheetV.Cells(ligneSel, SAVE_FPS_COL_REQUISITION_PN_PN).Value, String))
            Description = CType(sheetV.Cells(ligneSel, SAVE_FPS_COL_REQUISITION_PN_DESCRIPTION).Value, String)
            TypeAlternate = CType(sheetV.Cells(ligneSel, SAVE_FPS_COL_REQUISITION_PN_TYPEALTERNATE).Value, String)
        End If
        ' -1 means no parent row. Only the alternate branch below sets a real position.
        positionParent = -1
        ' When the selected row's index cell holds -1, the next row is used from here on, so every
        ' later read of the index column at ligneSel gets a line index.
        If sheetV.Cells(ligneSel, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value = -1 Then
            ligneSel = ligneSel + 1
        End If
        ' This call takes the line index, not the grid row. True sends the search down the
        ' main-line path and False down the alternate path, and the same flag later picks the
        ' display routine and the kind of line that is added.
        BlankStep = LignePrincipale(CType(sheetV.Cells(ligneSel, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value, Integer))
        prev = -1
        ' Position 7 holds either a certificate group or a single certificate. From a group, only
        ' the entry keyed -1 is used, and it goes through CopyType and is flagged
        ' isFromOtherTable. When that key is absent, Certif stays Nothing.
        If TypeOf (ArrayPNInfo(0)(7)) Is CCertGroupe Then
            Dim ceecertgroupe As CCertGroupe = CType(ArrayPNInfo(0)(7), CCertGroupe)
            If ceecertgroupe.Dic.ContainsKey(-1) Then
                Certif = ceecertgroupe.Dic(-1)
            End If
            If Not Certif Is Nothing Then
                Certif = Certif.CopyType
                Certif.isFromOtherTable = True
            End If
        Else
            Certif = CType(ArrayPNInfo(0)(7), CCert)
        End If
        ' Every row that passes LigneASplitter sets prev, so prev ends on the last such row in the
        ' sheet. When position 8 is empty, a row counts as already present through LigneIdentique
        ' on the supplier, the UOM, the certificate and the origin. Otherwise the row's line ID
        ' must equal position 8.
        If BlankStep Then
            If ArrayPNInfo(0)(8) = Nothing Then
                Dim js As Integer
                For js = 0 To sheetV.RowCount - 1
                    If Not LigneGroupe(js, sheetV) AndAlso LignePrincipale(js, sheetV) AndAlso LigneASplitter(sheetV, js, IDPN, ArrayPNInfo(0)(2)) Then
                        prev = js
                        If LigneIdentique(sheetV, js, ArrayPNInfo(0)(0), ArrayPNInfo(0)(4), Certif, Origine) Then
                            exist = True
                        End If
                    End If
                Next
            Else
                Dim js As Integer
                For js = 0 To sheetV.RowCount - 1
                    If Not LigneGroupe(js, sheetV) AndAlso LignePrincipale(js, sheetV) AndAlso LigneASplitter(sheetV, js, IDPN, ArrayPNInfo(0)(2)) Then
                        prev = js
                        If sheetV.Cells(js, SAVE_FPS_COL_REQUISITION_PN_IDLGNE).Value = ArrayPNInfo(0)(8) Then
                            exist = True
                        End If
                    End If
                Next
            End If
        Else
            ' max walks up over the alternate rows and then steps forward one row, so it lands on
            ' the first row of the alternate block. Example: rows 4 and 5 are alternate rows, row
            ' 3 is not, and row 5 is selected: max ends at 4 and positionParent starts at 3.
            Dim max As Integer
            max = ligneSel
            While LigneInterchange(max, sheetV)
                max = max - 1
            End While
            max = max + 1
            positionParent = max - 1
            ' positionParent then moves up past any split rows. If it lands on a group row, it
            ' moves down one row, so it ends on the first row below that group.
            While LigneSplit(positionParent, sheetV)
                positionParent = positionParent - 1
            End While
            If LigneGroupe(positionParent, sheetV) Then
                positionParent = positionParent + 1
            End If
            ' The scan runs down from the block's first row while each row is a group row or its
            ' line is an alternate. It stops at the last grid row so that top never passes
            ' RowCount - 1. prev and exist are set by the same tests as in the main-line branch.
            Dim top As Integer = max
            If ArrayPNInfo(0)(8) = Nothing Then
                While LigneGroupe(top, sheetV) OrElse LigneInterchange(CType(sheetV.Cells(top, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value, Integer))
                    If LigneASplitter(sheetV, top, IDPN, ArrayPNInfo(0)(2)) Then
                        prev = top
                        If LigneIdentique(sheetV, top, ArrayPNInfo(0)(0), ArrayPNInfo(0)(4), Certif, Origine) Then
                            exist = True
                        End If
                    End If
                    If top < sheetV.RowCount - 1 Then
                        top = top + 1
                    Else
                        Exit While
                    End If
                End While
            Else
                While LigneGroupe(top, sheetV) OrElse LigneInterchange(CType(sheetV.Cells(top, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value, Integer))
                    If LigneASplitter(sheetV, top, IDPN, ArrayPNInfo(0)(2)) Then
                        prev = top
                        If sheetV.Cells(top, SAVE_FPS_COL_REQUISITION_PN_IDLGNE).Value = ArrayPNInfo(0)(8) Then
                            exist = True
                        End If
                    End If
                    If top < sheetV.RowCount - 1 Then
                        top = top + 1
                    Else
                        Exit While
                    End If
                End While
            End If
        End If
        ' When a matching row already exists, nothing is added, but the change flags at the end
        ' are still set.
        If Not exist Then
            ' An empty origin cell on the selected row means that row's own line is filled in
            ' place, and no new line is created.
            If sheetV.Cells(ligneSel, SAVE_FPS_COL_REQUISITION_PN_IDTIERSORIGIN).Value = Nothing Then
                Dim ns As Integer = CType(sheetV.Cells(ligneSel, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value, Integer)
                Requisition.Lignes(ns).Selection = True
                Requisition.Lignes(ns).IDPN = IDPN
                Requisition.Lignes(ns).PN = PN
                Requisition.Lignes(ns).Description = Description
                Requisition.Lignes(ns).TypeInterchange = TypeAlternate
                Requisition.Lignes(ns).IDTiersOrigine = ArrayPNInfo(0)(0)
                Requisition.Lignes(ns).Origine = ArrayPNInfo(0)(1)
                Requisition.Lignes(ns).IDCond = ArrayPNInfo(0)(2)
                Requisition.Lignes(ns).Condition = ArrayPNInfo(0)(3)
                Requisition.Lignes(ns).IDUOMAchat = ArrayPNInfo(0)(4)
                Requisition.Lignes(ns).IDUOMVente = ArrayPNInfo(0)(4)
                Requisition.Lignes(ns).PrixUnitaireAchat = ArrayPNInfo(0)(5)
                ' The purchase currency is found by looking up the text at position 9 in the
                ' grid's currency combo. The sale currency always follows the form's currency box.
                Requisition.Lignes(ns).IDDeviseAchat = ComboSpreadRequisitionSaleUnitCurr.SearchText(ArrayPNInfo(0)(9))
                Requisition.Lignes(ns).IDDeviseVente = CBX_CURRENCY.SelectedValue
                ' A certificate group is created when the line has none. A stock part's
                ' certificate is stored under the ID from position 8, and any other part's under
                ' -1, the same key read from the group at the top.
                If Requisition.Lignes(ns).Certif Is Nothing Then
                    Requisition.Lignes(ns).Certif = New CCertGroupe
                End If
                If PNDuStock Then
                    If Not ArrayPNInfo(0)(7) Is Nothing Then
                        Requisition.Lignes(ns).Certif.addCertif(ArrayPNInfo(0)(8), Certif)
                    End If
                Else
                    If Not ArrayPNInfo(0)(7) Is Nothing Then
                        Requisition.Lignes(ns).Certif.addCertif(-1, Certif)
                    End If
                End If
                Requisition.Lignes(ns).IDLigneEntreeForcee = ArrayPNInfo(0)(8)
                Requisition.Lignes(ns).PNDuStock = PNDuStock
                Requisition.Lignes(ns).m_ExchangeRateDate = Now
                If CType(ArrayPNInfo(0), Object()).Length = 16 Then
                    Requisition.Lignes(ns).IDKIT_WorkOrder = CInt(ArrayPNInfo(0)(14))
                    Requisition.Lignes(ns).MaxQte = CDec(ArrayPNInfo(0)(15))
                End If
                ' Only the line filled in place gets its UOM from the web service. Added lines
                ' copy the UOM of the line at row prev.
                Requisition.Lignes(ns).UOM = webRequisition.getUOM(IDPN)
                If Not PNDuStock Then
                    Requisition.Lignes(ns).DelaisAchat = ArrayPNInfo(0)(10)
                    Requisition.Lignes(ns).MOQAchat = ArrayPNInfo(0)(11)
                    Requisition.Lignes(ns).MOVAchat = ArrayPNInfo(0)(12)
                    Requisition.Lignes(ns).MLVAchat = ArrayPNInfo(0)(13)
                End If
                If Not Client Is Nothing AndAlso Client.idincoterm > 0 Then Requisition.Lignes(ns).IDIncoterm = Client.idincoterm
                AfficheInfosCommunesLigne(ns, ligneSel, sheetV)
                ' The line is marked Change after it is displayed.
                Me.EtatsLignes(ns) = Etat.Change
            ElseIf prev <> -1 Then
                ' A new line is appended after the last line. Lignes must already hold a line
                ' here, because GetUpperBound is called on it.
                Dim IdxNouvlleLigne As Integer = Requisition.Lignes.GetUpperBound(0) + 1
                ReDim Preserve Requisition.Lignes(IdxNouvlleLigne)
                Requisition.Lignes(IdxNouvlleLigne) = New CLigneRequisition
                Requisition.Lignes(IdxNouvlleLigne).m_ID = 0
                ' A parent rank is set only when the alternate branch has found a parent row.
                If Not (positionParent = -1) Then
                    Requisition.Lignes(IdxNouvlleLigne).RangParent = Requisition.Lignes(CType(sheetV.Cells(positionParent, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value, Integer)).Rang
                End If
                Requisition.Lignes(IdxNouvlleLigne).Selection = True
                Requisition.Lignes(IdxNouvlleLigne).IDPN = IDPN
                Requisition.Lignes(IdxNouvlleLigne).PN = PN
                Requisition.Lignes(IdxNouvlleLigne).Description = Description
                Requisition.Lignes(IdxNouvlleLigne).TypeInterchange = TypeAlternate
                Requisition.Lignes(IdxNouvlleLigne).IDTiersOrigine = ArrayPNInfo(0)(0)
                Requisition.Lignes(IdxNouvlleLigne).Origine = ArrayPNInfo(0)(1)
                Requisition.Lignes(IdxNouvlleLigne).IDCond = ArrayPNInfo(0)(2)
                Requisition.Lignes(IdxNouvlleLigne).Condition = ArrayPNInfo(0)(3)
                Requisition.Lignes(IdxNouvlleLigne).IDUOMAchat = ArrayPNInfo(0)(4)
                Requisition.Lignes(IdxNouvlleLigne).IDUOMVente = ArrayPNInfo(0)(4)
                Requisition.Lignes(IdxNouvlleLigne).PrixUnitaireAchat = ArrayPNInfo(0)(5)
                Requisition.Lignes(IdxNouvlleLigne).IDDeviseAchat = ComboSpreadRequisitionSaleUnitCurr.SearchText(ArrayPNInfo(0)(9))
                Requisition.Lignes(IdxNouvlleLigne).IDDeviseVente = CBX_CURRENCY.SelectedValue
                If Requisition.Lignes(IdxNouvlleLigne).Certif Is Nothing Then
                    Requisition.Lignes(IdxNouvlleLigne).Certif = New CCertGroupe
                End If
                If PNDuStock Then
                    If Not ArrayPNInfo(0)(7) Is Nothing Then
                        Requisition.Lignes(IdxNouvlleLigne).Certif.addCertif(ArrayPNInfo(0)(8), Certif)
                    End If
                Else
                    If Not ArrayPNInfo(0)(7) Is Nothing Then
                        Requisition.Lignes(IdxNouvlleLigne).Certif.addCertif(-1, Certif)
                    End If
                End If
                Requisition.Lignes(IdxNouvlleLigne).PNDuStock = PNDuStock
                Requisition.Lignes(IdxNouvlleLigne).IDLigneEntreeForcee = ArrayPNInfo(0)(8)

                Requisition.Lignes(IdxNouvlleLigne).m_ExchangeRateDate = Now
                If Not PNDuStock Then
                    Requisition.Lignes(IdxNouvlleLigne).DelaisAchat = ArrayPNInfo(0)(10)
                    Requisition.Lignes(IdxNouvlleLigne).MOQAchat = ArrayPNInfo(0)(11)
                    Requisition.Lignes(IdxNouvlleLigne).MOVAchat = ArrayPNInfo(0)(12)
                    Requisition.Lignes(IdxNouvlleLigne).MLVAchat = ArrayPNInfo(0)(13)
                End If
                ' The new line ranks one past the line at row prev, the last matching row found by
                ' the scan. It also takes that line's UOM and the CopyObject result of its
                ' characteristics. The quantity is copied only when the requisition itself has a
                ' kit work order.
                Requisition.Lignes(IdxNouvlleLigne).Rang = Requisition.Lignes(CType(sheetV.Cells(prev, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value, Integer)).Rang + 1
                Requisition.Lignes(IdxNouvlleLigne).UOM = Requisition.Lignes(CType(sheetV.Cells(prev, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value, Integer)).UOM
                Requisition.Lignes(IdxNouvlleLigne).Caracteristiques = CopyObject(Requisition.Lignes(CType(sheetV.Cells(prev, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value, Integer)).Caracteristiques)
                If Requisition.IDKIT_WorkOrder > 0 Then Requisition.Lignes(IdxNouvlleLigne).Qte = Requisition.Lignes(CType(sheetV.Cells(prev, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value, Integer)).Qte
                If CType(ArrayPNInfo(0), Object()).Length = 16 Then
                    Requisition.Lignes(IdxNouvlleLigne).IDKIT_WorkOrder = CInt(ArrayPNInfo(0)(14))
                    Requisition.Lignes(IdxNouvlleLigne).MaxQte = CDec(ArrayPNInfo(0)(15))
                End If

                ' EtatsLignes grows by one, with Change at its new last index, so it keeps the
                ' same length and order as Lignes. EtatsCommentaires grows by one as well, but no
                ' value is set for the new entry.
                RangNouvelleLigne = RangNouvelleLigne + 1
                ReDim Preserve Me.EtatsLignes(Me.EtatsLignes.GetUpperBound(0) + 1)
                Me.EtatsLignes(Me.EtatsLignes.GetUpperBound(0)) = Etat.Change
                ReDim Preserve Me.EtatsCommentaires(Me.EtatsCommentaires.GetUpperBound(0) + 1)
                If Not Client Is Nothing AndAlso Client.idincoterm > 0 Then Requisition.Lignes(IdxNouvlleLigne).IDIncoterm = Client.idincoterm
                ' The display routine matches the branch that found prev. Item numbers are then
                ' recomputed and shown again.
                If BlankStep Then
                    AfficheLignePrincipale(IdxNouvlleLigne, sheetV)

                Else
                    AfficheLigneInterchange(IdxNouvlleLigne, sheetV)
                End If
                recalculNroitem()
                AfficheNumeroItem(sheetV)

            ElseIf BlankStep Then
                ' The service returns the part's line set for the selected site. On failure, an
                ' error dialog shows the message and stack trace, ChargementEnCours is reset, and
                ' the method returns before any line or change flag is touched.
                Try
                    PN_PNPROVIDER = webRequisition.getInterchangePN(New Integer() {IDPN}, CInt(Me.CBX_SITE.SelectedValue), 0)
                Catch ex As Exception
                    Dim frmErr As FRM_Erreur = New FRM_Erreur(ressource.GetString("Error_GettingPNInfo") _
                                                        , ex.Message + Chr(13) + ex.StackTrace _
                                                        , ressource.GetString("Title_Requisition") _
                                                        , FRM_Erreur.MessageErreurIcone.Error)
                    frmErr.ShowDialog()
                    frmErr.Dispose()
                    ChargementEnCours = False
                    Exit Sub
                End Try
                ' The item-number state is captured before any line is appended, so
                ' RenumeroItemSince can renumber from that point after the new lines are shown.
                Dim ArticleAvant As ValeurpourNrItem = CalculValeurpourNrItem()
                Dim rg As Integer
                ' Each returned line takes the next rank from RangNouvelleLigne. A line whose
                ' RangParent is 0 becomes the current main line, and each later line with a parent
                ' is re-pointed to that main line's rank. Example: [main, alternate, alternate]
                ' with RangNouvelleLigne = 10 gives ranks 10, 11 and 12, both parents become 10,
                ' and the counter ends at 13.
                For rg = 0 To PN_PNPROVIDER.GetUpperBound(0)
                    PN_PNPROVIDER(rg).Rang = RangNouvelleLigne
                    If Not PN_PNPROVIDER(rg).RangParent = 0 Then
                        PN_PNPROVIDER(rg).RangParent = RangPrincipal
                    Else
                        RangPrincipal = RangNouvelleLigne
                    End If
                    RangNouvelleLigne = RangNouvelleLigne + 1
                Next
                For rg = 0 To PN_PNPROVIDER.GetUpperBound(0)
                    PN_PNPROVIDER(rg).m_ExchangeRateDate = Now
                Next
                ' A requisition with no lines starts at index 0. The array grows by the number of
                ' returned lines, and CopyTo places them from NewIndex on.
                Dim NewIndex As Integer
                If Requisition.Lignes Is Nothing Then
                    NewIndex = 0
                Else
                    NewIndex = Requisition.Lignes.GetUpperBound(0) + 1
                End If
                ReDim Preserve Requisition.Lignes(NewIndex + PN_PNPROVIDER.GetUpperBound(0))
                PN_PNPROVIDER.CopyTo(Requisition.Lignes, NewIndex)
                PN_PNPROVIDER = Nothing
                Requisition.Lignes(NewIndex).m_ID = 0

                ' Only the first returned line, at NewIndex, receives the supplier, condition,
                ' price, currency and certificate from the info array. The other returned lines
                ' keep what the service gave them.
                Requisition.Lignes(NewIndex).Selection = True
                Requisition.Lignes(NewIndex).IDTiersOrigine = ArrayPNInfo(0)(0)
                Requisition.Lignes(NewIndex).Origine = ArrayPNInfo(0)(1)
                Requisition.Lignes(NewIndex).IDCond = ArrayPNInfo(0)(2)
                Requisition.Lignes(NewIndex).Condition = ArrayPNInfo(0)(3)
                Requisition.Lignes(NewIndex).IDUOMAchat = ArrayPNInfo(0)(4)
                Requisition.Lignes(NewIndex).IDUOMVente = ArrayPNInfo(0)(4)
                Requisition.Lignes(NewIndex).PrixUnitaireAchat = ArrayPNInfo(0)(5)
                Requisition.Lignes(NewIndex).IDDeviseAchat = ComboSpreadRequisitionSaleUnitCurr.SearchText(ArrayPNInfo(0)(9))
                Requisition.Lignes(NewIndex).IDDeviseVente = CBX_CURRENCY.SelectedValue
                If Requisition.Lignes(NewIndex).Certif Is Nothing Then
                    Requisition.Lignes(NewIndex).Certif = New CCertGroupe
                End If
                If PNDuStock Then
                    If Not ArrayPNInfo(0)(7) Is Nothing Then
                        Requisition.Lignes(NewIndex).Certif.addCertif(ArrayPNInfo(0)(8), Certif)
                    End If
                Else
                    If Not ArrayPNInfo(0)(7) Is Nothing Then
                        Requisition.Lignes(NewIndex).Certif.addCertif(-1, Certif)
                    End If
                End If
                Requisition.Lignes(NewIndex).PNDuStock = PNDuStock
                Requisition.Lignes(NewIndex).IDLigneEntreeForcee = ArrayPNInfo(0)(8)

                If Not PNDuStock Then
                    Requisition.Lignes(NewIndex).DelaisAchat = ArrayPNInfo(0)(10)
                    Requisition.Lignes(NewIndex).MOQAchat = ArrayPNInfo(0)(11)
                    Requisition.Lignes(NewIndex).MOVAchat = ArrayPNInfo(0)(12)
                    Requisition.Lignes(NewIndex).MLVAchat = ArrayPNInfo(0)(13)
                End If
                If CType(ArrayPNInfo(0), Object()).Length = 16 Then
                    Requisition.Lignes(NewIndex).IDKIT_WorkOrder = CInt(ArrayPNInfo(0)(14))
                    Requisition.Lignes(NewIndex).MaxQte = CDec(ArrayPNInfo(0)(15))
                End If
                If Not Client Is Nothing AndAlso Client.idincoterm > 0 Then Requisition.Lignes(NewIndex).IDIncoterm = Client.idincoterm


                ' The lines are shown from NewIndex on while the loading flag is held. Items are
                ' then renumbered from the point captured before the append.
                ChargementEnCours = True
                AfficheLignes(True, NewIndex, sheetV)
                RenumeroItemSince(ArticleAvant, True)
                ChargementEnCours = False
            Else
                ' In this case the selected row has an origin, no similar row was found and the
                ' row is not a main line, so the alternate branch above always set positionParent.
                ' The new alternate line takes its parent rank and item from the line at that row.
                Dim IdxNouvlleLigne As Integer = Requisition.Lignes.GetUpperBound(0) + 1

                ReDim Preserve Requisition.Lignes(IdxNouvlleLigne)
                Requisition.Lignes(IdxNouvlleLigne) = New CLigneRequisition
                Requisition.Lignes(IdxNouvlleLigne).m_ID = 0

                If Not (positionParent = -1) Then
                    Requisition.Lignes(IdxNouvlleLigne).RangParent = Requisition.Lignes(CType(sheetV.Cells(positionParent, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value, Integer)).Rang
                End If
                Requisition.Lignes(IdxNouvlleLigne).Selection = True
                Requisition.Lignes(IdxNouvlleLigne).IDPN = IDPN
                Requisition.Lignes(IdxNouvlleLigne).PN = PN
                Requisition.Lignes(IdxNouvlleLigne).Description = Description
                Requisition.Lignes(IdxNouvlleLigne).TypeInterchange = TypeAlternate
                Requisition.Lignes(IdxNouvlleLigne).IDTiersOrigine = ArrayPNInfo(0)(0)
                Requisition.Lignes(IdxNouvlleLigne).Origine = ArrayPNInfo(0)(1)
                Requisition.Lignes(IdxNouvlleLigne).IDCond = ArrayPNInfo(0)(2)
                Requisition.Lignes(IdxNouvlleLigne).Condition = ArrayPNInfo(0)(3)
                Requisition.Lignes(IdxNouvlleLigne).IDUOMAchat = ArrayPNInfo(0)(4)
                Requisition.Lignes(IdxNouvlleLigne).IDUOMVente = ArrayPNInfo(0)(4)
                Requisition.Lignes(IdxNouvlleLigne).PrixUnitaireAchat = ArrayPNInfo(0)(5)
                Requisition.Lignes(IdxNouvlleLigne).IDDeviseAchat = ComboSpreadRequisitionSaleUnitCurr.SearchText(ArrayPNInfo(0)(9))
                Requisition.Lignes(IdxNouvlleLigne).IDDeviseVente = CBX_CURRENCY.SelectedValue
                If Requisition.Lignes(IdxNouvlleLigne).Certif Is Nothing Then
                    Requisition.Lignes(IdxNouvlleLigne).Certif = New CCertGroupe
                End If
                If PNDuStock Then
                    If Not ArrayPNInfo(0)(7) Is Nothing Then
                        Requisition.Lignes(IdxNouvlleLigne).Certif.addCertif(ArrayPNInfo(0)(8), Certif)
                    End If
                Else
                    If Not ArrayPNInfo(0)(7) Is Nothing Then
                        Requisition.Lignes(IdxNouvlleLigne).Certif.addCertif(-1, Certif)
                    End If
                End If

                If Not Client Is Nothing AndAlso Client.idincoterm > 0 Then Requisition.Lignes(IdxNouvlleLigne).IDIncoterm = Client.idincoterm
                Requisition.Lignes(IdxNouvlleLigne).PNDuStock = PNDuStock
                Requisition.Lignes(IdxNouvlleLigne).IDLigneEntreeForcee = ArrayPNInfo(0)(8)
                Requisition.Lignes(IdxNouvlleLigne).m_ExchangeRateDate = Now
                Requisition.Lignes(IdxNouvlleLigne).m_Item = Requisition.Lignes(CType(sheetV.Cells(positionParent, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value, Integer)).m_Item
                If Not PNDuStock Then
                    Requisition.Lignes(IdxNouvlleLigne).DelaisAchat = ArrayPNInfo(0)(10)
                    Requisition.Lignes(IdxNouvlleLigne).MOQAchat = ArrayPNInfo(0)(11)
                    Requisition.Lignes(IdxNouvlleLigne).MOVAchat = ArrayPNInfo(0)(12)
                    Requisition.Lignes(IdxNouvlleLigne).MLVAchat = ArrayPNInfo(0)(13)
                End If
                If CType(ArrayPNInfo(0), Object()).Length = 16 Then
                    Requisition.Lignes(IdxNouvlleLigne).IDKIT_WorkOrder = CInt(ArrayPNInfo(0)(14))
                    Requisition.Lignes(IdxNouvlleLigne).MaxQte = CDec(ArrayPNInfo(0)(15))
                End If
                ' prev starts at the selected row. If that row is a split row and not the last
                ' grid row, prev moves down past the split rows, then steps back when it has
                ' stopped on the first row after them. Example: split rows at 5, 6 and 7, row 8
                ' not split, row 5 selected: prev reaches 8 and then returns to 7.
                prev = ligneSel ' j'ajoute la ligne avant l'interchange

                If Not prev = sheetV.RowCount - 1 AndAlso LigneSplit(prev, sheetV) Then
                    While LigneSplit(prev, sheetV)
                        If Not prev = sheetV.RowCount - 1 Then
                            prev = prev + 1
                        Else
                            Exit While
                        End If
                    End While
                    If LigneSplit(prev - 1, sheetV) And Not LigneSplit(prev, sheetV) Then
                        prev = prev - 1
                    End If
                End If
                ' The rank is one past the line at prev, which is the selected row or the last of
                ' its split rows. UOM and characteristics come from the same line.
                Requisition.Lignes(IdxNouvlleLigne).Rang = Requisition.Lignes(CType(sheetV.Cells(prev, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value, Integer)).Rang + 1
                Requisition.Lignes(IdxNouvlleLigne).UOM = Requisition.Lignes(CType(sheetV.Cells(prev, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value, Integer)).UOM
                Requisition.Lignes(IdxNouvlleLigne).Caracteristiques = CopyObject(Requisition.Lignes(CType(sheetV.Cells(prev, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value, Integer)).Caracteristiques)

                RangNouvelleLigne = RangNouvelleLigne + 1
                ReDim Preserve Me.EtatsLignes(Me.EtatsLignes.GetUpperBound(0) + 1)
                Me.EtatsLignes(Me.EtatsLignes.GetUpperBound(0)) = Etat.Change
                ReDim Preserve Me.EtatsCommentaires(Me.EtatsCommentaires.GetUpperBound(0) + 1)
                ' Only the item numbers are shown again here. recalculNroitem is not called on
                ' this path.
                AfficheLigneInterchange(IdxNouvlleLigne, sheetV)
                AfficheNumeroItem(sheetV)
            End If
        End If
        ' These flags are set on every path except the service-failure exit, including when a
        ' matching row already existed and nothing was added.
        ChangementRequisition = True
        SetChangement(True)
        RefreshComment = True
        ChargementEnCours = False
    End Sub

End Class
