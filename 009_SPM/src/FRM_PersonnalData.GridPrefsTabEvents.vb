' Event handlers for the grid-preferences tab. Selecting a tree node loads that node's column
' definitions from the web service, translates the headers, binds them to the spread and sets up
' the top-N and sort controls. Leaving a node saves any pending edits first. Two shared flags tie
' the handlers together: ChargementEnCours stops change tracking while controls are filled by
' code, and ChangementSpread records unsaved user edits until BeforeSelect saves them. The
' context-menu Up and Down items build a drag-drop block argument and pass it to the spread's
' drag-drop handler.
#Region "Imports"
Imports System.Windows.Forms
Imports FarPoint.Win.Spread

Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports VelveVik.Module1
Imports SPM.Module1
Imports SPM.Constantes
Imports FarPoint.Win.Spread.CellType
Imports VelveVik.DATFunc_CellType

#End Region

Partial Public Class FRM_PersonnalData
    Inherits System.Windows.Forms.Form

#Region "Déclarations"

#End Region 'Déclarations

#Region "Evènements"

#Region "TRV_SPREAD"

    Private Sub TRV_SPREAD_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TRV_SPREAD.AfterSelect
        ' Raised for the whole load, so the change handlers below ignore the programmatic updates
        ' to the combo boxes and text box; it is cleared again at the end of this method.
        ChargementEnCours = True
        DebutAttente()
        ' Up and Down stay disabled until a right-click on a row enables them again for the new
        ' selection.
        If CTXMNU_UP.Visible Then CTXMNU_UP.Enabled = False
        If CTXMNU_DOWN.Visible Then CTXMNU_DOWN.Enabled = False

        ' A node with no Tag hides the grid and the top panel and shows the message label instead.
        If e.Node.Tag IsNot Nothing Then
            LBL_SPREAD_MESSAGE.Visible = False
            FPS_PERSONNAL_DATA.Visible = True
            PNL_TOP.Visible = True

            ' Clears the old rows before the new DataSet is bound.
            FPS_PERSONNAL_DATA_Sheet1.RowCount = 0
            Try
                ' The node's Tag is the key of the grid definition, and it is fetched for the
                ' current user.
                Dim DS As DataSet = webPersonnalData.getListeHeaders(e.Node.Tag, User.IDUser)
                ' Colonnes groupées : chaque colonne parent montre ses filles (vues filles de la grille).
                If DS.Tables.Contains("FILS") Then DS.Relations.Add("FILS", DS.Tables("PARENT").Columns("IDCOLONNE"), DS.Tables("FILS").Columns("IDCOLPARENT"), False)

                'Multilangue
                For t As Integer = 0 To DS.Tables.Count - 1
                    ' Each HEADER value, in the parent and in the child tables alike, is replaced
                    ' by the resource string whose key is the stored value.
                    For i As Integer = 0 To DS.Tables(t).Rows.Count - 1
                        DS.Tables(t).Rows(i)("HEADER") = ressource.GetString(DS.Tables(t).Rows(i)("HEADER"))
                    Next
                Next

                FPS_PERSONNAL_DATA_Sheet1.DataSource = DS

                ' Assumes sheet row i shows row i of table 0. Rows flagged LOCK are locked and
                ' greyed, and all other rows get the normal fore colour again.
                For i As Integer = 0 To DS.Tables(0).Rows.Count - 1
                    If DS.Tables(0).Rows(i)("LOCK") Then
                        FPS_PERSONNAL_DATA_Sheet1.Rows(i).Locked = True
                        FPS_PERSONNAL_DATA_Sheet1.Rows(i).ForeColor = Color.Gray
                    Else
                        FPS_PERSONNAL_DATA_Sheet1.Rows(i).Locked = False
                        FPS_PERSONNAL_DATA_Sheet1.Rows(i).ForeColor = K_COLOR_SPREAD_CELLFORECOLOR
                    End If
                Next

                ' These tags have no top-N or sort settings, so the three controls are emptied and
                ' disabled.
                If e.Node.Tag = "QUOTATION_CONTACT" Or _
                   e.Node.Tag = "QUOTATION_PN" Or _
                   e.Node.Tag = "QUOTINFOS_VENDOR" Or _
                   e.Node.Tag = "QUOTINFOS_STOCK" Or _
                   e.Node.Tag = "PN_STORES" Or _
                   e.Node.Tag = "PN_UOM" Or _
                   e.Node.Tag = "REQUISITION_CONTACT" Or _
                   e.Node.Tag = "REQUISITION_PN" Or _
                   e.Node.Tag = "REQINFOS_VENDOR" Or _
                   e.Node.Tag = "REQINFOS_STOCK" Or _
                   e.Node.Tag = "RFQ_PN" Or _
                   e.Node.Tag = "PO_PN" Or _
                   e.Node.Tag = "RECEIPT_PN" Or _
                   e.Node.Tag = "RECEIPT_PACKAGE" Or _
                   e.Node.Tag = "DELIVERY_PN" Or _
                   e.Node.Tag = "DELIVERY_PACKAGE" Or _
                   e.Node.Tag = "REPAIRQUOTATION_PN" Or _
                   e.Node.Tag = "REPAIRQUOTATION_KIT" Or _
                   e.Node.Tag = "REPAIRQUOTINFOS_VENDOR" Or _
                   e.Node.Tag = "REPAIRREQUISITION_PN" Or _
                   e.Node.Tag = "REPAIRREQUISITION_KIT" Or _
                   e.Node.Tag = "REPAIRREQUISITIONINFOS_VENDOR" Or _
                   e.Node.Tag = "VENDORINVOICE_PN" Or _
                   e.Node.Tag = "VENDORINVOICE_COSTS" Or _
                   e.Node.Tag = "VENDORINVOICE_PAYMENT" Or _
                   e.Node.Tag = "CUSTOMERINVOICE_PN" Or _
                   e.Node.Tag = "CUSTOMERINVOICE_COSTS" Or _
                   e.Node.Tag = "CUSTOMERINVOICE_PAYMENT" Then
                    TBX_NBELEMENT.Text = ""
                    TBX_NBELEMENT.Enabled = False
                    CBX_FIRSTLAST.SelectedIndex = -1
                    CBX_FIRSTLAST.Enabled = False
                    CBX_ORDER.SelectedIndex = -1
                    CBX_ORDER.Enabled = False
                Else
                    TBX_NBELEMENT.Enabled = True
                    CBX_FIRSTLAST.Enabled = True
                    CBX_ORDER.Enabled = True

                    CBX_ORDER.DisplayMember = "HEADER"
                    ' Binding to a copy of table 0 keeps the combo index equal to the table row
                    ' index, and the combo does not share the grid's table object.
                    CBX_ORDER.DataSource = DS.Tables(0).Copy()
                    Dim DefinisTri As Boolean = False

                    ' The row that has a non-null SELECTTOP holds the sort column. If several rows
                    ' have one, the last one wins. Example: row 3 with SELECTTOP 50 and ASCDESC
                    ' "DESC" gives text "50", FIRSTLAST index 1 and ORDER index 3.
                    For i As Integer = 0 To DS.Tables(0).Rows.Count - 1
                        If Not IsDBNull(DS.Tables(0).Rows(i)("SELECTTOP")) Then
                            DefinisTri = True
                            Dim SelectTop = DS.Tables(0).Rows(i)("SELECTTOP")
                            ' -1 means there is no limit, and it is shown as an empty box.
                            If SelectTop = -1 Then
                                TBX_NBELEMENT.Text = ""
                            Else
                                TBX_NBELEMENT.Text = DS.Tables(0).Rows(i)("SELECTTOP")
                            End If
                            ' Any value other than ASC or DESC leaves FIRSTLAST unchanged.
                            Select Case DS.Tables(0).Rows(i)("ASCDESC")
                                Case "ASC"
                                    CBX_FIRSTLAST.SelectedIndex = 0
                                Case "DESC"
                                    CBX_FIRSTLAST.SelectedIndex = 1
                            End Select
                            CBX_ORDER.SelectedIndex = i
                        End If
                    Next
                    ' When no row defines a sort, CBX_ORDER keeps the index that the binding gave
                    ' it.
                    If Not DefinisTri Then
                        TBX_NBELEMENT.Text = ""
                        CBX_FIRSTLAST.SelectedIndex = -1
                    End If
                End If

                ' Tags whose grids have child column views get the hierarchical layout. All other
                ' tags get the flat skin built from the K_COLOR constants.
                If e.Node.Tag = "QUOTATION_PN" Or _
                    e.Node.Tag = "REQUISITION_PN" Or _
                    e.Node.Tag = "RFQ_PN" Or _
                    e.Node.Tag = "PO_PN" Or _
                    e.Node.Tag = "RECEIPT_PN" Or _
                    e.Node.Tag = "DELIVERY_PN" Or _
                    e.Node.Tag = "REPAIRQUOTATION_PN" Or _
                    e.Node.Tag = "REPAIRQUOTATION_KIT" Or _
                    e.Node.Tag = "REPAIRREQUISITION_PN" Or _
                    e.Node.Tag = "REPAIRREQUISITION_KIT" Or _
                    e.Node.Tag = "VENDORINVOICE_PN" Or _
                    e.Node.Tag = "CUSTOMERINVOICE_PN" Then

                    MiseEnFormeSpreadHierarchique()
                Else
                    Dim Skin2007 As New FarPoint.Win.Spread.SheetSkin("Altetra", K_COLOR_SPREAD_BACKCOLOR, K_COLOR_SPREAD_CELLBACKCOLOR, K_COLOR_SPREAD_CELLFORECOLOR, K_COLOR_SPREAD_GRIDLINECOLOR, FarPoint.Win.Spread.GridLines.Both, K_COLOR_SPREAD_HEADERBACKCOLOR, K_COLOR_SPREAD_HEADERFORECOLOR, K_COLOR_SPREAD_SELECTIONBACKCOLOR, K_COLOR_SPREAD_SELECTIONFORECOLOR, K_COLOR_SPREAD_EVENROWBACKCOLOR, K_COLOR_SPREAD_ODDROWBACKCOLOR, False, False, True, True, True)
                    Me.FPS_PERSONNAL_DATA_Sheet1.ActiveSkin = Skin2007

                    ' Narrow row header for the flat layout only.
                    FPS_PERSONNAL_DATA_Sheet1.RowHeader.Columns(0).Width = 35
                End If

            Catch ex As Exception
                ' Shows the message and the stack trace in the error dialog. The controls stay as
                ' far as the load got before the failure.
                Dim Mess As New FRM_Erreur(ressource.GetString("Error_GettingPersonnalData"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_PersonnalData"), FRM_Erreur.MessageErreurIcone.Error)
                Mess.ShowDialog()
                Mess.Dispose()
            End Try
        Else
            LBL_SPREAD_MESSAGE.Visible = True
            FPS_PERSONNAL_DATA.Visible = False
            PNL_TOP.Visible = False
        End If

        FinAttente(False)
        ChargementEnCours = False

    End Sub

    ''' <summary>
    ''' Runs before the tree moves to another node, so edits still belong to the grid that is shown
    ''' now.
    ''' </summary>
    Private Sub TRV_SPREAD_BeforeSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TRV_SPREAD.BeforeSelect
        ' Ends any cell edit in progress so the typed value reaches the data before it is saved.
        FPS_PERSONNAL_DATA.EditMode = False

        ' Saves only when a handler has flagged a user change, then clears the flag for the next
        ' node.
        If ChangementSpread Then
            DebutAttente()

            EnregistreChangementSpread()

            ChangementSpread = False
            FinAttente(False)
        End If
    End Sub

#End Region 'TRV_SPREAD

#Region "FPS_PERSONNAL_DATA"

    ''' <summary>
    ''' Only checkbox clicks made by the user count as changes. ModifieConstantes runs before the
    ''' change is flagged.
    ''' </summary>
    Private Sub FPS_PERSONNAL_DATA_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles FPS_PERSONNAL_DATA.ButtonClicked
        If Not ChargementEnCours Then
            If TypeOf e.EditingControl Is FarPoint.Win.FpCheckBox Then
                ModifieConstantes()

                ChangementSpread = True
            End If
        End If

    End Sub

    Private Sub FPS_PERSONNAL_DATA_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_PERSONNAL_DATA.CellClick
        ' A right-click on a data cell selects the whole row unless that row is already in the
        ' selection, so a multi-row selection survives the right-click.
        If e.Button = Windows.Forms.MouseButtons.Right And Not e.ColumnHeader Then
            If Not e.View.Sheets(0).IsSelected(e.Row, -1) Then
                e.View.Sheets(0).ClearSelection()

                e.View.Sheets(0).ActiveRowIndex = e.Row

                ' Column -1 with count -1 selects every column of the row.
                e.View.Sheets(0).AddSelection(e.Row, -1, 1, -1)
            End If

            ' Up is disabled when the first row is selected, and Down is disabled when the last
            ' row is selected, so a move never goes past either end.
            If CTXMNU_UP.Visible Then CTXMNU_UP.Enabled = Not e.View.Sheets(0).IsSelected(0, -1)
            If CTXMNU_DOWN.Visible Then CTXMNU_DOWN.Enabled = Not e.View.Sheets(0).IsSelected(e.View.Sheets(0).RowCount - 1, -1)
        End If
    End Sub

#End Region 'FPS_PERSONNAL_DATA

#Region "CTXMNU"

    ''' <summary>
    ''' Moves the first selected block up one row. Source rows run from Row to Row+RowCount-1, and
    ''' destination rows from Row-1 to Row+RowCount-2. Example: rows 3 to 4 move to 2 to 3. The
    ''' spread event is simulated by calling its handler directly.
    ''' </summary>
    Private Sub CTXMNU_UP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_UP.Click
        Dim vw As FarPoint.Win.Spread.SheetView = FPS_PERSONNAL_DATA.GetRootWorkbook().GetActiveWorkbook().Sheets(0)

        Dim args As New FarPoint.Win.Spread.DragDropBlockEventArgs _
        (FPS_PERSONNAL_DATA.GetRootWorkbook().GetActiveWorkbook(), _
        vw.GetSelections(0).Row, -1, vw.GetSelections(0).Row + vw.GetSelections(0).RowCount - 1, -1, _
        vw.GetSelections(0).Row - 1, -1, vw.GetSelections(0).Row + vw.GetSelections(0).RowCount - 2, -1, _
        False, _
        System.Windows.Forms.DragDropEffects.None, False)

        FPS_PERSONNAL_DATA_DragDropBlock(sender, args)
    End Sub

    ''' <summary>
    ''' Same as Up, but the destination is shifted down by one. Example: rows 3 to 4 move to 4 to 5.
    ''' </summary>
    Private Sub CTXMNU_DOWN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_DOWN.Click
        Dim vw As FarPoint.Win.Spread.SheetView = FPS_PERSONNAL_DATA.GetRootWorkbook().GetActiveWorkbook().Sheets(0)

        Dim args As New FarPoint.Win.Spread.DragDropBlockEventArgs _
        (FPS_PERSONNAL_DATA.GetRootWorkbook().GetActiveWorkbook(), _
        vw.GetSelections(0).Row, -1, vw.GetSelections(0).Row + vw.GetSelections(0).RowCount - 1, -1, _
        vw.GetSelections(0).Row + 1, -1, vw.GetSelections(0).Row + vw.GetSelections(0).RowCount, -1, _
        False, _
        System.Windows.Forms.DragDropEffects.None, False)

        FPS_PERSONNAL_DATA_DragDropBlock(sender, args)
    End Sub

#End Region 'CTXMNU

#Region "TBX_NBELEMENT"

    ''' <summary>
    ''' One handler serves the text box and both combo boxes. Any user edit to top-N, sort column or
    ''' direction marks the grid as changed.
    ''' </summary>
    Private Sub TBX_NBELEMENT_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBX_NBELEMENT.TextChanged, CBX_ORDER.SelectedIndexChanged, CBX_FIRSTLAST.SelectedIndexChanged
        If Not ChargementEnCours Then
            ChangementSpread = True
        End If
    End Sub

    ''' <summary>
    ''' Normalises the top-N value when focus leaves. Non-numeric text is cleared, a negative value
    ''' is made positive ("-7" becomes "7"), and CInt rounds fractions ("12.6" becomes "13").
    ''' Writing Text again fires TextChanged, which marks the grid as changed.
    ''' </summary>
    Private Sub TBX_NBELEMENT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBX_NBELEMENT.LostFocus
        If Not ChargementEnCours And TBX_NBELEMENT.Text <> "" Then
            If Not IsNumeric(TBX_NBELEMENT.Text) Then
                TBX_NBELEMENT.Text = ""
            ElseIf TBX_NBELEMENT.Text < 0 Then
                TBX_NBELEMENT.Text = -CInt(TBX_NBELEMENT.Text)
            Else
                TBX_NBELEMENT.Text = CInt(TBX_NBELEMENT.Text)
            End If
        End If
    End Sub

#End Region 'TBX_NBELEMENT

#End Region 'Evènements

#Region "Méthodes"

#End Region 'Méthodes

End Class
