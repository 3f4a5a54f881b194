' Drives one sheet of a FarPoint Spread control that lists a kit's part lines and their detail
' lines, and turns those lines into delivery lines and requisition lines. m_tableau holds the part
' lines. Each AfficheTableau call flattens it through GetLignesGrid into m_lastTab and redraws
' every row from that list, so sheet row i is always m_lastTab item i. Edits flow back the other
' way: before a redraw, UpdateInfosLigne copies the active row's cells into its CLigneDetail.
' Removed details wait in m_toDelete until setIndexNewDetails clears it.
Imports TalvoVia
Imports SPM_Core.Constantes
Imports SPM_Core.Module1


Public Class CGridTool

    Dim m_sheet As FarPoint.Win.Spread.SheetView
    ''' <summary>
    ''' WithEvents lets the Handles clauses below bind sorting, click, double-click and change
    ''' events of this control.
    ''' </summary>
    Dim WithEvents m_spread As FarPoint.Win.Spread.FpSpread
    Private m_tableau As LLignePN
    ''' <summary>
    ''' Flattened CLigneGrid list from the last redraw. CellClick, getPNActif, RemoveElementAt and
    ''' the view methods find a row's line by indexing this list, so it must be rebuilt by
    ''' AfficheTableau after each change to m_tableau.
    ''' </summary>
    Private m_lastTab As ArrayList
    ''' <summary>
    ''' Detail lines removed since the last setIndexNewDetails call; generateLigneWO emits each one
    ''' as a line with IDPN 0.
    ''' </summary>
    Private m_toDelete As ArrayList
    ''' <summary>
    ''' Kit count; SetNbKit raises zero to 1 before storing it.
    ''' </summary>
    Private m_nbKit As Integer
    Private m_flagUpdate As Boolean   ' flagUpdate sert à savoir si l'utilisateur avait modifié les informations au niveau de l'affichage ou du CLignePN tagLigneKit
    ''' <summary>
    ''' Sorting is cancelled so the sheet rows stay in the order of m_lastTab, which every index
    ''' lookup relies on.
    ''' </summary>
    Public Sub SpreadAutoSortingColumn(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.AutoSortingColumnEventArgs) Handles m_spread.AutoSortingColumn
        e.Cancel = True 'on ne tri pas
    End Sub
    ''' <summary>
    ''' A zero count becomes 1, so SetQteKit never gets zero; negative values pass through
    ''' unchanged. afficheTab is passed as AfficheTableau's save argument, so it decides whether the
    ''' active row's edits are kept, not whether the table is drawn.
    ''' </summary>
    Public Sub SetNbKit(ByVal nbKit As Integer, Optional ByVal afficheTab As Boolean = True)
        If nbKit = 0 Then nbKit = 1
        m_nbKit = nbKit
        m_tableau.SetQteKit(m_nbKit)
        AfficheTableau(afficheTab)
    End Sub
    ''' <summary>
    ''' Only the sheet at indexSheet is written to. The table starts empty with one kit.
    ''' </summary>
    Public Sub New(ByRef spread As FarPoint.Win.Spread.FpSpread, ByVal indexSheet As Integer)
        m_spread = spread
        m_sheet = m_spread.Sheets(indexSheet)
        m_tableau = New LLignePN
        m_nbKit = 1
        m_flagUpdate = False
        m_lastTab = New ArrayList
        m_toDelete = New ArrayList

    End Sub

    Public Function countPN() As Integer
        Return m_tableau.CountPN
    End Function


    ''' <summary>
    ''' Redraws with save False: after the clear there is no line left for the old active row's
    ''' cells to be written into.
    ''' </summary>
    Public Sub clearPN()
        m_tableau.LignesPN.Clear()
        AfficheTableau(False)
    End Sub

    ''' <summary>
    ''' With flagAffiche False a caller can add many part lines and redraw once at the end; the
    ''' redraw here saves the active row first.
    ''' </summary>
    Public Function AjoutePN(ByVal pn As String, ByVal pnId As Integer, ByVal uom As String, ByVal uomId As Integer, ByVal qteParKit As Decimal, ByVal ucbc As Boolean, ByVal CanBeSplit As Boolean, Optional ByVal flagAffiche As Boolean = True)
        m_tableau.Add(New CLignePN(pn, pnId, uom, uomId, qteParKit, ucbc, CanBeSplit))
        If flagAffiche Then AfficheTableau()
    End Function


    ''' <summary>
    ''' Both kinds of part row share the same grey, and detail-only rows are light yellow, so a
    ''' group reads as one grey head with yellow lines under it.
    ''' </summary>
    Private Sub appliqueStyleLignePrincipale(ByVal i As Integer)
        m_sheet.Rows(i).BackColor = Color.FromArgb(228, 228, 228)
    End Sub
    Private Sub appliqueStyleLignePrincipaleComposee(ByVal i As Integer)
        m_sheet.Rows(i).BackColor = Color.FromArgb(228, 228, 228)
    End Sub
    Private Sub appliqueStyleLigneDetail(ByVal i As Integer)
        m_sheet.Rows(i).BackColor = Color.LightYellow
    End Sub
    ''' <summary>
    ''' Fills the total, line and remaining quantity columns from the part line's QteTotaleToHave,
    ''' QteTotaleDetail and QteMissing.
    ''' </summary>
    Private Sub AfficheQtys(ByRef lgn As CLigneGrid, ByVal i As Integer)
        m_sheet.Cells(i, FPS_COL_KIT_QTETOT).Value = lgn.LignePn.QteTotaleToHave
        m_sheet.Cells(i, FPS_COL_KIT_QTELGN).Value = lgn.LignePn.QteTotaleDetail
        m_sheet.Cells(i, FPS_COL_KIT_QTEREST).Value = lgn.LignePn.QteMissing
    End Sub
    ''' <summary>
    ''' Full rebuild: every row is deleted and redrawn from a fresh GetLignesGrid list, so nothing
    ''' drawn earlier (spans, locks, colors) survives.
    ''' </summary>
    Public Sub AfficheTableau(Optional ByVal save As Boolean = True)
        Dim flagWasAlt As Boolean = False
        ' Taken before the rows are cleared, because clearing resets the active row; it is
        ' restored at the end.
        Dim activeRowIndex As Integer = m_sheet.ActiveRowIndex

        ' The new list is built before the save, so the active row's cell values go into whichever
        ' detail sits at that index in the new list.
        m_lastTab = m_tableau.GetLignesGrid
        If save Then
            UpdateInfosLigne(activeRowIndex)
        End If
        ' Dropping all rows also drops all spans and styles from the previous draw.
        m_sheet.Rows.Count = 0
        ' With no lines the sheet stays empty and the active row is not restored.
        If m_lastTab Is Nothing OrElse m_lastTab.Count = 0 Then
            Exit Sub
        End If

        m_sheet.Rows.Add(0, m_lastTab.Count)
        Dim i As Integer = 0

        For Each lgng As CLigneGrid In m_lastTab

            Dim lgn As CLignePN = lgng.LignePn, lgd As CLigneDetail = lgng.LigneDetail
            ' Rows of type Detail match no case, so this loop writes no values into them; their
            ' spans and visibility come from the parent Principale row.
            Select Case lgng.TypeLigne
                Case TypeLigne.Principale  'on affiche une ligne principale
                    ' A plain part row holds only computed figures, so the whole row is locked.
                    m_sheet.Rows(i).Locked = True
                    appliqueStyleLignePrincipale(i)
                    With m_sheet
                        .Cells(i, FPS_COL_KIT_PN).Value = lgn.Pn
                        .Cells(i, FPS_COL_KIT_UOMTOT).Value = lgn.Uom
                        AfficheQtys(lgng, i)
                        ' The remaining quantity is green when the part line reports its
                        ' quantities correct, red otherwise.
                        If lgn.IsQteCorrect Then
                            .Cells(i, FPS_COL_KIT_QTEREST).ForeColor = Color.Green
                        Else
                            .Cells(i, FPS_COL_KIT_QTEREST).ForeColor = Color.Red
                        End If


                        ' Example with 3 details: the row header spans 4 rows (the part row plus
                        ' 3), and columns 0 to 4 of the first detail row span 3 rows, so those
                        ' columns form one merged block beside the details. HideDetails or
                        ' ShowDetails then set the header span again.
                        Dim nbLignes As Integer = lgng.LignePn.LignesDetail.Count
                        .Rows(i).Border = BordureFineTop
                        ' With a single detail no spans are set and no expand or collapse is
                        ' drawn.
                        If nbLignes > 1 Then   ' si on a plusieurs details, alors on supprime la partie +-
                            .RowHeader.Cells(i, 0).RowSpan = nbLignes + 1

                            .Cells(i + 1, 0).RowSpan = nbLignes
                            .Cells(i + 1, 1).RowSpan = nbLignes
                            .Cells(i + 1, 2).RowSpan = nbLignes
                            .Cells(i + 1, 3).RowSpan = nbLignes
                            .Cells(i + 1, 4).RowSpan = nbLignes
                            If lgng.LignePn.Expand Then
                                'on déplie donc les lignes
                                ShowDetails(i, nbLignes)
                            Else
                                'on replie donc les lignes
                                HideDetails(i, nbLignes)
                            End If

                        End If
                        flagWasAlt = True
                    End With
                ' A part row that also carries its detail: the part, total quantity, remaining
                ' quantity and total UOM cells are locked, while the detail columns stay editable.
                Case TypeLigne.PrincipaleComposee
                    appliqueStyleLignePrincipaleComposee(i)
                    m_sheet.Cells(i, FPS_COL_KIT_QTETOT).Locked = True
                    m_sheet.Cells(i, FPS_COL_KIT_PN).Locked = True
                    m_sheet.Cells(i, FPS_COL_KIT_QTEREST).Locked = True
                    m_sheet.Cells(i, FPS_COL_KIT_UOMTOT).Locked = True

                    With m_sheet
                        .Cells(i, FPS_COL_KIT_PN).Value = lgn.Pn
                        .Cells(i, FPS_COL_KIT_QTETOT).Value = lgn.QteTotaleToHave
                        .Cells(i, FPS_COL_KIT_UOMTOT).Value = lgn.Uom
                        .Cells(i, FPS_COL_KIT_QTELGN).Value = lgd.Qty
                        .Cells(i, FPS_COL_KIT_QTEREST).Value = lgn.QteMissing
                        If lgn.IsQteCorrect Then
                            .Cells(i, FPS_COL_KIT_QTEREST).ForeColor = Color.Green
                        Else
                            .Cells(i, FPS_COL_KIT_QTEREST).ForeColor = Color.Red
                        End If

                        .Cells(i, FPS_COL_KIT_UOMLGN).Value = lgd.Uom
                        .Cells(i, FPS_COL_KIT_ORIGINE).Value = lgd.Origine
                        .Cells(i, FPS_COL_KIT_CONDITION).Value = lgd.Condition
                        .Cells(i, FPS_COL_KIT_QTELGN).Value = lgd.Qty
                        .Cells(i, FPS_COL_KIT_MAXPUP).Value = lgd.PurchaseUnitPrice
                        .Cells(i, FPS_COL_KIT_MAXPUPCURR).Value = lgd.DeviseAchat
                        .Cells(i, FPS_COL_KIT_ESTIMATEDLT).Value = lgd.EstimatedLT
                        .Cells(i, FPS_COL_KIT_SN).Value = lgd.Sn
                        If flagWasAlt Then
                            .Rows(i).Border = BordureFineTop
                        End If
                        flagWasAlt = False
                        .Rows(i).Border = BordureFineTop
                    End With
                ' Detail-only row: column 0 spans 4 columns, so the part columns show as one empty
                ' block and only detail values are filled.
                Case TypeLigne.AlternateComposee
                    appliqueStyleLigneDetail(i)
                    With m_sheet
                        .Rows(i).Border = BordureFineTop
                        .Cells(i, FPS_COL_KIT_UOMLGN).Value = lgd.Uom
                        .Cells(i, FPS_COL_KIT_ORIGINE).Value = lgd.Origine
                        .Cells(i, FPS_COL_KIT_CONDITION).Value = lgd.Condition
                        .Cells(i, 0).ColumnSpan = 4
                        .Cells(i, FPS_COL_KIT_QTELGN).Value = lgd.Qty
                        .Cells(i, FPS_COL_KIT_MAXPUP).Value = lgd.PurchaseUnitPrice
                        .Cells(i, FPS_COL_KIT_MAXPUPCURR).Value = lgd.DeviseAchat
                        .Cells(i, FPS_COL_KIT_ESTIMATEDLT).Value = lgd.EstimatedLT
                        .Cells(i, FPS_COL_KIT_SN).Value = lgd.Sn
                    End With

            End Select
            i = i + 1
        Next
        m_sheet.ActiveRowIndex = activeRowIndex
    End Sub


    ''' <summary>
    ''' The clicked row becomes active first so the m_lastTab lookup uses it. A left click on the
    ''' row header flips Expand for any row that is not a Detail row, then redraws with save.
    ''' </summary>
    Public Sub CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles m_spread.CellClick
        ' on joue sur les + -
        m_sheet.ActiveRowIndex = e.Row
        If e.RowHeader Then
            If e.Button = Windows.Forms.MouseButtons.Left Then 'clic gauche sur + -
                Dim lgn As CLigneGrid = m_lastTab.Item(m_sheet.ActiveRowIndex)
                If lgn.TypeLigne <> TypeLigne.Detail Then
                    lgn.LignePn.Expand = Not lgn.LignePn.Expand
                    AfficheTableau()
                End If
            End If
        End If

    End Sub


    ''' <summary>
    ''' Clears an unlocked cell on double-click so the user types a fresh value; locked cells are
    ''' left as they are.
    ''' </summary>
    Private Sub SpreadCellDoubleClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles m_spread.CellDoubleClick
        If Not m_sheet.ActiveCell.Locked Then
            m_sheet.ActiveCell.ResetText()
        End If
    End Sub
    ''' <summary>
    ''' Every cell change triggers a full redraw with save, which copies the active row's cells into
    ''' its CLigneDetail. This is how grid edits reach the model.
    ''' </summary>
    Private Sub SpreadChange(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.ChangeEventArgs) Handles m_spread.Change
        AfficheTableau()
    End Sub

    ''' <summary>
    ''' Example: index 2 with 3 details hides rows 3 to 5 and gives the part row's header the
    ''' "Collapse" type with a span of 3.
    ''' </summary>
    Public Sub HideDetails(ByVal index As Integer, ByVal nbDetails As Integer)
        m_sheet.Rows(index + 1, index + nbDetails).Visible = False
        m_sheet.RowHeader.Cells(index, 0).CellType = getRowHeader(Nothing, "Collapse")
        m_sheet.RowHeader.Cells(index, 0).RowSpan = nbDetails
    End Sub
    ''' <summary>
    ''' Shows the same range of rows and sets the header span back to 0.
    ''' </summary>
    Public Sub ShowDetails(ByVal index As Integer, ByVal nbDetails As Integer)
        m_sheet.Rows(index + 1, index + nbDetails).Visible = True
        m_sheet.RowHeader.Cells(index, 0).CellType = getRowHeader(Nothing, "Expand")
        m_sheet.RowHeader.Cells(index, 0).RowSpan = 0
    End Sub

    ''' <summary>
    ''' Any row of a group, detail rows included, returns its parent part line through LignePn. The
    ''' ArrayList indexer throws when no row is active (index -1).
    ''' </summary>
    Public Function getPNActif() As CLignePN
        Return CType(m_lastTab(m_sheet.ActiveRowIndex), CLigneGrid).LignePn
    End Function
    ''' <summary>
    ''' Linear search on the exact part string; the first match wins, and the function returns
    ''' Nothing when none matches.
    ''' </summary>
    Public Function getPN(ByVal libellePN As String) As CLignePN

        Dim i As Integer
        For i = 0 To m_tableau.CountPN - 1
            Dim lp As CLignePN = m_tableau.GetPnAt(i)
            If lp.Pn = libellePN Then
                Return lp
            End If
        Next
    End Function
    ''' <summary>
    ''' Bounds-checked lookup: it returns Nothing for a missing list or an out-of-range index such
    ''' as -1, so UpdateInfosLigne can skip quietly.
    ''' </summary>
    Private Function GetLigneGrid(ByVal index As Integer) As CLigneGrid
        If m_lastTab Is Nothing Then Exit Function
        If index >= 0 AndAlso index < m_lastTab.Count Then
            Return CType(m_lastTab(index), CLigneGrid)
        Else
            ' rien
            Exit Function
        End If

    End Function

    ''' <summary>
    ''' Appends a new detail to the part line of the active row. updateAffichage goes both to the
    ''' CLigneDetail constructor and to the redraw, which runs without save. An insert shifts the
    ''' row indexes, so saving would write the old active row's cells into a different line.
    ''' </summary>
    Public Sub AjouteLigneDetailsPNActif(ByVal qte As Decimal, _
                                         ByVal uom As String, _
                                         ByVal cond As String, _
                                         ByVal origine As String, _
                                         ByVal PurchaseUnitPrice As Decimal, _
                                         ByVal estimateLT As Decimal, _
                                         ByVal deviseAchat As String, _
                                         ByVal idLigneEntree As Integer, _
                                         ByVal idTiers As Integer, _
                                         ByVal isStock As Boolean, _
                                         ByVal manufDate As DateTime, _
                                         ByVal cureDate As DateTime, _
                                         ByVal expDate As DateTime, _
                                         ByVal sn As String, _
                                         ByVal bn As String, _
                                         ByVal idDevise As Integer, _
                                         ByVal qteDispo As Decimal, _
                                         ByVal flagmodified As Boolean, _
                                         Optional ByVal idLgnCmdClient As Integer = 0, _
                                         Optional ByVal updateAffichage As Boolean = False)
        Dim lp As CLignePN = getPNActif()


        lp.add(New CLigneDetail(qte, _
                                uom, _
                                cond, _
                                origine, _
                                PurchaseUnitPrice, _
                                estimateLT, _
                                deviseAchat, _
                                idLigneEntree, _
                                idTiers, _
                                isStock, _
                                manufDate, _
                                cureDate, _
                                expDate, _
                                sn, _
                                bn, _
                                idDevise, _
                                qteDispo, idLgnCmdClient, updateAffichage))

        If updateAffichage = True Then
            AfficheTableau(False)
        End If

    End Sub
    ''' <summary>
    ''' Same as AjouteLigneDetailsPNActif, but the target part line is given by the caller instead
    ''' of the active row.
    ''' </summary>
    Public Sub AjouteLigneDetailsPN(ByVal pn As CLignePN, _
                                    ByVal qte As Decimal, _
                                     ByVal uom As String, _
                                     ByVal cond As String, _
                                     ByVal origine As String, _
                                     ByVal PurchaseUnitPrice As Decimal, _
                                     ByVal estimateLT As Decimal, _
                                     ByVal deviseAchat As String, _
                                     ByVal idLigneEntree As Integer, _
                                     ByVal idTiers As Integer, _
                                     ByVal isStock As Boolean, _
                                     ByVal manufDate As DateTime, _
                                     ByVal cureDate As DateTime, _
                                     ByVal expDate As DateTime, _
                                     ByVal sn As String, _
                                     ByVal bn As String, _
                                     ByVal idDevise As Integer, _
                                     ByVal qteDispo As Decimal, _
                                     ByVal flagmodified As Boolean, _
                                     Optional ByVal idLgnCmdClient As Integer = 0, _
                                     Optional ByVal updateAffichage As Boolean = False)


        pn.add(New CLigneDetail(qte, _
                                uom, _
                                cond, _
                                origine, _
                                PurchaseUnitPrice, _
                                estimateLT, _
                                deviseAchat, _
                                idLigneEntree, _
                                idTiers, _
                                isStock, _
                                manufDate, _
                                cureDate, _
                                expDate, _
                                sn, _
                                bn, _
                                idDevise, _
                                qteDispo, idLgnCmdClient, updateAffichage))

        If updateAffichage = True Then
            AfficheTableau(False)
        End If

    End Sub
    ''' <summary>
    ''' Builds one delivery line per row that carries a detail; plain Principale rows add no line.
    ''' res is resized to k+1 on every row, but k only advances on detail-bearing rows. The next row
    ''' reuses a slot left by a Principale row, and an empty grid returns one default entry.
    ''' </summary>
    Public Function GenerateLignesDN(ByVal nbKit As Decimal) As CLigneDelivery()


        Dim lastTable As ArrayList = New ArrayList
        Dim k As Integer
        Dim res() As CLigneDelivery = New CLigneDelivery(0) {}
        k = 0
        For Each lgn As CLigneGrid In m_lastTab 'on affecte à chaque lignedetail un indice
            ReDim Preserve res(k)
            res(k) = New CLigneDelivery

            If lgn.TypeLigne = TypeLigne.Detail Or _
            lgn.TypeLigne = TypeLigne.AlternateComposee Or _
            lgn.TypeLigne = TypeLigne.PrincipaleComposee Then


                res(k).IDPN = lgn.LignePn.PnId
                res(k).ConditionExpediee = lgn.LigneDetail.Condition
                res(k).Depot = lgn.LigneDetail.Origine
                res(k).Devise = lgn.LigneDetail.DeviseAchat

                res(k).IDLigne = lgn.LigneDetail.idLgnCmdClient
                res(k).IDLigneEntree = lgn.LigneDetail.IdLigneEntree

                ' The shipped quantity comes from the part line, not the detail's own Qty: 2 per
                ' kit with nbKit 3 gives 6. nbKit is the argument, not m_nbKit.
                Dim qte As Decimal = lgn.LignePn.QteParKit * nbKit
                res(k).QteExpediee = qte
                res(k).QteExpediee = qte
                res(k).QteExpediee = qte
                res(k).PrixUnitaire = Decimal.Parse(lgn.LigneDetail.PurchaseUnitPrice.ToString)


                ' Rang numbers the delivery lines from 1 in output order.
                res(k).Rang = k + 1
                res(k).IDUOMExpedition = 1
                res(k).Selection = True
                res(k).m_IDCondExpediee = 1
                res(k).PN = lgn.LignePn.Pn
                res(k).Description = " "
                res(k).SN = lgn.LigneDetail.Sn
                res(k).BN = lgn.LigneDetail.bn
                'DateFab
                res(k).DateFab = lgn.LigneDetail.manufDate
                res(k).DateSortie = lgn.LigneDetail.expDate
                res(k).DatePeremption = lgn.LigneDetail.cureDate
                k += 1
            End If


        Next
        Return res
    End Function
    ''' <summary>
    ''' Copies a grid row into a requisition line. With toDelete set, IDPN is forced to 0, the same
    ''' marker generateLigneWO uses for removed details. Sale and purchase UOM both come from the
    ''' part line.
    ''' </summary>
    Private Sub detailToReq(ByRef lgn As CLigneRequisition, ByRef lg As CLigneGrid, Optional ByVal toDelete As Boolean = False)
        ' Soit c'est une suppression, soit une suppression avec ajout
        With lgn
            .Condition = lg.LigneDetail.Condition
            .IDDeviseVente = lg.LigneDetail.IdDevise
            .IDPN = lg.LignePn.PnId
            If toDelete Then
                .IDPN = 0
            End If
            .Kit = False
            .m_ExchangeRateDate = DateTime.Now
            .m_ID = lg.LigneDetail.idLgnCmdClient
            .Origine = lg.LigneDetail.Origine
            .PN = lg.LignePn.Pn
            .PNDuStock = lg.LigneDetail.isStock
            .PrixUnitaireAchat = lg.LigneDetail.PurchaseUnitPrice
            .Qte = lg.LigneDetail.Qty
            .RangParent = 0
            .IDCond = 1
            .IDUOMVente = lg.LignePn.UomId
            .IDUOMAchat = lg.LignePn.UomId
            .IDTiersOrigine = lg.LigneDetail.idTiers
            .IDLigneEntreeForcee = 0
            .Selection = True
            Dim uoms() As TalvoVia.CUOM = New TalvoVia.CUOM(1) {}
            uoms(0) = New TalvoVia.CUOM
            uoms(0).IDUOM = lg.LignePn.UomId
            uoms(0).UOM = lg.LignePn.Uom
            uoms(0).Divisible = lg.LignePn.CanBeSplit
            .UOM = uoms
            ' Clearing the flags means the next generateLigneWO call skips this detail unless it
            ' is marked modified again.
            lg.LigneDetail.flagCreation = False
            lg.LigneDetail.flagModified = False
        End With
    End Sub
    ''' <summary>
    ''' Emits a line for each detail-bearing row whose flagModified is True, then one line per
    ''' detail in m_toDelete. When nothing qualifies, res is never dimensioned and the function
    ''' returns Nothing.
    ''' </summary>
    Public Function generateLigneWO() As CLigneRequisition()
        ' on génère ici les lignes de requisitions sous la forme d'un tableau
        Dim res() As CLigneRequisition
        Dim i As Integer = 0
        For Each lg As CLigneGrid In m_lastTab
            If lg.TypeLigne = TypeLigne.AlternateComposee OrElse _
            lg.TypeLigne = TypeLigne.Detail OrElse _
            lg.TypeLigne = TypeLigne.PrincipaleComposee Then
                If lg.LigneDetail.flagModified = True Then
                    If lg.TypeLigne = TypeLigne.Detail Or _
                        lg.TypeLigne = TypeLigne.AlternateComposee Or _
                        lg.TypeLigne = TypeLigne.PrincipaleComposee Then
                        ' IL FAUT CREER UN
                        Dim lgn As CLigneRequisition = New CLigneRequisition
                        detailToReq(lgn, lg)
                        ReDim Preserve res(i)
                        res(i) = lgn
                        i += 1
                    End If

                End If
            End If
        Next
        ' A deleted detail only needs its order line id and IDPN 0; the other fields keep
        ' CLigneRequisition's defaults.
        For Each del As CLigneDetail In m_toDelete
            Dim lgn As CLigneRequisition = New CLigneRequisition
            lgn.m_ID = del.idLgnCmdClient
            lgn.IDPN = 0
            ReDim Preserve res(i)
            res(i) = lgn
            i += 1
        Next

        Return res
    End Function
    ''' <summary>
    ''' Returns the m_lastTab positions of details whose idLgnCmdClient is still 0. These are
    ''' positions in the current list, so setIndexNewDetails must get the same list.
    ''' </summary>
    Public Function getIndexNewDetails() As ArrayList

        Dim i As Integer = 0
        Dim res As ArrayList = New ArrayList

        For Each lgn As CLigneGrid In m_lastTab
            If Not lgn.LigneDetail Is Nothing Then
                If lgn.LigneDetail.idLgnCmdClient = 0 Then
                    res.Add(i)
                End If
            End If
            i += 1
        Next
        Return res
    End Function
    ''' <summary>
    ''' idLgn(j) is written to the detail at position index(j), so idLgn needs at least as many
    ''' entries as index. m_toDelete is emptied afterwards, so generateLigneWO stops emitting those
    ''' deletions.
    ''' </summary>
    Public Sub setIndexNewDetails(ByVal index As ArrayList, ByVal idLgn() As Integer)
        Dim j As Integer = 0
        For Each i As Integer In index
            CType(m_lastTab(i), CLigneGrid).LigneDetail.idLgnCmdClient = idLgn(j)
            j += 1
        Next
        m_toDelete.Clear()

    End Sub
    ''' <summary>
    ''' Only rows with a detail are copied; Principale rows and out-of-range indexes are skipped. An
    ''' empty cell converts to 0 for the Decimal fields and to Nothing for the String fields.
    ''' </summary>
    Private Sub UpdateInfosLigne(ByVal idx As Integer)

        Dim lgnGrid As CLigneGrid = GetLigneGrid(idx)
        If lgnGrid Is Nothing Then Exit Sub
        Dim lgnDetail As CLigneDetail = lgnGrid.LigneDetail
        If Not lgnDetail Is Nothing Then


            With m_sheet
                lgnDetail.Condition = CType(.Cells(idx, FPS_COL_KIT_CONDITION).Value, String)
                lgnDetail.EstimatedLT = CType(.Cells(idx, FPS_COL_KIT_ESTIMATEDLT).Value, Decimal)
                lgnDetail.PurchaseUnitPrice = CType(.Cells(idx, FPS_COL_KIT_MAXPUP).Value, Decimal)
                lgnDetail.Origine = CType(.Cells(idx, FPS_COL_KIT_ORIGINE).Value, String)

                lgnDetail.Qty = CType(.Cells(idx, FPS_COL_KIT_QTELGN).Value, Decimal)
                lgnDetail.Uom = CType(.Cells(idx, FPS_COL_KIT_UOMLGN).Value, String)

                lgnDetail.Sn = CType(.Cells(idx, FPS_COL_KIT_SN).Value, String)
            End With
        End If
    End Sub


    ''' <summary>
    ''' Lets a caller push the active row's pending edits into the model before reading it.
    ''' </summary>
    Public Sub updateInfosLigneActive()
        UpdateInfosLigne(m_sheet.ActiveRowIndex)
    End Sub

    Public Function isAllQtysOk() As Boolean
        Return m_tableau.isAllQtysOk
    End Function

    ''' <summary>
    ''' Removal only touches the model, so m_lastTab and the row indexes stay fixed during the loop.
    ''' One redraw at the end runs without save, so the old active row's cells are not written into
    ''' the rebuilt list.
    ''' </summary>
    Public Sub RemoveSelectedElement()

        For i As Integer = 0 To m_sheet.Rows.Count - 1
            If m_sheet.IsAnyCellInRowSelected(i) Then
                RemoveElementAt(i)
            End If
        Next
        AfficheTableau(False)
    End Sub
    ''' <summary>
    ''' Only rows with a detail can be removed. The detail is marked modified, queued in m_toDelete
    ''' and taken out of its part line; clicks on plain Principale rows do nothing.
    ''' </summary>
    Private Sub RemoveElementAt(ByVal index As Integer)
        Dim lgn As CLigneGrid = CType(m_lastTab(index), CLigneGrid)
        If lgn.TypeLigne = TypeLigne.Detail Or lgn.TypeLigne = TypeLigne.PrincipaleComposee Or lgn.TypeLigne = TypeLigne.AlternateComposee Then
            lgn.LigneDetail.flagModified = True
            m_toDelete.Add(lgn.LigneDetail)
            CType(m_lastTab(index), CLigneGrid).LignePn.Remove(lgn.LigneDetail)
        End If

    End Sub

    ''' <summary>
    ''' Opens the part form in view mode for the active row's part id, as a child of the active
    ''' form.
    ''' </summary>
    Public Sub viewPN()
        Dim frm As FRM_PN = New FRM_PN
        frm.Mode = SPM_Core.Module1.ModeOuverture.Visu
        frm.IDPN = CType(m_lastTab(m_sheet.ActiveRowIndex), CLigneGrid).LignePn.PnId
        frm.MdiParent = Form.ActiveForm
        frm.FenetreParent = Form.ActiveForm
        frm.open()
    End Sub

    ''' <summary>
    ''' Acts only on Detail rows: isStock chooses the store form, otherwise the vendor form, both
    ''' opened for the detail's idTiers.
    ''' </summary>
    Public Sub viewOrigine()
        ' si une origine est sélectionnée, alors on affiche cette origine
        Dim lg As CLigneGrid = CType(m_lastTab(m_sheet.ActiveRowIndex), CLigneGrid)
        If lg.TypeLigne = TypeLigne.Detail Then
            Dim idTiers As Integer = lg.LigneDetail.idTiers
            If lg.LigneDetail.isStock Then
                Dim frm As FRM_Store = FRM_Store.CreateForm(0, idTiers, Form.ActiveForm)
                frm.FenetreParent = Form.ActiveForm
            Else
                Dim frm As FRM_VENDOR = FRM_VENDOR.CreateForm(0, idTiers, Form.ActiveForm)
                frm.FenetreParent = Form.ActiveForm
            End If

        End If
    End Sub

End Class
