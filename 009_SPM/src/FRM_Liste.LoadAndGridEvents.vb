Imports TalvoVia
Imports SPM_Core
Imports SPM.BO
Imports SPM.Common_Tools
Imports SPM.DBTools
Imports System.Data.SqlClient

Partial Public Class FRM_Liste
    Inherits System.Windows.Forms.Form

    Private Sub FRM_Liste_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        For Each Fen As Form In FenetresEnfants
            Fen.Activate()
            Fen.Close()
            ' A child left with DialogResult Abort after Close cancels the parent close, and the
            ' remaining children stay open.
            If Fen.DialogResult = Windows.Forms.DialogResult.Abort Then
                e.Cancel = True
                Return
            End If
        Next
    End Sub

    Private Sub CTXMNU_DISPLAYALL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_DISPLAYALL.Click
        Call VideSpreadFiltre(Me.FPS_FILTRE_Sheet1)
        Call AfficheInfos(True)
    End Sub

    ''' <summary>
    ''' Keeps the filter columns aligned above the matching list columns.
    ''' </summary>
    Private Sub FPS_LISTE_LeftChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeftChangeEventArgs) Handles FPS_LISTE.LeftChange
        FPS_FILTRE.ShowColumn(0, e.NewLeft, FarPoint.Win.Spread.HorizontalPosition.Left)
    End Sub
    Private Sub FPS_FILTRE_LeftChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeftChangeEventArgs) Handles FPS_FILTRE.LeftChange
        FPS_LISTE.ShowColumn(0, e.NewLeft, FarPoint.Win.Spread.HorizontalPosition.Left)
    End Sub

    ''' <summary>
    ''' A document or third party opened from the list has closed: it is no longer a child of the
    ''' list, and the list is read again so that it shows what was saved.
    ''' </summary>
    Private Sub FRM_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        If e.Cancel Then Return
        FenetresEnfants.Remove(sender)
        RefreshListe()
    End Sub

    ''' <summary>
    ''' A PO window opened from the list has closed. When its Closing did not already do it (the
    ''' window is still counted as a child), it leaves the children and the list is read again.
    ''' </summary>
    Private Sub FRM_Closed(ByVal sender As Object, ByVal e As System.EventArgs)
        If FenetresEnfants Is Nothing OrElse Not FenetresEnfants.Contains(sender) Then Return
        FenetresEnfants.Remove(sender)
        If Not Me.IsDisposed Then RefreshListe()
    End Sub

    Private Sub RefreshListe()

        ' Stops the timer so no further tick starts another refresh during this load.
        Timer.Stop()
        Dim swOldMode As Boolean = ChargementEnCours
        ChargementEnCours = True

        Call AfficheInfos(False)

        ' Restores the earlier flag instead of False, so a refresh run during a load that is
        ' already flagged leaves it flagged.
        ChargementEnCours = swOldMode

    End Sub

    Private Sub Timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer.Tick
        Call RefreshListe()
    End Sub


    ''' <summary>
    ''' Builds the window for the list kind given to New: styles, menus from the user's rights,
    ''' the selection mode, the first load of the list, the filter row laid out on its columns and
    ''' the filter values handed to New (one per visible filter column from the one the list
    ''' focuses, its document number, in the order getTableauFiltre reads them), which load the
    ''' list again.
    ''' </summary>
    Private Sub FRM_Liste_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ChargementEnCours = True

        InitStyle(Me)
        InitMenuExtender(MenuExtender1)
        InitMenus()
        AjouteMenuItemExportFichierExcel()
        BTN_SELECT.Visible = ModeSelection
        FPS_LISTE_Sheet1.OperationMode = ModeSelectionSpread

        ' The first load gives the list its columns; the filter row is laid out on them.
        AfficheInfos(False)
        MiseEnPageFiltre()

        If FiltreChargement IsNot Nothing Then
            Dim j As Integer = 0
            For i As Integer = FPS_FILTRE_Sheet1.ActiveColumnIndex To FPS_FILTRE_Sheet1.ColumnCount - 1
                If j > FiltreChargement.GetUpperBound(0) Then Exit For
                If FPS_FILTRE_Sheet1.Columns(i).Visible Then
                    FPS_FILTRE_Sheet1.Cells(0, i).Value = FiltreChargement(j)
                    j += 1
                End If
            Next
            AfficheInfos(False)
        End If
        If Me.MdiParent IsNot Nothing Then CentreForm()

        ChargementEnCours = False
    End Sub

    ''' <summary>
    ''' The filter row above the list: one row with the list's columns at the same widths. The key
    ''' columns (IDTIERS, IDREF...) are hidden in both sheets, so the visible filter cells are, in
    ''' order, the grid columns on which CreerRequeteFiltre applies the filter array.
    ''' </summary>
    Private Sub MiseEnPageFiltre()
        FPS_FILTRE_Sheet1.RowCount = 1
        FPS_FILTRE_Sheet1.ColumnCount = FPS_LISTE_Sheet1.ColumnCount
        For i As Integer = 0 To FPS_LISTE_Sheet1.ColumnCount - 1
            If UCase(FPS_LISTE_Sheet1.Columns(i).DataField) Like "ID*" Then FPS_LISTE_Sheet1.Columns(i).Visible = False
            FPS_FILTRE_Sheet1.Columns(i).Visible = FPS_LISTE_Sheet1.Columns(i).Visible
            FPS_FILTRE_Sheet1.Columns(i).Width = FPS_LISTE_Sheet1.Columns(i).Width
        Next
        ' The counter that AfficheInfos writes in the header of column 0 spans the row.
        FPS_FILTRE_Sheet1.ColumnHeader.Cells(0, 0).ColumnSpan = FPS_FILTRE_Sheet1.ColumnCount
    End Sub

    ''' <summary>
    ''' A right-click selects the row under the cursor when it is not already selected, so the
    ''' context menu acts on that row.
    ''' </summary>
    Private Sub FPS_LISTE_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_LISTE.CellClick
        If e.Button = Windows.Forms.MouseButtons.Right And Not e.ColumnHeader Then
            If Not FPS_LISTE_Sheet1.IsSelected(e.Row, -1) Then
                FPS_LISTE_Sheet1.ClearSelection()
                FPS_LISTE_Sheet1.ActiveRowIndex = e.Row
                FPS_LISTE_Sheet1.AddSelection(e.Row, -1, 1, -1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' In selection mode a double-click validates the selection; otherwise it opens the row.
    ''' </summary>
    Private Sub FPS_LISTE_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_LISTE.CellDoubleClick
        If e.ColumnHeader Then Exit Sub
        If ModeSelection Then
            ValiderSelection()
        ElseIf CTXMNU_VIEW.Visible And CTXMNU_VIEW.Enabled Then
            CTXMNU_VIEW_Click(sender, New EventArgs)
        End If
    End Sub

    Private Sub FPS_LISTE_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FPS_LISTE.KeyPress
        If e.KeyChar <> ControlChars.Cr OrElse FPS_LISTE_Sheet1.RowCount = 0 Then Exit Sub
        If ModeSelection Then
            ValiderSelection()
        ElseIf CTXMNU_VIEW.Visible And CTXMNU_VIEW.Enabled Then
            CTXMNU_VIEW_Click(sender, New EventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Keeps the filter columns as wide as the list columns, as FPS_FILTRE_ColumnWidthChanged
    ''' does the other way round.
    ''' </summary>
    Private Sub FPS_LISTE_ColumnWidthChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs) Handles FPS_LISTE.ColumnWidthChanged
        For Each ext As FarPoint.Win.Spread.ColumnWidthChangeExtents In e.ColumnList
            If ext.FirstColumn < FPS_FILTRE_Sheet1.ColumnCount Then
                FPS_FILTRE_Sheet1.Columns(ext.FirstColumn).Width = FPS_LISTE_Sheet1.Columns(ext.FirstColumn).Width
            End If
        Next
    End Sub

    ''' <summary>
    ''' AfficheInfos disables the row commands when the list is empty; they come back here once
    ''' rows are selected. View and print act on one row.
    ''' </summary>
    Private Sub FPS_LISTE_SelectionChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles FPS_LISTE.SelectionChanged
        Dim nbLigne As Integer = 0
        For i As Integer = 0 To FPS_LISTE_Sheet1.GetSelections.GetUpperBound(0)
            nbLigne += FPS_LISTE_Sheet1.GetSelections(i).RowCount
        Next

        If CTXMNU_VIEW.Visible Then CTXMNU_VIEW.Enabled = (nbLigne = 1)
        If CTXMNU_PRINT.Visible Then CTXMNU_PRINT.Enabled = (nbLigne = 1)
        If CTXMNU_DEL.Visible Then CTXMNU_DEL.Enabled = (nbLigne > 0)
        If CTXMNU_DUPLICATETO_CUSTOMER.Visible Then CTXMNU_DUPLICATETO_CUSTOMER.Enabled = (nbLigne > 0)
        If CTXMNU_DUPLICATETO_VENDOR.Visible Then CTXMNU_DUPLICATETO_VENDOR.Enabled = (nbLigne > 0)
        If CTXMNU_TRANSFORMTOREQUISITION.Visible Then CTXMNU_TRANSFORMTOREQUISITION.Enabled = (nbLigne > 0)
        If CTXMNU_TRANSFORMTOREPAIRREQUISITION.Visible Then CTXMNU_TRANSFORMTOREPAIRREQUISITION.Enabled = (nbLigne > 0)
        If CTXMNU_TRANSFORMTOPO.Visible Then CTXMNU_TRANSFORMTOPO.Enabled = (nbLigne > 0)
    End Sub

    ''' <summary>
    ''' Prints the document of the active row: it is opened as CTXMNU_VIEW does, then the
    ''' document window prints itself.
    ''' </summary>
    Private Sub CTXMNU_PRINT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_PRINT.Click
        If FPS_LISTE_Sheet1.ActiveRowIndex < 0 Then Exit Sub
        CTXMNU_VIEW_Click(sender, e)
        If Me.MdiParent IsNot Nothing AndAlso TypeOf Me.MdiParent.ActiveMdiChild Is I_MdiDocument AndAlso Me.MdiParent.ActiveMdiChild IsNot Me Then
            CType(Me.MdiParent.ActiveMdiChild, I_MdiDocument).PrintDocument()
        End If
    End Sub
End Class
