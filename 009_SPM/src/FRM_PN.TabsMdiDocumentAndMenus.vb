' Handles the part-number form's tab switching, record navigation and menus. The upper tabs of a
' saved part are filled on first view. The lower area shows exactly one of three views: the order
' tabs, the store details or a second alternate grid. The form also answers the MDI host's
' refresh, save and close calls. RefreshForm rereads PN from the server, clears the per-tab loaded
' flags and every change flag, and redraws; ChargementEnCours stays raised meanwhile so edit
' handlers do not mark the part as changed. Price-list and kit menus reach PN entries through an
' INDEX column, mark the entry's state as changed and set Changement, which drives the
' unsaved-work warnings.
Imports AMS.GRID
Imports SPM_Core
Imports TalvoVia
Imports SPM_Core.CConvUOMPN
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Web.Services.Protocols
Imports System.ComponentModel
Imports System.Collections.Generic


Partial Public Class FRM_PN
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument

    Private Enum typeChangementUOM
        aucun
        obligatoire ' type de controle : l'utilisateur ne peut pas quitter le tab uoms
        conseillee
        ' Names read by the save (FRM_PN.SaveAndProperties): the conversion the user is advised or made to do.
        ConversionQuestion = conseillee
        ''' <summary>
        ''' Both aliases reuse existing values, so ConversionQuestion equals conseillee and
        ''' ConversionAuto equals obligatoire in any comparison.
        ''' </summary>
        ConversionAuto = obligatoire
    End Enum

    ''' <summary>
    ''' Records the UOM change that the save checks (FRM_PN.SaveAndProperties) before leaving the UOM tab.
    ''' </summary>
    Private Sub setChangementUOM(ByVal type As typeChangementUOM)
        m_typeChangementUOM = type
    End Sub

#Region "Onglets"
    ''' <summary>
    ''' Each tab of the part is filled once per loaded part (ReinitEtatsOnglets clears the flags),
    ''' and only for a saved part; then the lower area shows what the tab goes with.
    ''' </summary>
    Private Sub TAB_PN_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TAB_PN.SelectedIndexChanged
        If PN.IDRef <> 0 Then
            If TAB_PN.SelectedTab Is TAB_ALTERNATE AndAlso Not TABALTERNATEDejaActive Then
                AfficheInfosInterchange()
                TABALTERNATEDejaActive = True
            ElseIf TAB_PN.SelectedTab Is TAB_KIT AndAlso Not TABKITDejaActive Then
                AfficheInfosKit()
                TABKITDejaActive = True
            ElseIf TAB_PN.SelectedTab Is TAB_POTENTIALS AndAlso Not TABPOTENTIALDejaActive Then
                AfficheInfosPotential()
                TABPOTENTIALDejaActive = True
            Else
                ' Reached for every other tab, and for the three lazily filled tabs once their
                ' flag is set.
                AfficheOngletHaut()
            End If
        End If
        ' Called without the row flag, so any tab change, even for an unsaved part, brings back
        ' the order tabs and hides the store details and the second alternate grid.
        UpdateVisu_TAB_ORDERS_OR_ALT_OR_DETAILS()
    End Sub

    ''' <summary>
    ''' The history tab of the lower area is filled once per loaded part, for the stock level
    ''' selected in its tree.
    ''' </summary>
    Private Sub TAB_REF_ORDERS_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TAB_ORDERS.SelectedIndexChanged
        If PN.IDRef <> 0 AndAlso TAB_ORDERS.SelectedTab Is TAB_HISTORY AndAlso Not TABHISTORYDejaActive Then
            UpdateInfosHistoriqueFromSelection()
            TABHISTORYDejaActive = True
        ElseIf PN.IDRef <> 0 Then
            ' Any other lower tab, or the history tab once filled, goes to AfficheOngletBas;
            ' nothing is shown for an unsaved part.
            AfficheOngletBas()
        End If
    End Sub

    ''' <summary>
    ''' Replays the tab handler for the tab already selected; RefreshForm calls it after
    ''' ReinitEtatsOnglets, so the visible tab is filled again although the selection did not
    ''' change.
    ''' </summary>
    Private Sub AfficheOngletActifHaut()
        TAB_PN_SelectedIndexChanged(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Same replay for the lower tab control, so the history tab reloads after a refresh when it is
    ''' the one shown.
    ''' </summary>
    Private Sub AfficheOngletActifBas()
        TAB_REF_ORDERS_SelectedIndexChanged(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' A store row selected in the stores tab shows the stock details in place of the order tabs
    ''' (a right click in the details selects its row and comes here too).
    ''' </summary>
    Private Sub FPS_STORES_SelectionChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles FPS_STORES.SelectionChanged
        ' A selection with at least one row asks for the detail view and an empty one restores the
        ' order tabs; the upper tab still decides which view appears.
        UpdateVisu_TAB_ORDERS_OR_ALT_OR_DETAILS(e.Range.RowCount > 0)
    End Sub
#End Region


    ' Code du master Form.
    Private Enum SpreadActif
        General
        Interchange
        Kit
        UOM
        Stores
        Characteristic
    End Enum

    ''' <summary>
    ''' Each filter edit restarts the countdown, so the list is filtered once typing pauses for
    ''' K_TIMER_FILTER milliseconds rather than on every keystroke; the three filters below work the
    ''' same way with their own timers.
    ''' </summary>
    Private Sub UpdateQuotationList() Handles FPS_QUOTATION_FILTRE.EditChange
        Timer_Quotation.Stop()
        Timer_Quotation.Interval = K_TIMER_FILTER
        Timer_Quotation.Start()
    End Sub

    Private Sub UpdateRequisitionList() Handles FPS_REQUISITION_FILTRE.EditChange
        Timer_CustOrders.Stop()
        Timer_CustOrders.Interval = K_TIMER_FILTER
        Timer_CustOrders.Start()
    End Sub

    Private Sub UpdateRFQList() Handles FPS_RFQ_FILTRE.EditChange
        Timer_RFQ.Stop()
        Timer_RFQ.Interval = K_TIMER_FILTER
        Timer_RFQ.Start()
    End Sub

    Private Sub UpdatePOList() Handles FPS_PO_FILTRE.EditChange
        Timer_PO.Stop()
        Timer_PO.Interval = K_TIMER_FILTER
        Timer_PO.Start()
    End Sub

    Private Sub PCT_REFRESH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RefreshForm()
    End Sub

    ''' <summary>
    ''' Cancelling the warning leaves the form untouched; otherwise unsaved edits are dropped by the
    ''' reload.
    ''' </summary>
    Private Sub RefreshForm()

        If Changement = True Then
            'Vous avez effectué des modifications non enregistrées.
            'Désirez vous continuer?
            If Module1.MsgBox("Message_NoSavedDocument", "Title_Warning", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = DialogResult.Cancel Then Exit Sub
        End If

        ' Raised for the whole reload so change handlers fired by refilled controls, such as the
        ' manufacturer box or the characteristic grid, leave Changement alone.
        ChargementEnCours = True
        DebutAttente()

        ' Rereads the part by its current id and replaces the PN object, so an edit held only in
        ' the old object is gone.
        PN = rs_PN.getInfosFormPN(PN.IDRef, User.IDUser, Nothing, True)
        ' Must run before the two replays below, otherwise the lazily filled tabs keep the content
        ' of the previous load.
        ReinitEtatsOnglets()

        InitCombos(False)

        AfficheInfosPN(False)

        AfficheOngletActifHaut()

        AfficheOngletActifBas()

        FinAttente(False)

        ' Every section flag is cleared after the redraw, so the reloaded part starts with no
        ' pending change in any section.
        ChangementDepots = False
        ChangementCaracteristique = False
        ChangementCatalogue = False
        ChangementEffectivite = False
        ChangementInterchange = False
        ChangementKit = False
        ChangementPotential = False
        ChangementUOM = False

        ' Réinitialisation du booléen de changement
        Changement = False

        ' Lowered last, after all flags are reset, so nothing set during the reload outlives it.
        ChargementEnCours = False

    End Sub

    Private Sub BTN_PRECITEM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_PRECITEM.Click
        ' The warning is asked before PN moves, so a cancel keeps the record shown and its edits;
        ' RefreshForm then finds nothing left to warn about.
        If Changement = True AndAlso Module1.MsgBox("Message_NoSavedDocument", "Title_Warning", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = DialogResult.Cancel Then Exit Sub
        Changement = False
        ' GetPreviousID starts from the id still held in PN; the new part is then loaded here and
        ' once more by RefreshForm.
        PN.IDRef = rs_PN.GetPreviousID(PN.IDRef)
        PN = rs_PN.getInfosFormPN(PN.IDRef, User.IDUser, Nothing, True)
        RefreshForm()
    End Sub

    Private Sub BTN_NEXTITEM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_NEXTITEM.Click
        If Changement = True AndAlso Module1.MsgBox("Message_NoSavedDocument", "Title_Warning", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = DialogResult.Cancel Then Exit Sub
        ' Same order as the previous button: warning first, then Changement is cleared so
        ' RefreshForm does not ask a second time.
        Changement = False
        PN.IDRef = rs_PN.GetNextID(PN.IDRef)
        PN = rs_PN.getInfosFormPN(PN.IDRef, User.IDUser, Nothing, True)
        RefreshForm()
    End Sub

    ''' <summary>
    ''' The document offers refresh but neither print nor cancel, matching the empty PrintDocument
    ''' and CancelDocument; CanBeCancel carries no Implements clause.
    ''' </summary>
    Public ReadOnly Property CanBeCancel() As Object
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property CanBePrint() As Object Implements I_MdiDocument.CanBePrint
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property CanBeRefresh() As Object Implements I_MdiDocument.CanBeRefresh
        Get
            Return True
        End Get
    End Property

    Public Sub CancelDocument() Implements I_MdiDocument.CancelDocument

    End Sub

    Public Sub CloseDocument() Implements I_MdiDocument.CloseDocument

        Me.Close()

    End Sub

    Public ReadOnly Property MenuEnable() As Object Implements I_MdiDocument.MenuEnable
        Get
            Return True
        End Get
    End Property

    Public Sub PrintDocument() Implements I_MdiDocument.PrintDocument

    End Sub

    Public Sub RefreshDocument() Implements I_MdiDocument.RefreshDocument

        RefreshForm()

    End Sub

    ''' <summary>
    ''' With no pending change nothing is asked; EnregistrePN(True) runs only on Yes, and No keeps
    ''' the edits in the form unsaved.
    ''' </summary>
    Public Sub SaveDocument() Implements I_MdiDocument.SaveDocument

        'si il y a eu un chgt, demande confirmation de sauvegarde
        If Changement = True Then
            'Do you want to save the Part Number ?
            If MessageBox.Show(ressource.GetString("Question_Save"), ressource.GetString("Title_PN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                'sauvegarde
                EnregistrePN(True)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Finds the line id by position in the Details table of the sheet's DataSet, so the sheet row
    ''' index must match the table row order; a missing or non-numeric IDLGNE makes CInt throw.
    ''' </summary>
    Private Function GetIdLgne(ByVal indexLigne As Integer, ByVal SheetView As FarPoint.Win.Spread.SheetView) As Integer
        Dim DS As DataSet
        DS = SheetView.DataSource
        Return CInt(DS.Tables("Details").Rows(indexLigne)("IDLGNE"))
    End Function

    ''' <summary>
    ''' The dialog gets the stock line id. On OK, only the currency and unit price cells of the
    ''' active row are rewritten: the currency from the second column of the chosen currency row,
    ''' and the price as typed.
    ''' </summary>
    Private Sub CTXMNU_STORE_DETAILS_MODIFYPRICE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_STORE_DETAILS_MODIFYPRICE.Click
        Dim indexLigne As Integer = FPS_STORES_DETAILS_Sheet1.ActiveRowIndex
        Dim idLgne As Integer = GetIdLgne(indexLigne, FPS_STORES_DETAILS_Sheet1)
        Dim frmModifierPrixPN As New FRM_ModifierPrixPN(idLgne)
        If frmModifierPrixPN.ShowDialog = Windows.Forms.DialogResult.OK Then
            FPS_STORES_DETAILS_Sheet1.Cells(indexLigne, FPS_COL_PN_STORES_DETAILS_CURRENCY).Value = frmModifierPrixPN.CMB_Currency.SelectedItem.row(1)
            FPS_STORES_DETAILS_Sheet1.Cells(indexLigne, FPS_COL_PN_STORES_DETAILS_PURCHASEUNITPRICE).Value = frmModifierPrixPN.TBX_Newprice.Text
        End If

    End Sub

    Private Sub FPS_STORES_DETAILS_CellClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_STORES_DETAILS.CellClick
        ' A right click on a data row not yet selected selects that whole row (column -1 means
        ' every column) and makes it active, so the context menu acts on the clicked row; the view
        ' switch then runs as for a normal selection.
        If (e.Button = Windows.Forms.MouseButtons.Right) And (e.ColumnHeader = False) Then
            If Not FPS_STORES_DETAILS_Sheet1.IsSelected(e.Row, -1) Then
                If Not e.ColumnHeader Then
                    FPS_STORES_DETAILS_Sheet1.ClearSelection()
                    FPS_STORES_DETAILS_Sheet1.ActiveRowIndex = e.Row
                    FPS_STORES_DETAILS_Sheet1.AddSelection(e.Row, -1, 1, -1)
                    FPS_STORES_SelectionChanged(sender, New FarPoint.Win.Spread.SelectionChangedEventArgs(e.View, FPS_STORES_DETAILS_Sheet1.GetSelection(0)))
                End If
            End If
        End If
    End Sub

    Private Sub TBX_MANUFACTURER_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBX_Manufacturer.TextChanged
        ' Typing marks the part as changed, except while the form is being filled.
        If Not ChargementEnCours Then Changement = True
    End Sub

    Private Sub CTXMNU_PO_VIEWWEBSITE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub CTXMNU_PRICELISTE_WEBBROWSER_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_PRICELISTE_WEBBROWSER.Click

        ' No active row means there is no price-list entry to look up.
        If FPS_PRICELIST_Sheet1.ActiveRowIndex < 0 Then Exit Sub

        ' The INDEX cell holds the entry's position in PN.Catalogue; the site is looked up for
        ' that entry's third party.
        Dim site As String = webVendor.getWebSite(PN.Catalogue(CInt(FPS_PRICELIST_Sheet1.Cells(FPS_PRICELIST_Sheet1.ActiveRowIndex, FPS_COL_PN_PRICELIST_INDEX).Value)).IDTiers)

        If site <> "" Then
            Try
                ' Hands the address to the shell, which opens it with its default handler; any
                ' failure, such as a malformed address, ends in a warning dialog.
                System.Diagnostics.Process.Start(site)
            Catch exc As Exception
                Dim frm As New FRM_InfoErreur(ressource.GetString("Title_Vendor"), ressource.GetString("Error_BadURL"), 0, FRM_InfoErreur.MessageErreurIcone.Warning, 0, False)
                frm.ShowDialog()
                frm.Dispose()
            End Try
        Else
            MessageBox.Show(GetLocalStr("Error_NoSiteWeb"), "Part Number", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If

    End Sub

    Private Sub CTXMNU_PRICELISTE_WEBSPM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_PRICELISTE_WEBSPM.Click

        If FPS_PRICELIST_Sheet1.ActiveRowIndex < 0 Then Exit Sub

        Dim site As String = webVendor.getWebSite(PN.Catalogue(CInt(FPS_PRICELIST_Sheet1.Cells(FPS_PRICELIST_Sheet1.ActiveRowIndex, FPS_COL_PN_PRICELIST_INDEX).Value)).IDTiers)
        ' The window caption is the entry's code and name joined by " - ", e.g. code V01 and name
        ' Supplier give "V01 - Supplier".
        Dim index As String = PN.Catalogue(CInt(FPS_PRICELIST_Sheet1.Cells(FPS_PRICELIST_Sheet1.ActiveRowIndex, FPS_COL_PN_PRICELIST_INDEX).Value)).Code + " - " + PN.Catalogue(CInt(FPS_PRICELIST_Sheet1.Cells(FPS_PRICELIST_Sheet1.ActiveRowIndex, FPS_COL_PN_PRICELIST_INDEX).Value)).Nom

        If site <> "" Then
            Dim frm As New FRM_WebBrowser(site, index)
            ' Opened as a child of this form's MDI parent, and navigated only once shown.
            frm.MdiParent = MdiParent
            frm.Show()
            frm.Navigate()
        Else
            MessageBox.Show(GetLocalStr("Error_NoSiteWeb"), "Part Number", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If

    End Sub

    Private Sub BTN_CONVERTUOMBASE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_CONVERTUOMBASE.Click

        ' Cleared up front and set back on each failure path, so the button at the end stays
        ' enabled only while the conversion is still needed.
        ConvertUOMBaseNeeded = False
        Dim oldtype As typeChangementUOM = m_typeChangementUOM
        ' The previous UOM change type is kept so a refused save can restore it; aucun lets this
        ' save pass the save's UOM check.
        setChangementUOM(typeChangementUOM.aucun)

        ' The part must be saved before the server conversion from m_oldBaseUOMid runs.
        If EnregistrePN(True) Then
            Try
                DebutAttente()

                rs_PN.ConvertUOMBase(PN, m_oldBaseUOMid, User.IDUser)
                ' Reloads the part so the form shows what the conversion wrote.
                RefreshForm()

                FinAttente(False)

                MessageBox.Show(GetLocalStr("ConvertUOMBaseOK"), "Part Number", MessageBoxButtons.OK)
                setChangementUOM(typeChangementUOM.aucun)
                ' A second save after the reload, again with no UOM change pending.
                EnregistrePN(True)
            Catch ex As SoapException
                FinAttente(False)
                Dim frm As New SPM.FRM_Erreur(ressource.GetString("Error_ConvertingUOM"), ex.Message + vbCr + ex.StackTrace, ressource.GetString("Title_PN"), SPM.FRM_Erreur.MessageErreurIcone.Error)
                frm.ShowDialog()
                frm.Dispose()
                ConvertUOMBaseNeeded = True
            End Try
        Else
            ' Save refused: nothing is converted, and the earlier UOM change type is restored.
            ConvertUOMBaseNeeded = True
            setChangementUOM(oldtype)
        End If

        BTN_CONVERTUOMBASE.Enabled = ConvertUOMBaseNeeded

    End Sub

    Private Sub FPS_PRICELIST_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles FPS_PRICELIST.ButtonClicked
        ' Only button cells matter; the column decides whether the click stamps the price date or
        ' edits the certification.
        If TypeOf e.EditingControl Is FarPoint.Win.FpButton Then
            Select Case e.Column
                Case FPS_COL_PN_PRICELIST_PRICE_DATE + 1 ' bug sur le champ DateTimePicker, qui provoque le dernier clic sur la colonne suivante
                    ' The grid cell and the catalogue entry get the same kind of timestamp; the
                    ' entry is found through the row's INDEX cell.
                    FPS_PRICELIST_Sheet1.Cells(e.Row, FPS_COL_PN_PRICELIST_PRICE_DATE).Value = Date.Now
                    PN.Catalogue(FPS_PRICELIST_Sheet1.Cells(e.Row, FPS_COL_PN_PRICELIST_INDEX).Value).DatePrix = Date.Now
                    Changement = True
                Case FPS_COL_PN_PRICELIST_CERTIF_BUTTON
                    Dim certif As CCert = PN.Catalogue(FPS_PRICELIST_Sheet1.Cells(e.Row, FPS_COL_PN_PRICELIST_INDEX).Value).Certif
                    Dim FRM As New frm_certifs(certif, ModeOuverture, False)
                    If FRM.ShowDialog = Windows.Forms.DialogResult.OK Then
                        ' A copy of the dialog's certificate is stored. The entry is then flagged
                        ' in EtatsCatalogue, which shares PN.Catalogue's index, and the row's
                        ' certification cells are redrawn. Cancel changes nothing.
                        PN.Catalogue(FPS_PRICELIST_Sheet1.Cells(e.Row, FPS_COL_PN_PRICELIST_INDEX).Value).Certif = FRM.Certif.Copy
                        Changement = True
                        EtatsCatalogue(FPS_PRICELIST_Sheet1.Cells(e.Row, FPS_COL_PN_PRICELIST_INDEX).Value) = Etat.Change
                        afficheCertificationsPriceList(e.Row)
                    End If
                    FRM.Dispose()
            End Select
        End If
    End Sub


    Private Sub CTXMNU_STORE_DETAILS_BookingParts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_STORE_DETAILS_BookingParts.Click
        Dim IDlgneRé As Integer
        ' Column 17 of the active row is read as the stock line id for the booking window, which
        ' opens without blocking this form.
        IDlgneRé = FPS_STORES_DETAILS_Sheet1.Cells(FPS_STORES_DETAILS_Sheet1.ActiveRowIndex, 17).Value
        Dim frm As New FRM_BookingParts(IDlgneRé)
        frm.Show()
    End Sub

    Private Sub FPS_CHARACTERISTIC_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles FPS_CHARACTERISTIC_Sheet1.CellChanged
        If ChargementEnCours Then Exit Sub
        ' The grid row index is used as the position in PN.Caracteristiques and the value comes
        ' from the active cell, so the rows must stay in array order.
        PN.Caracteristiques(e.Row).Valeur = FPS_CHARACTERISTIC_Sheet1.ActiveCell.Value
    End Sub

    Private Function isDocUsingUOMs() As Boolean
        ' One server query per UOM of the part, stopping at the first one a document uses; an
        ' empty UOM array gives False.
        For index = 0 To PN.UOM.Length - 1
            If rs_PN.isDocUsingThisUom(PN.IDRef, PN.UOM(index).IDUOM) Then
                Return True
            End If
        Next

        Return False
    End Function

    Private Function isDocUsingOldUOMBase(ByVal idOldUOMBAse As Integer) As Boolean
        If rs_PN.isDocUsingThisUom(PN.IDRef, idOldUOMBAse) Then
            Return True
        End If
        Return False
    End Function

    Private Sub hideTabUOM()

        ' Ticking serialised asks the server which units the part's documents use. The UOM tab is
        ' hidden only when neither rejection below applies; otherwise the box is unticked with a
        ' warning.
        If CHB_SERIALISED.Checked Then
            Dim infosUOM As RSPN.E_getInfosUOMPNUsed = rs_PN.getInfosUOMPNUsed(PN.IDRef)
            ' Rejected when each is already in use, or when the base UOM text is anything other
            ' than "each".
            If infosUOM = RSPN.E_getInfosUOMPNUsed.each_used Or TBX_BASEUOM.Text <> "each" Then
                CHB_SERIALISED.Checked = False
                MessageBox.Show(GetLocalStr("Error_serialisation"), "Part Number", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ElseIf infosUOM = RSPN.E_getInfosUOMPNUsed.otherUOM Then
                CHB_SERIALISED.Checked = False
                MessageBox.Show(GetLocalStr("Error_serialisation_otherUOM"), "Part Number", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                ' ras on cache le tab uom
                TAB_PN.TabPages.Remove(TAB_UOM)
            End If
        Else
            ' Unticking puts the tab back at position 5; the Contains check keeps it from being
            ' inserted twice.
            If Not TAB_PN.TabPages.Contains(TAB_UOM) Then
                TAB_PN.TabPages.Insert(5, TAB_UOM)
            End If
        End If

    End Sub

    Private Sub UpdateVisu_TAB_ORDERS_OR_ALT_OR_DETAILS(Optional ByVal flagLineSlected As Boolean = False)


        ' Details or the second alternate grid replace the order tabs only when a row is flagged
        ' and the upper tab is stores or alternate. Every other case, e.g. a row selected while
        ' the kit tab is shown, falls through to the order tabs.
        If flagLineSlected Then

            If TAB_PN.SelectedTab Is TAB_STORES Then
                FPS_STORES_DETAILS.Visible = True
                TAB_ORDERS.Visible = False
                FPS_ALTERNATE2.Visible = False
                Exit Sub
            ElseIf TAB_PN.SelectedTab Is TAB_ALTERNATE Then
                FPS_ALTERNATE2.Visible = True
                FPS_STORES_DETAILS.Visible = False
                TAB_ORDERS.Visible = False
                Exit Sub
            End If

        End If

        TAB_ORDERS.Visible = True
        FPS_STORES_DETAILS.Visible = False
        FPS_ALTERNATE2.Visible = False

    End Sub

    Private Sub rangeLesComposantsParRang()
        ' Sorts the kit rows ascending on the first column, with no sort indicator.
        FPS_KIT_Sheet1.SortRows(0, True, False)
    End Sub

    Private Sub CTXMNU_KIT_RANG_UP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_KIT_RANG_UP.Click

        ' Moving up swaps the active row's rank with the row above, assuming consecutive ranks, so
        ' the active row must not be the first. E.g. active row at index 2 with rank 3 and the row
        ' above with rank 2: the active row gets 2 and the one above gets 3.
        Dim indexLigneDown As Integer = FPS_KIT_Sheet1.ActiveRowIndex
        Dim indexLigneUp As Integer = FPS_KIT_Sheet1.ActiveRowIndex - 1

        Dim rangUp As Integer = CInt(FPS_KIT_Sheet1.Cells(indexLigneDown, SAVE_FPS_COL_PN_KIT_RANG).Value - 1)
        Dim rangDown As Integer = CInt(FPS_KIT_Sheet1.Cells(indexLigneUp, SAVE_FPS_COL_PN_KIT_RANG).Value + 1)

        FPS_KIT_Sheet1.Cells(indexLigneDown, SAVE_FPS_COL_PN_KIT_RANG).Value = rangUp
        FPS_KIT_Sheet1.Cells(indexLigneUp, SAVE_FPS_COL_PN_KIT_RANG).Value = rangDown

        ' The INDEX cells map both rows to their PN.ComponentsKit entries, whose ranks and
        ' EtatsComponentsKit states are updated to match the grid.
        Dim indexUp As Integer = CInt(FPS_KIT_Sheet1.Cells(indexLigneUp, SAVE_FPS_COL_PN_KIT_INDEX).Value)
        Dim indexDOwn As Integer = CInt(FPS_KIT_Sheet1.Cells(indexLigneDown, SAVE_FPS_COL_PN_KIT_INDEX).Value)

        PN.ComponentsKit(indexUp).RANG = rangDown
        PN.ComponentsKit(indexDOwn).RANG = rangUp

        EtatsComponentsKit(indexUp) = Etat.Change
        EtatsComponentsKit(indexDOwn) = Etat.Change

        ChangementKit = True
        Changement = True

        FPS_KIT_Sheet1.ClearSelection()
        ' Selects row rangUp - 1, where the moved component lands after sorting if ranks start at
        ' 1 and follow row order; in the example, rank 2 gives row 1.
        FPS_KIT_Sheet1.ActiveRowIndex = rangUp - 1
        FPS_KIT_Sheet1.AddSelection(rangUp - 1, -1, 1, -1)

        rangeLesComposantsParRang()

    End Sub

    Private Sub CTXMNU_KIT_RANG_DOWN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_KIT_RANG_DOWN.Click

        ' Mirror of the move up: the active row gains one rank and the row below loses one, so the
        ' active row must not be the last.
        Dim indexLigneUp As Integer = FPS_KIT_Sheet1.ActiveRowIndex
        Dim indexLigneDown As Integer = FPS_KIT_Sheet1.ActiveRowIndex + 1

        Dim rangUp As Integer = CInt(FPS_KIT_Sheet1.Cells(indexLigneUp, SAVE_FPS_COL_PN_KIT_RANG).Value + 1)
        Dim rangDown As Integer = CInt(FPS_KIT_Sheet1.Cells(indexLigneDown, SAVE_FPS_COL_PN_KIT_RANG).Value - 1)

        FPS_KIT_Sheet1.Cells(indexLigneUp, SAVE_FPS_COL_PN_KIT_RANG).Value = rangUp
        FPS_KIT_Sheet1.Cells(indexLigneDown, SAVE_FPS_COL_PN_KIT_RANG).Value = rangDown

        Dim indexUp As Integer = CInt(FPS_KIT_Sheet1.Cells(indexLigneUp, SAVE_FPS_COL_PN_KIT_INDEX).Value)
        Dim indexDOwn As Integer = CInt(FPS_KIT_Sheet1.Cells(indexLigneDown, SAVE_FPS_COL_PN_KIT_INDEX).Value)

        PN.ComponentsKit(indexUp).RANG = rangUp
        PN.ComponentsKit(indexDOwn).RANG = rangDown

        EtatsComponentsKit(indexUp) = Etat.Change
        EtatsComponentsKit(indexDOwn) = Etat.Change

        ChangementKit = True
        Changement = True

        FPS_KIT_Sheet1.ClearSelection()
        ' Selects the row below, which holds the moved component after sorting.
        FPS_KIT_Sheet1.ActiveRowIndex = indexLigneDown
        FPS_KIT_Sheet1.AddSelection(indexLigneDown, -1, 1, -1)

        rangeLesComposantsParRang()

    End Sub

    Private Sub ctx_store_detail_available_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub ctx_store_detail_notAvailable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub ctx_store_detail_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs)
    End Sub

    Private Sub ctx_store_details_available_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctx_store_details_available.Click
        Dim index As Integer = FPS_STORES_DETAILS_Sheet1.ActiveRowIndex
        ' The line id is read from column 15 here. The matching DataRow is found in the first
        ' table of the grid's DataSet, and Select(...)(0) needs that line to be present.
        Dim idLgne As Integer = CInt(FPS_STORES_DETAILS_Sheet1.Cells(index, 15).Value)
        Dim row As DataRow = DirectCast(FPS_STORES_DETAILS_Sheet1.DataSource, DataSet).Tables(0).Select("idlgne = " + idLgne.ToString)(0)

        Dim available As TalvoVia.RSReceipt.sAvailableForSale

        ' Acts only on a real change. The row is flagged, an entry is queued in m_availableforsale
        ' and the part is marked changed; Contains keeps the same entry from being queued twice.
        If Not row("availableforsale") Then
            row("availableforsale") = True

            available.Available = True
            available.idLgne = idLgne
            If Not m_availableforsale.Contains(available) Then
                m_availableforsale.Add(available)
            End If

            Changement = True
        End If

    End Sub

    Private Sub ctx_store_details_notavailable_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctx_store_details_notavailable.Click
        Dim index As Integer = FPS_STORES_DETAILS_Sheet1.ActiveRowIndex
        ' Same flow as the available item, but the line id is read from column 17.
        Dim idLgne As Integer = CInt(FPS_STORES_DETAILS_Sheet1.Cells(index, 17).Value)
        Dim row As DataRow = DirectCast(FPS_STORES_DETAILS_Sheet1.DataSource, DataSet).Tables(0).Select("idlgne = " + idLgne.ToString)(0)

        Dim available As TalvoVia.RSReceipt.sAvailableForSale

        If row("availableforsale") Then

            row("availableforsale") = False

            available.Available = False
            available.idLgne = idLgne
            If Not m_availableforsale.Contains(available) Then
                m_availableforsale.Add(available)
            End If

            Changement = True
        End If
    End Sub

    Private Sub CTXMNU_STORE_DETAILS_Popup(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_STORE_DETAILS.Popup


        Dim index As Integer = FPS_STORES_DETAILS_Sheet1.ActiveRowIndex
        Dim idLgne As Integer = CInt(FPS_STORES_DETAILS_Sheet1.Cells(index, 17).Value)
        Dim row As DataRow = DirectCast(FPS_STORES_DETAILS_Sheet1.DataSource, DataSet).Tables(0).Select("idlgne = " + idLgne.ToString)(0)

        ' Both checks are cleared first, then exactly one is set from the row's availableforsale
        ' value; both items are enabled only when m_allowAvailable is set.
        ctx_store_details_available.Checked = False
        ctx_store_details_notavailable.Checked = False
        ctx_store_details_available.Enabled = m_allowAvailable
        ctx_store_details_notavailable.Enabled = (m_allowAvailable)

        If row("availableforsale") Then
            ctx_store_details_available.Checked = True
        Else
            ctx_store_details_notavailable.Checked = True
        End If

    End Sub

    Private Sub ctx_pictures_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_pictures.Click
        Try
            Dim index As Integer = FPS_STORES_DETAILS_Sheet1.ActiveRowIndex
            ' The line id comes from column 15. The picture manager opens modally for that line
            ' and the current part, and an exception anywhere here ends the handler without a
            ' message.
            Dim idLgne As Integer = CInt(FPS_STORES_DETAILS_Sheet1.Cells(index, 15).Value)

            Dim frmpicturemanager As New frm_PicturesManager(idLgne, PN.IDRef, False)
            frmpicturemanager.ShowDialog()
        Catch exp As Exception

        End Try
    End Sub

    Private Sub gv_history_CellMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles gv_history.CellMouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Clicks, right clicks, row entry and selection changes all rerun the same history
            ' handler with Nothing as its arguments, so that handler cannot rely on them.
            FPS_HISTORY_SelectionChanged(sender, Nothing)
        End If
    End Sub

    Private Sub gv_history_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gv_history.Click
        FPS_HISTORY_SelectionChanged(sender, Nothing)
    End Sub

    Private Sub gv_history_RowEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gv_history.RowEnter
        FPS_HISTORY_SelectionChanged(sender, Nothing)
    End Sub

    Private Sub gv_history_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gv_history.SelectionChanged
        FPS_HISTORY_SelectionChanged(sender, Nothing)
    End Sub

    Private Sub ctx_history_delivery_view_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_history_delivery_view.Click
        ' The ctx_ history items reuse the CTXMNU_ handlers, passing the sender and arguments
        ' through.
        CTXMNU_HISTORY_DELIVERY_VIEW_Click(sender, e)
    End Sub

    Private Sub ctx_history_order_view_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_history_order_view.Click
        CTXMNU_HISTORY_ORDER_VIEW_Click(sender, e)
    End Sub

    Private Sub ctx_history_receipt_view_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_history_receipt_view.Click
        CTXMNU_HISTORY_RECEIPT_VIEW_Click(sender, e)
    End Sub

    Private Sub ctx_detail_item_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_detail_item.Click
        Dim indexLigne As Integer = FPS_STORES_DETAILS_Sheet1.ActiveRowIndex
        ' The line id comes from the Details table by row position, as in GetIdLgne; the item form
        ' opens as a child of m_MDI.
        Dim idLgne As Integer = GetIdLgne(indexLigne, FPS_STORES_DETAILS_Sheet1)
        Dim frm As New frm_Item(idLgne)
        frm.MdiParent = m_MDI
        frm.Show()
    End Sub


End Class
