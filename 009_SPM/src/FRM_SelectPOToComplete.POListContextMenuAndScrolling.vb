' Drives the right-click context menu of the nested purchase-order grid FPS_POLIST and keeps its
' child sheets scrolled sideways in step with the root sheet. A right click on a cell selects the
' clicked row. The relation exposed by that sheet's parent (PNPO, POLgnPO, ReapproRese or anything
' else) then decides which CTXMNU_CONSOLIDATE items are enabled. For the add, restock and book
' items, their submenus are rebuilt from the rows of FPS_LGNREQ_Sheet1, and each generated item
' carries a one-based row tag set through MenuExtender1. Other clicks, and the menu branches
' themselves, expand a collapsed row by calling FPS_POLIST_ChildViewCreated directly, while the
' LeftChange handler uses the trt field to ignore viewport changes it makes itself.
Imports SPM.Service
Imports SPM.Core
Imports FarPoint.Win.Spread
Imports FarPoint.win.Spread.model
Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.Shared

Partial Public Class FRM_SelectPOToComplete
    Inherits System.Windows.Forms.Form

#Region "Variables"

#End Region

    ''' <summary>
    ''' Only a right click on a cell, not on a column header, manages the menu; every other click
    ''' falls to the expand branch at the bottom. Items are enabled or disabled only while Visible,
    ''' so hidden items keep whatever state they had.
    ''' </summary>
    Private Sub FPS_POLIST_CellClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_POLIST.CellClick

        'Descriptions: Gestion du menu contextuel lié au lignes de commande collaboratives
        If e.Button = System.Windows.Forms.MouseButtons.Right And e.ColumnHeader = False Then

            ' e.View.Parent is Nothing for the root sheet view, so right-clicking a root row
            ' disables every visible menu item in the Else branch below.
            If Not e.View.Parent Is Nothing Then


                'Si on click sur une cellule (et pas un header de colonne), on selectionne aussi la ligne
                If Not e.View.Sheets(0).IsSelected(e.Row, -1) Then
                    If e.ColumnHeader = False Then
                        ' Both the root sheet and the clicked child sheet are cleared so only one
                        ' row stays selected across the hierarchy. ActiveRowIndex is set because
                        ' the branches below read the row through ActiveRowIndex rather than
                        ' e.Row.
                        FPS_POLIST_Sheet1.ClearSelection()
                        e.View.Sheets(0).ClearSelection()
                        e.View.Sheets(0).ActiveRowIndex = e.Row
                        ' AddSelection with row count 1 and column -1 selects the one full row.
                        e.View.Sheets(0).AddSelection(e.Row, -1, 1, -1)
                    End If

                End If

                ' The name of the parent sheet's first child relation tells which level of the
                ' hierarchy the clicked row belongs to.
                Select Case e.View.Parent.GetSheetView.GetChildRelation(0)

                    Case "PNPO" 'CLICK SUR PARENT PNPO

                        ' Columns 1, 3 and 12 of the clicked row are read as a selected flag, a
                        ' site id and a line type; CBool and CInt throw if a cell holds DBNull or
                        ' a non-convertible value.
                        Dim blnSelected As Boolean = CBool(e.View.GetSheetView.Cells(e.View.GetSheetView.ActiveRowIndex, 1).Value)
                        Dim intSite As Integer = CInt(e.View.GetSheetView.Cells(e.View.GetSheetView.ActiveRowIndex, 3).Value)
                        Dim LigneCommandeType As Integer = CInt(e.View.GetSheetView.Cells(e.View.GetSheetView.ActiveRowIndex, 12).Value)

                        ' View, remove and book are never offered at this level.
                        If CTXMNU_CONSOLIDATE_VIEWPO.Visible Then CTXMNU_CONSOLIDATE_VIEWPO.Enabled = False
                        If CTXMNU_CONSOLIDATE_BOOKQTY.Visible Then CTXMNU_CONSOLIDATE_BOOKQTY.Enabled = False
                        If CTXMNU_CONSOLIDATE_REMOVE.Visible Then CTXMNU_CONSOLIDATE_REMOVE.Enabled = False

                        If CTXMNU_CONSOLIDATE_ADD.Visible Then

                            ' Type 34 leaves Enabled untouched, so the item keeps the state set by
                            ' an earlier click.
                            If LigneCommandeType <> 34 Then
                                CTXMNU_CONSOLIDATE_ADD.Enabled = True
                            End If

                            'Remplissage du menu popup à partir de la lgn_req
                            CTXMNU_CONSOLIDATE_ADD.MenuItems.Clear()


                            Dim Consolidated As Boolean
                            ' A request row becomes a submenu entry only when its column 7 is
                            ' True, its columns 0 and 1 equal columns 0 and 1 of the parent row,
                            ' and its column 3 equals column 5 of the clicked row. It must also
                            ' pass the consolidation test, and LigneExiste must be False for it.
                            For intLigne As Integer = 0 To FPS_LGNREQ_Sheet1.RowCount - 1

                                ' The consolidation test rejects a row when blnSelected and
                                ' Consolidated differ and (blnSelected is True, Consolidated is
                                ' False, or m_IDSiteReq equals intSite). For example, blnSelected
                                ' False, Consolidated True at another site passes, while
                                ' blnSelected True, Consolidated False is rejected; equal flags
                                ' always pass.
                                Consolidated = CBool(FPS_LGNREQ_Sheet1.Cells(intLigne, 5).Value)

                                'Ajouter Ligne uniq+++++++++++++
                                If FPS_LGNREQ_Sheet1.Cells(intLigne, 7).Value = True _
                                    AndAlso e.View.Parent.GetSheetView.Cells(e.View.GetSheetView.ParentRowIndex, 0).Value = FPS_LGNREQ_Sheet1.Cells(intLigne, 0).Value _
                                    AndAlso e.View.Parent.GetSheetView.Cells(e.View.GetSheetView.ParentRowIndex, 1).Value = FPS_LGNREQ_Sheet1.Cells(intLigne, 1).Value _
                                    AndAlso e.View.GetSheetView.Cells(e.View.GetSheetView.ActiveRowIndex, 5).Value = FPS_LGNREQ_Sheet1.Cells(intLigne, 3).Value _
                                    AndAlso Not (
                                                    (
                                                        blnSelected <> Consolidated AndAlso
                                                        (
                                                            blnSelected OrElse Not (Consolidated) OrElse m_IDSiteReq = intSite
                                                        )
                                                    ) _
                                                    OrElse LigneExiste(intLigne)
                                                ) Then

                                    ' Even a matching request row is added only when the clicked
                                    ' row's column 1 is False or its column 2 equals
                                    ' Me.IDCustomer.
                                    If e.View.GetSheetView.Cells(e.View.GetSheetView.ActiveRowIndex, 1).Value = False _
                                        OrElse e.View.GetSheetView.Cells(e.View.GetSheetView.ActiveRowIndex, 2).Value = Me.IDCustomer Then

                                        'Creation popup LGN_REQ
                                        Dim FPM_ADDLGNREQ_New As New MenuItem
                                        CTXMNU_CONSOLIDATE_ADD.MenuItems.Add(FPM_ADDLGNREQ_New)
                                        Me.MenuExtender1.SetDrawMenu(FPM_ADDLGNREQ_New, True)

                                        ' The caption comes from column 8 of the request row.
                                        FPM_ADDLGNREQ_New.Text = CStr(FPS_LGNREQ_Sheet1.Cells(intLigne, 8).Value)
                                        ' The tag is the request row index plus one, as a string,
                                        ' so request row 0 is tagged "1".
                                        Me.MenuExtender1.SetTag(FPM_ADDLGNREQ_New, CStr(intLigne + 1))

                                        'Create Event Item Gestion Condition Client et Source
                                        AddHandler FPM_ADDLGNREQ_New.Click, AddressOf CTXMNU_CONSOLIDATE_ADD_FORLGNREQ_Click

                                    End If

                                End If
                            Next
                        Else
                            ' A hidden ADD item is still forced disabled here.
                            CTXMNU_CONSOLIDATE_ADD.Enabled = False
                        End If

                        'Gérer menu des lgnreq à restocker
                        If CTXMNU_CONSOLIDATE_RESTOCK.Visible Then

                            ' A clicked row whose column 1 is True cannot be restocked; the
                            ' submenu is then not cleared and keeps the items built by an earlier
                            ' click.
                            If e.View.GetSheetView.Cells(e.View.GetSheetView.ActiveRowIndex, 1).Value = True Then
                                CTXMNU_CONSOLIDATE_RESTOCK.Enabled = False
                            Else

                                If LigneCommandeType <> 34 Then
                                    CTXMNU_CONSOLIDATE_RESTOCK.Enabled = True
                                End If

                                'Remplissage du menu popup à partir de la lgn_req
                                CTXMNU_CONSOLIDATE_RESTOCK.MenuItems.Clear()

                                ' Restock candidates use the same three key matches as the add
                                ' submenu, but there is no consolidation or LigneExiste test;
                                ' instead GetLgnReapproCompat must return -1 for the row.
                                For intLigne As Integer = 0 To FPS_LGNREQ_Sheet1.RowCount - 1


                                    If FPS_LGNREQ_Sheet1.Cells(intLigne, 7).Value = True _
                                        AndAlso e.View.Parent.GetSheetView.Cells(e.View.GetSheetView.ParentRowIndex, 0).Value = FPS_LGNREQ_Sheet1.Cells(intLigne, 0).Value _
                                        AndAlso e.View.Parent.GetSheetView.Cells(e.View.GetSheetView.ParentRowIndex, 1).Value = FPS_LGNREQ_Sheet1.Cells(intLigne, 1).Value _
                                        AndAlso e.View.GetSheetView.Cells(e.View.GetSheetView.ActiveRowIndex, 5).Value = FPS_LGNREQ_Sheet1.Cells(intLigne, 3).Value _
                                        AndAlso GetLgnReapproCompat(intLigne) = -1 Then


                                        'Creation popup LGN_REQ
                                        Dim FPM_ADDLGNREQ_New As New MenuItem
                                        CTXMNU_CONSOLIDATE_RESTOCK.MenuItems.Add(FPM_ADDLGNREQ_New)
                                        Me.MenuExtender1.SetDrawMenu(FPM_ADDLGNREQ_New, True)

                                        FPM_ADDLGNREQ_New.Text = CStr(FPS_LGNREQ_Sheet1.Cells(intLigne, 8).Value)
                                        Me.MenuExtender1.SetTag(FPM_ADDLGNREQ_New, CStr(intLigne + 1))


                                        'Create Event Item Gestion Condition Client et Source
                                        AddHandler FPM_ADDLGNREQ_New.Click, AddressOf CTXMNU_CONSOLIDATE_RESTOCK_FORLGNREQ_Click

                                    End If
                                Next

                            End If
                        Else
                            CTXMNU_CONSOLIDATE_RESTOCK.Enabled = False
                        End If

                        'Gestion consoldation et Booking
                        If Not e.View.GetSheetView.IsRowExpanded(e.Row) Then
                            ' For a collapsed row, the same handler the grid raises when it
                            ' creates a child view is called by hand, with the row's first child
                            ' view and a Nothing sender.
                            FPS_POLIST_ChildViewCreated(Nothing, New FarPoint.Win.Spread.ChildViewCreatedEventArgs(e.View.GetSheetView.GetChildView(e.Row, 0)))

                        End If

                    ' A POLgnPO row sits one level below the PNPO rows, so the selected flag, site
                    ' and line type are read from the parent row at ParentRowIndex instead of the
                    ' clicked row.
                    Case "POLgnPO"

                        Dim blnSelected As Boolean = CBool(e.View.GetSheetView.Parent.Cells(e.View.GetSheetView.ParentRowIndex, 1).Value)
                        Dim intSite As Integer = CInt(e.View.GetSheetView.Parent.Cells(e.View.GetSheetView.ParentRowIndex, 3).Value)
                        Dim LigneCommandeType As Integer = CInt(e.View.GetSheetView.Parent.Cells(e.View.GetSheetView.ParentRowIndex, 12).Value)

                        'Desacriver menus
                        If CTXMNU_CONSOLIDATE_VIEWPO.Visible Then CTXMNU_CONSOLIDATE_VIEWPO.Enabled = False
                        If CTXMNU_CONSOLIDATE_ADD.Visible Then CTXMNU_CONSOLIDATE_ADD.Enabled = False
                        If CTXMNU_CONSOLIDATE_RESTOCK.Visible Then CTXMNU_CONSOLIDATE_RESTOCK.Enabled = False

                        'ENable Self remove

                        If CTXMNU_CONSOLIDATE_REMOVE.Visible Then

                            ' For a row IsLigneReappro accepts, removal is allowed only when
                            ' column 1 is negative.
                            If IsLigneReappro(e.View.GetSheetView, e.Row) Then

                                If e.View.GetSheetView.Cells(e.Row, 1).Value < 0 Then
                                    CTXMNU_CONSOLIDATE_REMOVE.Enabled = True
                                Else
                                    CTXMNU_CONSOLIDATE_REMOVE.Enabled = False
                                End If
                            Else

                                'Si pas kossu on vire
                                If e.View.GetSheetView.Cells(e.Row, 1).Value < 0 Then
                                    CTXMNU_CONSOLIDATE_REMOVE.Enabled = True
                                Else

                                    'Sinon si dans lgn_req attente
                                    Dim blnCanRemove As Boolean
                                    ' A non-negative row can still be removed when any request
                                    ' row's column 4 equals the clicked row's column 2 or column
                                    ' 3. The loop stops at the first match, and blnCanRemove stays
                                    ' False when the request sheet is empty.
                                    For intLigne As Integer = 0 To FPS_LGNREQ_Sheet1.RowCount - 1

                                        If FPS_LGNREQ_Sheet1.Cells(intLigne, 4).Value = e.View.GetSheetView.Cells(e.Row, 2).Value _
                                            OrElse FPS_LGNREQ_Sheet1.Cells(intLigne, 4).Value = e.View.GetSheetView.Cells(e.Row, 3).Value Then
                                            blnCanRemove = True
                                            Exit For
                                        End If

                                    Next

                                    If blnCanRemove Then
                                        CTXMNU_CONSOLIDATE_REMOVE.Enabled = True
                                    Else
                                        CTXMNU_CONSOLIDATE_REMOVE.Enabled = False
                                    End If

                                End If


                            End If


                        End If

                        ' Booking is enabled for restock lines or lines of type 34, the case in
                        ' which the add and restock items are never enabled by this handler.
                        If IsLigneReappro(e.View.GetSheetView, e.Row) OrElse LigneCommandeType = 34 Then
                            If CTXMNU_CONSOLIDATE_BOOKQTY.Visible Then
                                CTXMNU_CONSOLIDATE_BOOKQTY.Enabled = True
                            End If
                        Else

                            If CTXMNU_CONSOLIDATE_BOOKQTY.Visible Then
                                CTXMNU_CONSOLIDATE_BOOKQTY.Enabled = False
                            End If
                        End If

                        'Gérer menu des lgnreq pour le booking Bloc
                        If CTXMNU_CONSOLIDATE_BOOKQTY.Enabled Then


                            'Déterminer si LGN_REQ compatible:
                            CTXMNU_CONSOLIDATE_BOOKQTY.MenuItems.Clear()

                            'On filtre le dataset certifPO de la seule motocalpine recherchée
                            Dim RacineDataset As DataSet = CType(FPS_POLIST_Sheet1.DataSource, DataSet)
                            ' The DataView over CERTIFPO is sorted on IDLGNCMDFOUR because
                            ' FindRows searches on the sort key. It returns the certificate rows
                            ' whose IDLGNCMDFOUR equals the clicked row's column 1. The cast
                            ' assumes the grid's DataSource is a DataSet holding that table.
                            Dim oDataView As New DataView(RacineDataset.Tables("CERTIFPO"), "", "IDLGNCMDFOUR", DataViewRowState.CurrentRows)
                            Dim sourcecertifPO() As DataRowView = oDataView.FindRows(e.View.GetSheetView.Cells(e.View.GetSheetView.ActiveRowIndex, 1).Value)

                            'Charger les certificats de la ligne de commande sélectionnée
                            For intLigne As Integer = 0 To FPS_LGNREQ_Sheet1.RowCount - 1

                                'Determiner les certificat de la ligne req
                                Dim certifReq() As DataRowView = GetCertifReq(intLigne, RacineDataset)

                                'On teste la compatibilité des certifs avec la ligne de plan masse selectionnée
                                Dim ResultCompare As Integer = CompareCertif(certifReq, sourcecertifPO)

                                ' Each request row's certificates are compared with sourcecertifPO
                                ' before its flags are checked, so CompareCertif runs even for
                                ' rows that are skipped.
                                Dim Consolidated As Boolean = CBool(FPS_LGNREQ_Sheet1.Cells(intLigne, 5).Value)

                                If FPS_LGNREQ_Sheet1.Cells(intLigne, 7).Value = True Then

                                    ' A consolidated request row is skipped when blnSelected is
                                    ' True or m_IDSiteReq equals intSite; Consolidated True,
                                    ' blnSelected False at another site continues to the key test,
                                    ' and unconsolidated rows always do.
                                    If (Consolidated = True AndAlso (blnSelected OrElse Consolidated = False OrElse m_IDSiteReq = intSite)) Then
                                        Continue For
                                    End If

                                    ' The keys are matched two levels up: columns 0 and 1 of the
                                    ' grandparent PNPO row and column 5 of the parent row, against
                                    ' request columns 0, 1 and 3. LigneExiste must be False, and
                                    ' CompareCertif must report Empty or Same.
                                    If e.View.Parent.Parent.GetSheetView.Cells(e.View.Parent.GetSheetView.ParentRowIndex, 0).Value = FPS_LGNREQ_Sheet1.Cells(intLigne, 0).Value _
                                        AndAlso e.View.Parent.Parent.GetSheetView.Cells(e.View.Parent.GetSheetView.ParentRowIndex, 1).Value = FPS_LGNREQ_Sheet1.Cells(intLigne, 1).Value _
                                        AndAlso e.View.Parent.GetSheetView.Cells(e.View.GetSheetView.ParentRowIndex, 5).Value = FPS_LGNREQ_Sheet1.Cells(intLigne, 3).Value _
                                        AndAlso Not LigneExiste(intLigne) _
                                        AndAlso (ResultCompare = CompareCertifResult.Empty OrElse ResultCompare = CompareCertifResult.Same) Then


                                        Dim FPM_ADDLGNREQ_New As New MenuItem

                                        CTXMNU_CONSOLIDATE_BOOKQTY.Enabled = True
                                        CTXMNU_CONSOLIDATE_BOOKQTY.MenuItems.Add(FPM_ADDLGNREQ_New)
                                        Me.MenuExtender1.SetDrawMenu(FPM_ADDLGNREQ_New, True)

                                        FPM_ADDLGNREQ_New.Text = CStr(FPS_LGNREQ_Sheet1.Cells(intLigne, 8).Value)
                                        ' Same one-based row tag as the add and restock submenus,
                                        ' read back by the booking click handler.
                                        Me.MenuExtender1.SetTag(FPM_ADDLGNREQ_New, CStr(intLigne + 1))

                                        AddHandler FPM_ADDLGNREQ_New.Click, AddressOf CTXMNU_CONSOLIDATE_BOOKQTY_FORLGNREQ_Click

                                    Else
                                    End If

                                Else

                                End If
                            Next
                        End If

                        'Gestion consoldation et Booking
                        If Not e.View.GetSheetView.IsRowExpanded(e.Row) Then
                            ' Expands a collapsed row the same way as the PNPO branch.
                            FPS_POLIST_ChildViewCreated(Nothing, New FarPoint.Win.Spread.ChildViewCreatedEventArgs(e.View.GetSheetView.GetChildView(e.Row, 0)))

                        End If
                    ' ReapproRese rows only support removal, and their key columns sit one
                    ' position left of POLgnPO's. The sign test uses column 0, and request column
                    ' 4 is matched against columns 1 and 2.
                    Case "ReapproRese"

                        If CTXMNU_CONSOLIDATE_VIEWPO.Visible Then CTXMNU_CONSOLIDATE_VIEWPO.Enabled = False
                        If CTXMNU_CONSOLIDATE_ADD.Visible Then CTXMNU_CONSOLIDATE_ADD.Enabled = False
                        If CTXMNU_CONSOLIDATE_RESTOCK.Visible Then CTXMNU_CONSOLIDATE_RESTOCK.Enabled = False
                        If CTXMNU_CONSOLIDATE_BOOKQTY.Visible Then CTXMNU_CONSOLIDATE_BOOKQTY.Enabled = False

                        If CTXMNU_CONSOLIDATE_REMOVE.Visible Then

                            If e.View.GetSheetView.Cells(e.Row, 0).Value < 0 Then
                                CTXMNU_CONSOLIDATE_REMOVE.Enabled = True
                            Else

                                'Sinon si dans lgn_req attente
                                Dim blnCanRemove As Boolean

                                ' Stops at the first request row whose column 4 matches; with no
                                ' rows or no match, removal is disabled.
                                For intLigne As Integer = 0 To FPS_LGNREQ_Sheet1.RowCount - 1

                                    If FPS_LGNREQ_Sheet1.Cells(intLigne, 4).Value = e.View.GetSheetView.Cells(e.Row, 1).Value _
                                            OrElse FPS_LGNREQ_Sheet1.Cells(intLigne, 4).Value = e.View.GetSheetView.Cells(e.Row, 2).Value Then
                                        blnCanRemove = True
                                        Exit For
                                    End If

                                Next

                                If blnCanRemove Then
                                    CTXMNU_CONSOLIDATE_REMOVE.Enabled = True
                                Else
                                    CTXMNU_CONSOLIDATE_REMOVE.Enabled = False
                                End If
                            End If
                        End If
                    ' Any other relation name disables every visible item.
                    Case Else
                        If CTXMNU_CONSOLIDATE_VIEWPO.Visible Then CTXMNU_CONSOLIDATE_VIEWPO.Enabled = False
                        If CTXMNU_CONSOLIDATE_ADD.Visible Then CTXMNU_CONSOLIDATE_ADD.Enabled = False
                        If CTXMNU_CONSOLIDATE_RESTOCK.Visible Then CTXMNU_CONSOLIDATE_RESTOCK.Enabled = False
                        If CTXMNU_CONSOLIDATE_BOOKQTY.Visible Then CTXMNU_CONSOLIDATE_BOOKQTY.Enabled = False
                        If CTXMNU_CONSOLIDATE_REMOVE.Visible Then CTXMNU_CONSOLIDATE_REMOVE.Enabled = False

                End Select
            Else

                ' Root rows get no menu actions at all.
                If CTXMNU_CONSOLIDATE_VIEWPO.Visible Then CTXMNU_CONSOLIDATE_VIEWPO.Enabled = False
                If CTXMNU_CONSOLIDATE_ADD.Visible Then CTXMNU_CONSOLIDATE_ADD.Enabled = False
                If CTXMNU_CONSOLIDATE_RESTOCK.Visible Then CTXMNU_CONSOLIDATE_RESTOCK.Enabled = False
                If CTXMNU_CONSOLIDATE_BOOKQTY.Visible Then CTXMNU_CONSOLIDATE_BOOKQTY.Enabled = False
                If CTXMNU_CONSOLIDATE_REMOVE.Visible Then CTXMNU_CONSOLIDATE_REMOVE.Enabled = False

            End If
        Else

            'Expanse List on Cell Click

            If Not e.View.Parent Is Nothing Then

                ' Rows under a ReapproRese relation are never expanded on click; other child rows
                ' expand through the same direct handler call.
                If e.View.Parent.GetSheetView.GetChildRelation(0) <> "ReapproRese" Then

                    If Not e.View.GetSheetView.IsRowExpanded(e.Row) Then
                        FPS_POLIST_ChildViewCreated(Nothing, New FarPoint.Win.Spread.ChildViewCreatedEventArgs(e.View.GetSheetView.GetChildView(e.Row, 0)))

                    End If

                End If


            End If


        End If


    End Sub

    ''' <summary>
    ''' Re-entrancy guard: True while LeftChange is pushing the new left column to the sheets, so
    ''' LeftChange events raised by those calls are ignored.
    ''' </summary>
    Private trt As Boolean
    ''' <summary>
    ''' Scrolling sideways moves the root viewport and every child sheet's viewport to the same left
    ''' column, keeping columns lined up across levels.
    ''' </summary>
    Private Sub FPS_POLIST_LeftChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeftChangeEventArgs) Handles FPS_POLIST.LeftChange

        If Not trt Then
            ' The child sheet list is taken before the guard is set and covers the children of the
            ' root sheet as GetChildSheets returns them at this moment.
            Dim List As ArrayList = FPS_POLIST_Sheet1.GetChildSheets()

            Dim NewLeft As Integer = e.NewLeft
            trt = True
            Me.FPS_POLIST.SetViewportLeftColumn(0, NewLeft)
            For Each Sheet As FarPoint.Win.Spread.SheetView In List
                ' Each child sheet's view is looked up through the root workbook at row and column
                ' index 0, and its first viewport gets the same left column as the root.
                FPS_POLIST.GetRootWorkbook.GetSpreadView(Sheet, 0, 0).SetViewportLeftColumn(0, NewLeft)
            Next

            ' The guard is cleared only after all sheets have moved; an exception inside the loop
            ' would leave trt True and stop later syncing.
            trt = False
        End If


    End Sub

End Class
