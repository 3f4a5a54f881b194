' Handles the requisition form's cancel action, its tray picker and its clicks on the
' FPS_REQUISITION spread grid. Cancelling asks for confirmation and reverts the controls, then
' calls webRequisition.Cancel only for a requisition that already exists in the base, and closes
' the form. The tray button opens an FRM_Liste child window; its Closing handler copies the first
' selected entry into Requisition and into TBX_TRAY. Grid clicks keep a single selected row for
' the context menu and fold or unfold columns through each header cell's Tag and button picture.
' They also fold or unfold a parent row's following lines whose part-number cell is empty, which
' depends on the row order that the blocked sorting keeps.
Imports Microsoft.VisualBasic.ApplicationServices
Imports SPM.CGestionConfiguration
Imports System.ComponentModel
Imports System.Web.Services.Protocols
Imports TalvoVia

Partial Public Class FRM_REQUISITION
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument, I_Document_InfosAble

#Region "Declaration variable"

    '-> Instance de l'objet 'Requisition' contenu dans cette requisition

    '-> Collection contenant les fenetres enfants (non modales) ouvertes par la fenetre

    'Declaration des variables stockant les colonnes

#End Region

#Region "Cancel/Save document"
    Private Sub PCT_CANCEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Answering No leaves the form open with nothing reverted and nothing sent to the server;
        ' only Yes goes on to the cancellation steps.
        If MessageBox.Show(ressource.GetString("Question_CancelRequisition"), ressource.GetString("Title_Requisition"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        '-> Annule les changements qui ont été apportés dans les contrôles
        AnnuleChangements()

        '-> Verifie l'etat du document avant de le fermer
        If IsExisteBase() Then
            '-> Annule la requisition
            Dim SErreur() As CRequisition.SErreur
            ' The server call is made only when IsExisteBase is true, so a requisition that was
            ' never saved is simply closed after its control changes are reverted.
            Try
                ' DialogResult becomes Yes only when Cancel returns without raising, so the opener
                ' can tell whether the cancellation reached the server; after a SoapException it
                ' keeps its earlier value and the form still closes.
                SErreur = webRequisition.Cancel(Requisition.IDCmdClient, User.IDUser)
                '-> Retourne le résultat de l'appel de l'annulation
                Me.DialogResult = Windows.Forms.DialogResult.Yes

            Catch ex As SoapException
                ' The error dialog text is the SOAP message, a carriage return (Chr(13)), then the
                ' stack trace. Only SoapException is caught here, so other exceptions leave this
                ' handler before Me.Close runs.
                Dim Err As New FRM_Erreur(ressource.GetString("Error_SavingRequisition"), ex.Message + Chr(13) + ex.StackTrace, ressource.GetString("Title_Requisition"), FRM_Erreur.MessageErreurIcone.Error)
                Err.ShowDialog()
                ' A form shown with ShowDialog is not disposed when it is closed, so it is
                ' disposed explicitly once the user dismisses it.
                Err.Dispose()
            End Try
        End If

        '-> Ferme la fenetre du document
        Me.Close()
    End Sub
#End Region

#Region "FENETRE DE LISTE - BANETTE"

    '-> Ouverture de la fenetre des requisitions trayées
    Private Sub BTN_TRAY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_TRAY.Click
        ' Filter passed to the list window: the site currently picked in CBX_SITE and the
        ' "BD_Requisition" sub-document type.
        Dim LBan As FRM_Liste.ListeBanette
        ' CInt of a Nothing SelectedValue gives 0, so with no site selected the list is asked for
        ' site 0.
        LBan.IDSite = CInt(CBX_SITE.SelectedValue)
        LBan.SubDocType = "BD_Requisition"

        ' SingleSelect mode matches the Closing handler, which reads only the first selected
        ' entry.
        Dim Frm As New FRM_Liste(LBan, True, FarPoint.Win.Spread.OperationMode.SingleSelect, True, Nothing, True, -1, True, False, False)
        Frm.MdiParent = Me.MdiParent
        Frm.FenetreParent = Me
        ' The selection is read in Closing, while the list window and its grid still exist,
        ' instead of after it has closed.
        AddHandler Frm.Closing, AddressOf FRM_LISTE_TRAY_Closing
        ' The window is tracked in FenetresEnfants only when Open returns True; a window that
        ' failed to open is not kept.
        If Frm.Open() Then FenetresEnfants.Add(Frm)
    End Sub

    '-> Recupère la requisition trayée
    Private Sub FRM_LISTE_TRAY_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim ListeID As ArrayList
        ' Each entry of the returned list is indexed by position: 0 is the tray ID, 1 the code
        ' shown in the text box and 2 the description used as tooltip.
        ListeID = CType(sender, FRM_Liste).GetSelectedID

        ' A Nothing result, such as a list closed without a choice, leaves the current tray of the
        ' requisition and the text box unchanged.
        If ListeID Is Nothing = False Then
            TBX_TRAY.Text = CStr(ListeID(0)(1))
            ShowToolTip.SetToolTip(TBX_TRAY, CStr(ListeID(0)(2)))

            ' Example: a first entry (12, "B01", "Main tray") gives IDBanette 12, Banette "B01"
            ' and DescriptionBanette "Main tray", with TBX_TRAY showing "B01" and that description
            ' as its tooltip.
            Requisition.IDBanette = CInt(ListeID(0)(0))
            Requisition.DescriptionBanette = CStr(ListeID(0)(2))
            Requisition.Banette = CStr(ListeID(0)(1))
        End If
    End Sub

#End Region

#Region "PREPARATION DES LIGNES DE CONTENU"

    '-> Si tri sur une colonne de la feuille de contenu -> Interdiction (sauve la présentation)
    Private Sub FPS_REQUISITION_AutoSortingColumn(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AutoSortingColumnEventArgs) Handles FPS_REQUISITION.AutoSortingColumn
        ' Every automatic sort is cancelled, so the rows keep their loaded order;
        ' PlieDeplieLigneDeContenu depends on that order, because a parent row's details are the
        ' rows directly below it.
        e.Cancel = True
    End Sub

#End Region

#Region "AFFICHE FENETRE INFOS REF"
    Private Sub FPS_REQUISITION_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_REQUISITION.CellDoubleClick
        ' Only a data cell reacts; a double-click on a row or column header does nothing here.
        If e.ColumnHeader = False And e.RowHeader = False Then
            If FPS_REQUISITION.ActiveSheetIndex <> 1 Then
                ' Sheet index 1 is excluded. On other sheets the double-click reuses the context
                ' menu's view-infos handler, and only while that menu item is enabled, so both
                ' ways follow the same enabling rules.
                If CTXMNU_REQUISITION_VIEW_INFOS.Enabled = True Then CTXMNU_REQUISITION_VIEW_INFOS_Click(sender, New System.EventArgs)
            End If
        End If
    End Sub
#End Region

#Region "CLICK DANS LES COLONNES/LIGNES - PROTECTION ERREUR NULLREFERENCEEXCEPTION"
    ''' <summary>
    ''' A single click does two separate jobs: a right-click fixes the selection before the context
    ''' menu is evaluated, then a header click folds columns or content lines.
    ''' </summary>
    Private Sub FPS_REQUISITION_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_REQUISITION.CellClick

        '-> Protection erreur "NullReferenceException" lors de la suppression de ligne
        If (e.ColumnHeader = False) Or ((e.ColumnHeader = True) And (e.RowHeader = True)) Then

            '-> Sélectionne la ligne sur laquelle le clique est donné
            If e.Button = MouseButtons.Right Then
                '-> Si ligne n'est pas selectionnée ou si la selection est un header de feuille -> Déselectionne la ligne selectionnée (on ne veut pas avoir de selection multiple
                If (FPS_REQUISITION.ActiveSheet.IsSelected(e.Row, -1) = False) Or ((e.ColumnHeader = True) And (e.RowHeader = True)) Then
                    ' Clearing first makes sure the context menu works on one row, not on a
                    ' multiple selection left from earlier clicks.
                    FPS_REQUISITION.ActiveSheet.ClearSelection()

                    '-> Sélectionne la ligne sur laquelle le clique est donné
                    If (e.ColumnHeader And e.RowHeader) = False Then
                        ' The clicked row also becomes the active row, so code that reads
                        ' ActiveRowIndex sees the same row as the selection.
                        FPS_REQUISITION.ActiveSheet.ActiveRowIndex = e.Row
                        ' Arguments (row, -1, 1, -1) select one whole row: the -1 column and
                        ' column count cover every column.
                        FPS_REQUISITION.ActiveSheet.AddSelection(e.Row, -1, 1, -1)
                    End If
                End If

                '-> Déclenche le processus de vérification pour affichage du menu contextuel
                FPS_REQUISITION_SelectionChanged(sender, New FarPoint.Win.Spread.SelectionChangedEventArgs(e.View, FPS_REQUISITION_Sheet1.GetSelection(0)))
            End If
        End If

        '---------------------------------------------
        '-> Gestion des colonnes collapsibles
        '---------------------------------------------
        If (e.ColumnHeader = True) And (FPS_REQUISITION.ActiveSheet.ColumnHeader.Cells(0, e.Column).Tag <> Nothing) Then

            '-> Gestion du plier/déplier des colonnes
            If FPS_REQUISITION.ActiveSheet.ColumnHeader.Cells(0, e.Column).Tag = EtatColonne.Ferme Then
                '-> On veut les déplier
                FPS_REQUISITION.ActiveSheet.ColumnHeader.Cells(0, e.Column).Tag = EtatColonne.Ouvert
                ' The header Tag holds the fold state; opening sets the Expand picture and closing
                ' the Collapse picture. The same two images are used for content lines in
                ' PlieDeplieLigneDeContenu.
                CType(FPS_REQUISITION.ActiveSheet.ColumnHeader.Cells(0, e.Column).CellType, FarPoint.Win.Spread.CellType.ButtonCellType).Picture = CType(images.GetObject("Expand"), Image)
            Else
                '-> On veut les plier
                FPS_REQUISITION.ActiveSheet.ColumnHeader.Cells(0, e.Column).Tag = EtatColonne.Ferme
                CType(FPS_REQUISITION.ActiveSheet.ColumnHeader.Cells(0, e.Column).CellType, FarPoint.Win.Spread.CellType.ButtonCellType).Picture = CType(images.GetObject("Collapse"), Image)
            End If

            ' Only the columns listed below drive other columns; any other header with a Tag just
            ' has its state and picture flipped.
            Select Case e.Column

                Case SAVE_FPS_COL_REQUISITION_PN_QTY

                    ' On opening, each dependent column gets its configured Constantes visibility
                    ' instead of being forced visible, so a column hidden by configuration stays
                    ' hidden; on closing every dependent column is hidden.
                    If FPS_REQUISITION.ActiveSheet.ColumnHeader.Cells(0, e.Column).Tag = EtatColonne.Ouvert Then
                        FPS_REQUISITION.ActiveSheet.Columns(SAVE_FPS_COL_REQUISITION_PN_QTY_SHIPPED).Visible = Constantes.FPS_COL_REQUISITION_PN_QTY_SHIPPED_VISIBLE
                        FPS_REQUISITION.ActiveSheet.Columns(SAVE_FPS_COL_REQUISITION_PN_QTY_DELIVERED).Visible = Constantes.FPS_COL_REQUISITION_PN_QTY_DELIVERED_VISIBLE
                        FPS_REQUISITION.ActiveSheet.Columns(SAVE_FPS_COL_REQUISITION_PN_QTY_BOOKEDTODELIVER).Visible = Constantes.FPS_COL_REQUISITION_PN_QTY_BOOKEDTODELIVER_VISIBLE
                        FPS_REQUISITION.ActiveSheet.Columns(SAVE_FPS_COL_REQUISITION_PN_QTY_PREPARED).Visible = Constantes.FPS_COL_REQUISITION_PN_QTY_PREPARED_VISIBLE
                    Else
                        FPS_REQUISITION.ActiveSheet.Columns(SAVE_FPS_COL_REQUISITION_PN_QTY_SHIPPED).Visible = False
                        FPS_REQUISITION.ActiveSheet.Columns(SAVE_FPS_COL_REQUISITION_PN_QTY_DELIVERED).Visible = False
                        FPS_REQUISITION.ActiveSheet.Columns(SAVE_FPS_COL_REQUISITION_PN_QTY_BOOKEDTODELIVER).Visible = False
                        FPS_REQUISITION.ActiveSheet.Columns(SAVE_FPS_COL_REQUISITION_PN_QTY_PREPARED).Visible = False
                    End If

                Case SAVE_FPS_COL_REQUISITION_PN_PN

                    If FPS_REQUISITION.ActiveSheet.ColumnHeader.Cells(0, e.Column).Tag = EtatColonne.Ouvert Then
                        FPS_REQUISITION.ActiveSheet.Columns(SAVE_FPS_COL_REQUISITION_PN_DESCRIPTION).Visible = Constantes.FPS_COL_REQUISITION_PN_DESCRIPTION_VISIBLE
                        FPS_REQUISITION.ActiveSheet.Columns(SAVE_FPS_COL_REQUISITION_PN_TYPEALTERNATE).Visible = Constantes.FPS_COL_REQUISITION_PN_TYPEALTERNATE_VISIBLE
                        ' The characteristic columns form a contiguous block that starts at
                        ' SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC and is
                        ' FPS_COL_REQUISITION_PN_NBCHARACTERISTIC wide. Example: start 20 and
                        ' count 3 give columns 20 to 22; a count of 0 skips the loop.
                        If FPS_COL_REQUISITION_PN_NBCHARACTERISTIC <> 0 AndAlso Constantes.FPS_COL_REQUISITION_PN_CHARACTERISTIC_VISIBLE Then
                            For i As Integer = SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC To (SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC + FPS_COL_REQUISITION_PN_NBCHARACTERISTIC - 1)
                                FPS_REQUISITION.ActiveSheet.Columns(i).Visible = Constantes.FPS_COL_REQUISITION_PN_CHARACTERISTIC_VISIBLE
                            Next
                        End If
                    Else
                        FPS_REQUISITION.ActiveSheet.Columns(SAVE_FPS_COL_REQUISITION_PN_DESCRIPTION).Visible = False
                        FPS_REQUISITION.ActiveSheet.Columns(SAVE_FPS_COL_REQUISITION_PN_TYPEALTERNATE).Visible = False
                        ' The same guard as for opening: when configuration hides characteristics
                        ' they were never shown, so they are not touched on closing.
                        If FPS_COL_REQUISITION_PN_NBCHARACTERISTIC <> 0 AndAlso Constantes.FPS_COL_REQUISITION_PN_CHARACTERISTIC_VISIBLE Then
                            For i As Integer = SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC To (SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC + FPS_COL_REQUISITION_PN_NBCHARACTERISTIC - 1)
                                FPS_REQUISITION.ActiveSheet.Columns(i).Visible = False
                            Next
                        End If
                    End If

                Case SAVE_FPS_COL_REQUISITION_PN_ORIGIN

                    If FPS_REQUISITION.ActiveSheet.ColumnHeader.Cells(0, e.Column).Tag = EtatColonne.Ouvert Then
                        FPS_REQUISITION.ActiveSheet.Columns(SAVE_FPS_COL_REQUISITION_PN_PURCHASEUOM).Visible = Constantes.FPS_COL_REQUISITION_PN_PURCHASEUOM_VISIBLE
                        FPS_REQUISITION.ActiveSheet.Columns(SAVE_FPS_COL_REQUISITION_PN_PURCHASELEADTIME).Visible = Constantes.FPS_COL_REQUISITION_PN_PURCHASELEADTIME_VISIBLE
                        FPS_REQUISITION.ActiveSheet.Columns(SAVE_FPS_COL_REQUISITION_PN_PURCHASELEADTIMEUNIT).Visible = Constantes.FPS_COL_REQUISITION_PN_PURCHASELEADTIME_VISIBLE    '-> Le purchaseleadtimeunit est masqué et affichés en même temps que la colonne purchaseleadtime
                        FPS_REQUISITION.ActiveSheet.Columns(SAVE_FPS_COL_REQUISITION_PN_PURCHASEMOQ).Visible = Constantes.FPS_COL_REQUISITION_PN_PURCHASEMOQ_VISIBLE
                        FPS_REQUISITION.ActiveSheet.Columns(SAVE_FPS_COL_REQUISITION_PN_PURCHASEMOV).Visible = Constantes.FPS_COL_REQUISITION_PN_PURCHASEMOV_VISIBLE
                        FPS_REQUISITION.ActiveSheet.Columns(SAVE_FPS_COL_REQUISITION_PN_PURCHASEMLV).Visible = Constantes.FPS_COL_REQUISITION_PN_PURCHASEMLV_VISIBLE
                        ' The cost value, its currency column and its button column all follow the
                        ' one COSTS setting, so they appear and disappear together.
                        FPS_REQUISITION.ActiveSheet.Columns(SAVE_FPS_COL_REQUISITION_PN_COSTS).Visible = Constantes.FPS_COL_REQUISITION_PN_COSTS_VISIBLE
                        FPS_REQUISITION.ActiveSheet.Columns(SAVE_FPS_COL_REQUISITION_PN_COSTS_CURRENCY).Visible = Constantes.FPS_COL_REQUISITION_PN_COSTS_VISIBLE
                        FPS_REQUISITION.ActiveSheet.Columns(SAVE_FPS_COL_REQUISITION_PN_COSTS_BUTTON).Visible = Constantes.FPS_COL_REQUISITION_PN_COSTS_VISIBLE
                    Else
                        FPS_REQUISITION.ActiveSheet.Columns(SAVE_FPS_COL_REQUISITION_PN_PURCHASEUOM).Visible = False
                        FPS_REQUISITION.ActiveSheet.Columns(SAVE_FPS_COL_REQUISITION_PN_PURCHASELEADTIME).Visible = False
                        FPS_REQUISITION.ActiveSheet.Columns(SAVE_FPS_COL_REQUISITION_PN_PURCHASELEADTIMEUNIT).Visible = False
                        FPS_REQUISITION.ActiveSheet.Columns(SAVE_FPS_COL_REQUISITION_PN_PURCHASEMOQ).Visible = False
                        FPS_REQUISITION.ActiveSheet.Columns(SAVE_FPS_COL_REQUISITION_PN_PURCHASEMOV).Visible = False
                        FPS_REQUISITION.ActiveSheet.Columns(SAVE_FPS_COL_REQUISITION_PN_PURCHASEMLV).Visible = False
                        FPS_REQUISITION.ActiveSheet.Columns(SAVE_FPS_COL_REQUISITION_PN_COSTS).Visible = False
                        FPS_REQUISITION.ActiveSheet.Columns(SAVE_FPS_COL_REQUISITION_PN_COSTS_CURRENCY).Visible = False
                        FPS_REQUISITION.ActiveSheet.Columns(SAVE_FPS_COL_REQUISITION_PN_COSTS_BUTTON).Visible = False
                    End If

                Case SAVE_FPS_COL_REQUISITION_PN_SALEUNITPRICE

                    If FPS_REQUISITION.ActiveSheet.ColumnHeader.Cells(0, e.Column).Tag = EtatColonne.Ouvert Then
                        ' Each currency column uses the visibility setting of the amount it
                        ' belongs to, so an amount and its currency never show separately.
                        FPS_REQUISITION.ActiveSheet.Columns(SAVE_FPS_COL_REQUISITION_PN_TOTALSALEPRICE).Visible = Constantes.FPS_COL_REQUISITION_PN_TOTALSALEPRICE_VISIBLE
                        FPS_REQUISITION.ActiveSheet.Columns(SAVE_FPS_COL_REQUISITION_PN_TOTALSALEPRICE_CURRENCY).Visible = Constantes.FPS_COL_REQUISITION_PN_TOTALSALEPRICE_VISIBLE
                        FPS_REQUISITION.ActiveSheet.Columns(SAVE_FPS_COL_REQUISITION_PN_TOTALDISCOUNTEDSALEPRICE).Visible = Constantes.FPS_COL_REQUISITION_PN_TOTALDISCOUNTEDSALEPRICE_VISIBLE
                        FPS_REQUISITION.ActiveSheet.Columns(SAVE_FPS_COL_REQUISITION_PN_TOTALDISCOUNTEDSALEPRICE_CURRENCY).Visible = Constantes.FPS_COL_REQUISITION_PN_TOTALDISCOUNTEDSALEPRICE_VISIBLE
                    Else
                        FPS_REQUISITION.ActiveSheet.Columns(SAVE_FPS_COL_REQUISITION_PN_TOTALSALEPRICE).Visible = False
                        FPS_REQUISITION.ActiveSheet.Columns(SAVE_FPS_COL_REQUISITION_PN_TOTALSALEPRICE_CURRENCY).Visible = False
                        FPS_REQUISITION.ActiveSheet.Columns(SAVE_FPS_COL_REQUISITION_PN_TOTALDISCOUNTEDSALEPRICE).Visible = False
                        FPS_REQUISITION.ActiveSheet.Columns(SAVE_FPS_COL_REQUISITION_PN_TOTALDISCOUNTEDSALEPRICE_CURRENCY).Visible = False
                    End If

                Case SAVE_FPS_COL_REQUISITION_PN_MARGIN

                    If FPS_REQUISITION.ActiveSheet.ColumnHeader.Cells(0, e.Column).Tag = EtatColonne.Ouvert Then
                        ' Agent margin and discount are the columns opened or closed from the
                        ' margin header.
                        FPS_REQUISITION.ActiveSheet.Columns(SAVE_FPS_COL_REQUISITION_PN_AGENTMARGIN).Visible = Constantes.FPS_COL_REQUISITION_PN_AGENTMARGIN_VISIBLE
                        FPS_REQUISITION.ActiveSheet.Columns(SAVE_FPS_COL_REQUISITION_PN_DISCOUNT).Visible = Constantes.FPS_COL_REQUISITION_PN_DISCOUNT_VISIBLE
                    Else
                        FPS_REQUISITION.ActiveSheet.Columns(SAVE_FPS_COL_REQUISITION_PN_AGENTMARGIN).Visible = False
                        FPS_REQUISITION.ActiveSheet.Columns(SAVE_FPS_COL_REQUISITION_PN_DISCOUNT).Visible = False
                    End If

                Case SAVE_FPS_COL_REQUISITION_PN_SALEMOQ

                    If FPS_REQUISITION.ActiveSheet.ColumnHeader.Cells(0, e.Column).Tag = EtatColonne.Ouvert Then
                        ' Minimum and maximum sale quantities are folded under the sale MOQ
                        ' header.
                        FPS_REQUISITION.ActiveSheet.Columns(SAVE_FPS_COL_REQUISITION_PN_SALEMINQTY).Visible = Constantes.FPS_COL_REQUISITION_PN_SALEMINQTY_VISIBLE
                        FPS_REQUISITION.ActiveSheet.Columns(SAVE_FPS_COL_REQUISITION_PN_SALEMAXQTY).Visible = Constantes.FPS_COL_REQUISITION_PN_SALEMAXQTY_VISIBLE
                    Else
                        FPS_REQUISITION.ActiveSheet.Columns(SAVE_FPS_COL_REQUISITION_PN_SALEMINQTY).Visible = False
                        FPS_REQUISITION.ActiveSheet.Columns(SAVE_FPS_COL_REQUISITION_PN_SALEMAXQTY).Visible = False
                    End If

            End Select

        ElseIf (e.RowHeader = True) AndAlso (FPS_REQUISITION.ActiveSheet.RowCount <> 0) Then
            '-----------------------------------------------------------
            '-> Gestion des lignes florentines dans la feuille de contenu
            '-----------------------------------------------------------
            PlieDeplieLigneDeContenu(e.Row)
        End If
    End Sub

    ''' <summary>
    ''' Folds or unfolds the content lines under row idxLigne. A parent row is one whose row-header
    ''' cell is a ButtonCellType with a picture; its details are the following rows whose
    ''' part-number cell is empty.
    ''' </summary>
    Private Sub PlieDeplieLigneDeContenu(ByVal idxLigne As Integer)
        If (TypeOf FPS_REQUISITION.ActiveSheet.RowHeader.Cells(idxLigne, 0).CellType Is FarPoint.Win.Spread.CellType.ButtonCellType AndAlso CType(FPS_REQUISITION.ActiveSheet.RowHeader.Cells(idxLigne, 0).CellType, FarPoint.Win.Spread.CellType.ButtonCellType).Picture Is Nothing = False) Then

            ' idxAux walks forward from the row just after the clicked one.
            Dim idxAux As Integer = 0
            idxAux = idxLigne + 1
            ' A parent on the last row has nothing below it, so the method leaves without changing
            ' its picture.
            If idxAux >= FPS_REQUISITION.ActiveSheet.RowCount Then Exit Sub

            ' The first following row decides the direction: if it is visible the group is closed,
            ' otherwise it is opened.
            If CBool(FPS_REQUISITION.ActiveSheet.Rows(idxAux).Visible = True) Then
                '-> On veut fermer
                While FPS_REQUISITION.ActiveSheet.Cells(idxAux, SAVE_FPS_COL_REQUISITION_PN_PN).Value = Nothing
                    FPS_REQUISITION.ActiveSheet.Rows(idxAux).Visible = False
                    ' The last-row test comes before the increment, so idxAux never reaches
                    ' RowCount and the cell reads stay within the sheet.
                    If idxAux = FPS_REQUISITION.ActiveSheet.RowCount - 1 Then
                        Exit While
                    Else
                        idxAux = idxAux + 1
                    End If
                End While
                ' The Collapse picture marks a parent whose lines are now hidden.
                CType(FPS_REQUISITION.ActiveSheet.RowHeader.Cells(idxLigne, 0).CellType, FarPoint.Win.Spread.CellType.ButtonCellType).Picture = CType(images.GetObject("Collapse"), Image)

            Else
                '-> On veut ouvrir
                While CBool(FPS_REQUISITION.ActiveSheet.Rows(idxAux).Visible = False)
                    FPS_REQUISITION.ActiveSheet.Rows(idxAux).Visible = True
                    If idxAux = FPS_REQUISITION.ActiveSheet.RowCount - 1 Then
                        Exit While
                    Else
                        idxAux = idxAux + 1
                    End If
                End While
                ' The Expand picture marks a parent whose lines are shown again, matching the
                ' state tested by the next click.
                CType(FPS_REQUISITION.ActiveSheet.RowHeader.Cells(idxLigne, 0).CellType, FarPoint.Win.Spread.CellType.ButtonCellType).Picture = CType(images.GetObject("Expand"), Image)
            End If
        End If
    End Sub
#End Region

End Class
