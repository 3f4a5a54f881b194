' Handles the requisition form's item numbering, creating a requisition from a work order, the
' shipping-instruction controls, line eligibility, special-case marking and importing a quotation.
' Each row of the grid's first sheet holds, in its index column, a position in Requisition.Lignes.
' Edits go through that position, set EtatsLignes to Change and raise the form's change flags.
' ChargementEnCours is set while data is being loaded so that change handlers do not mark the
' document as modified. Parts of this form run only after earlier steps, such as renumbering after
' AfficheLignes has filled the grid.
Imports TalvoVia
Imports AMS.TOOLS
Imports AMS.DataGrid
Imports System.Windows.Forms
Imports System.Drawing.Color
Imports SPM_Core
Imports SPM_Core.Module1
Imports SPM_Core.CGestionLicence
Imports SPM.CacheTools
Imports FarPoint.Win.Spread
Imports AMS.TOOLS.CDatasetBinarySerializer
Imports SPM.My.Resources


Partial Public Class FRM_REQUISITION
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument
    Implements I_Document_InfosAble

#Region "Delegate function"

    Public Delegate Sub ModeOuvertureChangedEventHandler()


#End Region

#Region "Numerotation Item"
    ''' <summary>
    ''' Renumérotation de ligne à partir d'un index
    ''' </summary>
    ''' <param name="idxspread">index de reinumérotation de ligne à partir de cette endroit</param>
    ''' <param name="NrItem"></param>
    ''' <returns>Si différent de -1 , on s'arrete de renuméroter à l'index renvoyé </returns>
    ''' <remarks></remarks>
    Private Function RenumeroItem(ByVal idxspread As Integer, ByVal NrItem As Integer) As Integer
        ' Starts at a main row and walks down, giving NrItem to each row in the run that shares
        ' the starting part id. It returns the first row that breaks the run so the caller can go
        ' on from there, or -1 when the sheet ends. Example: rows 3, 4 and 5 have IDPN 10, 10 and
        ' 12; a call with (3, 2) writes "2" on rows 3 and 4 and returns 5.
        Dim sheet As FarPoint.Win.Spread.SheetView = FPS_REQUISITION.Sheets.Item(0)
        ' A start past the last row gives -1, the same result as reaching the end while numbering.
        If idxspread >= sheet.RowCount Then
            Return -1
        End If

        ' The start row must be a main line; any other row throws.
        If Not LignePrincipale(idxspread, FPS_REQUISITION.Sheets.Item(0)) Then
            Throw New Exception("BUG DANS RenomeItem")
        End If
        Dim idpn = sheet.Cells(idxspread, SAVE_FPS_COL_REQUISITION_PN_IDPN).Value
        Dim idcond = sheet.Cells(idxspread, SAVE_FPS_COL_REQUISITION_PN_IDCOND).Value
        Dim index As Integer
        While True
            ' The index column links this grid row to its position in Requisition.Lignes. It is
            ' read again on each pass because idxspread moves forward.
            index = sheet.Cells(idxspread, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value
            'WORKAROUND pour bug spread : 
            ' => lorsque l'on est en ligne, qu'il y a 2 ligne qui sont identique IDPN+PriceCode
            '  et que le IDPN de la ligne courante a été changé mais pas le IDPN de la ligne suivante 
            '  et que le PriceCode ne match pas entre ces 2 lignes ( il y a donc encore 2 ligne identique 
            '  IDPN+priceCode) , les informations des lignes suivantes peuvent disparaitre , ou les informations
            '  des lignes suivantes bouger sur les lignes précédentes
            If sheet.Cells(idxspread, SAVE_FPS_COL_REQUISITION_PN_IDPN).Value = idpn And sheet.Cells(idxspread, SAVE_FPS_COL_REQUISITION_PN_IDCOND).Value <> idcond And Not LigneInterchange(idxspread, FPS_REQUISITION.Sheets(0)) Then
                '  /!\ bug si 2 ligne identique avec les pns qui changent à chaque fois et que le PC était différent
                'alors on est sur une ligne avec des pn identique mais un PriceCode différent, on switch
                Return idxspread
            End If
            ' An interchange row takes its own part id as the new reference, so the next row is
            ' compared with that id and not with the starting one.
            If LigneInterchange(idxspread, FPS_REQUISITION.Sheets(0)) Then
                ' puisque là on est sur une ligne avec 2 partsNumber différent et un PriceCode pour chacun d'eux
                'comme on ne sait jamais si on recupere le bon prix on renumerote jusqu'à la ligne suivante
                idpn = sheet.Cells(idxspread, SAVE_FPS_COL_REQUISITION_PN_IDPN).Value
            End If
            ' The first row with a different part id ends the run, and its index is returned.
            If sheet.Cells(idxspread, SAVE_FPS_COL_REQUISITION_PN_IDPN).Value <> idpn Then
                Return idxspread
            End If

            ' si celle ci existe
            If index >= 0 Then
                ' Marks the backing line as changed so that the new item number is treated as a
                ' modification of that line.
                Me.EtatsLignes(index) = SPM.Module1.Etat.Change
                ' Item numbers are stored as text on the requisition line.
                Me.Requisition.Lignes(index).m_Item = NrItem.ToString
            End If

            idxspread += 1
            ' Stepping past the last row ends numbering with -1.
            If idxspread >= sheet.RowCount Then Return -1

            ' With a part id of zero or less, only the start row is numbered and the next row's
            ' index is returned.
            If idpn <= 0 Then
                Return idxspread
            End If
        End While
    End Function
    ''' <summary>
    ''' pas bon car ne tien pas compte des lignes enfants
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub recalculNroitem()
        ' Renumbers the whole grid from row 0, starting the items at 1.
        RenumeroItemSince(0, 1, False)
    End Sub

    ''' <summary>
    ''' menu comtextuel pour l'affichage d'une nouvelle fenetre du numerotage des items
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Item_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ModifiNumeroItem()
    End Sub
    ''' <summary>
    ''' Modification du numéro d'item
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ModifiNumeroItem()
        ' Opens the item-number dialog with the current number of the first selected group line.
        ' On OK it either renumbers every following line or only the run belonging to this item,
        ' then flags the form as changed and redraws the item numbers.
        Using fitem As New FRM_ItemQTN
        Dim index As Integer = GetFirstSelectedGroupeLine_SpreadIndex()
        Dim nritem As Integer = GetNrItem(index)
        ' With no selected group line the index is -1, and the method throws.
        If index = -1 Then
            Throw New Exception("bug dans ModifiNumeroItem")
        End If

        fitem.Load(nritem)
        fitem.ShowDialog()
        If fitem.DialogResult <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        ' The checkbox chooses the scope. RenumeroItemSince continues across later items, while
        ' RenumeroItem stops at the end of this item's run and its return value is ignored here.
        If fitem.CHX_RECOMPUTE_ALL_LINES.Checked Then
            RenumeroItemSince(index, CInt(fitem.TBX_NUMBER_ITEM.Text), False)
        Else
            RenumeroItem(index, CInt(fitem.TBX_NUMBER_ITEM.Text))
        End If
        SetChangement(True)
        ' Redraws the numbers so the grid shows the values just written to Requisition.Lignes.
        AfficheNumeroItem(FPS_REQUISITION.ActiveSheet)
        End Using
    End Sub

#End Region

#Region "Generation d'une réquisition à partir d'un work order"

    ''' <summary>
    ''' retourne vrai si la requisition ne pas empeche pas l'utilisateur de repasser avec un meme devis
    ''' et renvoie un message à l'utilisateur pour lui demander s'il veut continuer
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function VerifReqOnlyForThisRefclient() As Boolean
        ' The server is asked only when the customer reference in the textbox differs from the
        ' stored one. It looks for another requisition, other than this one, that has the same
        ' reference.
        If Requisition.RefClient <> Me.TBX_CUSTOMER_REF.Text Then
            Dim NumReqSameRef = Module1.webRequisition.getReqWithSameRefclient(Me.TBX_CUSTOMER_REF.Text, Requisition.Numero)
            ' No other requisition with that reference means saving may go on without asking.
            If NumReqSameRef Is Nothing Then
                Return True
            End If

            ' The $refclient$ and $REQ$ placeholders are filled with the typed reference and the
            ' other requisition's number.
            Dim msg = Module1.GetLocalStr("Message_Prevent_multiple_order").Replace("$refclient$", Me.TBX_CUSTOMER_REF.Text).Replace("$REQ$", NumReqSameRef)
            ' OK lets the user keep the duplicate reference; Cancel returns False.
            If MessageBox.Show(msg, Module1.GetLocalStr("Title_Warning"), MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.OK Then
                Return True
            Else
                Return False
            End If


        End If
        ' When the reference is unchanged, no check is made and the result is True.
        Return True
    End Function

    ''' <summary>
    ''' Creation de la requisition à partir d'un work order
    ''' </summary>
    ''' <param name="wo"></param>
    ''' <remarks></remarks>
    Public Sub CreateReqFromWorkOrder(ByVal wo As KIT.CWorkOrder)
        ' Loading mode keeps control events fired below from marking the document as changed. The
        ' work-order flag later chooses the kit icon in updateIconISorWO.
        ChargementEnCours = True
        Requisition.m_flagWO = True


        Requisition.IDKIT_WorkOrder = wo.IDDocument

        Dim idCust = wo.CMD.IDTIERS_OUTLET

        ' Applies the work order's outlet as the selected customer through the customer-list
        ' closing routine.
        FRM_LISTE_CUSTOMER_Closing(idCust)
        Dim listCust = SPM_Core.CacheTools.Tiers.CCacheTiers.GetInstance(SPM_Core.CacheTools.Tiers.CCacheTiers.typeReload.OnlyOnLoad, RSCache.typeCacheTiers.ClientsGroupe, False, False)


        Dim cust As String
        ' The customer's display name comes back through the fourth argument of SearchById.
        listCust.SearchById(wo.CMD.IDTIERS_OUTLET, Nothing, Nothing, cust)

        TBX_CUSTOMER.Text = cust

        ' The work order's order document number becomes the customer reference.
        TBX_CUSTOMER_REF.Text = wo.CMD.NUMDOC

        Dim lignes() As CLigneRequisition
        Try
            ' The server builds the requisition lines for this work order and user.
            lignes = Module1.webRequisition.getInfosLigneFromWorkOrder(Requisition.IDKIT_WorkOrder, "REQUISITION_PN", User.IDUser)
            If Not lignes Is Nothing Then
                Dim lastup As Integer
                If Requisition.Lignes Is Nothing Then
                    lastup = 0
                Else
                    ' The new lines are appended after any existing ones. With 5 existing lines
                    ' (upper bound 4), lastup is 5. With 3 new lines (upper bound 2), ReDim gives
                    ' an upper bound of 7, and the new lines are copied into slots 5 to 7.
                    lastup = Requisition.Lignes.GetUpperBound(0) + 1
                End If
                ReDim Preserve Requisition.Lignes(lastup + lignes.GetUpperBound(0))
                lignes.CopyTo(Requisition.Lignes, lastup)
                lignes = Nothing
            End If

            If Requisition.IDCriticite <> 0 Then
                ' Selects each item in turn until the bound value matches the requisition's
                ' priority. If nothing matches, the last item stays selected.
                For Each objcriticite As Object In CBX_PRIORITYLEVEL.Items
                    CBX_PRIORITYLEVEL.SelectedItem = objcriticite
                    If CBX_PRIORITYLEVEL.SelectedValue = Requisition.IDCriticite Then
                        Exit For
                    End If
                Next
            End If
            If Requisition.IDSite <> 0 Then
                ' The same selection-by-scan is used for the site combo.
                For Each objcriticite As Object In CBX_SITE.Items
                    CBX_SITE.SelectedItem = objcriticite
                    If CBX_SITE.SelectedValue = Requisition.IDSite Then
                        Exit For
                    End If
                Next
            End If

            ' The numbering values are taken before AfficheLignes rebuilds the grid, and
            ' RenumeroItemSince then uses them on the displayed rows.
            Dim vUpdate As ValeurpourNrItem = CalculValeurpourNrItem()

            ' Set again just before displaying so the grid refresh and renumbering run in loading
            ' mode.
            ChargementEnCours = True
            AfficheLignes(False, 0, Nothing)
            RenumeroItemSince(vUpdate, True)
            ChargementEnCours = False
            updateIconISorWO()

        Catch ex As Exception
            ' Any failure while fetching or displaying is shown in an error dialog with the
            ' message and stack trace, and the method then carries on to the final flags.
            Dim frm As New FRM_Erreur(ressource.GetString("Error_GettingReceiptInfo"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Receipt"), FRM_Erreur.MessageErreurIcone.Error)
            frm.ShowDialog()
            frm.Dispose()

        End Try

        ' Both the success path and the error path end here. Loading mode is cleared, and
        ' Changement is set so the generated requisition counts as unsaved.
        ChargementEnCours = False
        Changement = True

    End Sub
    Private Sub updateIconISorWO()
        ' The inter-site icon is shown first. When the requisition also comes from a work order,
        ' the kit icon below replaces it.
        If m_InterSite Then
            Me.PCB_INTERSITE.Image = CType(images.GetObject("InterOutlet"), Image)
            Me.PCB_INTERSITE.Visible = True
        End If
        If Requisition.m_flagWO Then
            Me.PCB_INTERSITE.Image = kit_48.ToBitmap
            Me.PCB_INTERSITE.Visible = True

            ' m_numWO being Nothing makes the number lookup, the tooltip and the click handler
            ' happen once. Later calls therefore do not attach the handler again.
            If m_numWO Is Nothing Then
                m_numWO = SPM_Core.Module1.rs_WorkOrder.getNumdocFromId(Me.Requisition.IDKIT_WorkOrder)


                Dim tp As New ToolTip
                tp.IsBalloon = True
                tp.ReshowDelay = 1
                tp.InitialDelay = 1
                ' 900000 ms keeps the balloon showing for 15 minutes.
                tp.AutoPopDelay = 900000
                tp.SetToolTip(Me.PCB_INTERSITE, m_numWO)
                AddHandler Me.PCB_INTERSITE.Click, AddressOf showWO

            End If
        End If
    End Sub
    ''' <summary>
    ''' ouvre le work order associé à la réquisition
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub showWO(ByVal sender As Object, ByVal e As EventArgs)
        ' Opens the linked work order in its own MDI document, using the stored work-order id.
        CDocMDI.open(Of Frm_WorkOrder)(Me.Requisition.IDKIT_WorkOrder)
    End Sub

    Private Sub loadDescriptionKit()
        ' Only requisitions linked to a work order have kit details to load.
        If Requisition.IDKIT_WorkOrder <= 0 Then
            Exit Sub
        End If
        ' The kit dataset is loaded once and then reused from m_dtsKitDetails.
        If Not m_dtsKitDetails Is Nothing Then
            Exit Sub
        End If
        Dim bin = SPM_Core.Module1.rs_WorkOrder.getKitDetailsByWorkOrder(Requisition.IDKIT_WorkOrder)
        m_dtsKitDetails = New DTS_KIT_DETAILS
        ' The server returns a serialized binary, which is read into a fresh typed dataset.
        bin.ReadDataIntoDataSet(m_dtsKitDetails)

    End Sub
#End Region

#Region "Consigne Exp"
    Private Sub cbx_consigneexp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        updateConsigneEnable()

    End Sub

    Private Sub updateConsigneEnable()
        ' Skipped during loading. m_updateEnCours blocks re-entry while this method changes
        ' controls that can raise events themselves.
        If ChargementEnCours Then
            Exit Sub
        End If
        If m_updateEnCours Then
            Exit Sub
        End If
        m_updateEnCours = True
        ' Every mode-specific control is disabled first, and the Select below enables only those
        ' that belong to the chosen mode.
        Me.cbx_jours.Enabled = False
        Me.lbl_jours.Enabled = False


        Me.lbl_cmdparent.Enabled = False
        Me.tbx_cmdParent.Enabled = False
        Me.btn_cmdParent.Enabled = False

        dtp_ship.Enabled = False
        ' The date picker uses the same display format as the grid's date cells.
        dtp_ship.CustomFormat = DateCell.UserDefinedFormat
        Select Case cbx_consigneexp.SelectedValue
            ' A parent order and a delivery note both need the parent-document field and its
            ' picker button.
            Case eConsigneExp.CMDCLIENTPARENT

                tbx_cmdParent.Enabled = True
                lbl_cmdparent.Enabled = True
                btn_cmdParent.Enabled = True
            Case eConsigneExp.BL
                tbx_cmdParent.Enabled = True
                lbl_cmdparent.Enabled = True
                btn_cmdParent.Enabled = True
            ' The "X days" mode needs only the day-count combo.
            Case eConsigneExp.X_Jours

                cbx_jours.Enabled = True
                lbl_jours.Enabled = True

            ' This mode needs only the ship-date picker.
            Case eConsigneExp.x_SUR

                dtp_ship.Enabled = True

            Case Else

        End Select
        ' For any mode other than parent order or delivery note, the parent-order textbox is
        ' emptied, provided shipping-instruction data exists.
        If Not Requisition.ConsigneExp Is Nothing AndAlso _
            Not (cbx_consigneexp.SelectedValue = eConsigneExp.CMDCLIENTPARENT OrElse cbx_consigneexp.SelectedValue = eConsigneExp.BL) Then
            Dim row As DTS_cmdclient_consigneexp.TBL_CMDCLIENT_CONSIGNEEXPRow
            row = (From test In Requisition.ConsigneExp.TBL_CMDCLIENT_CONSIGNEEXP Select test).First
            tbx_cmdParent.Text = ""
        End If
        ' Commits pending bound edits to the shipping-instruction row before the guard is
        ' released.
        bind_consigne.EndEdit()
        m_updateEnCours = False
    End Sub
    Private Sub btn_cmdParent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Lists the consolidatable requisitions of the same client to choose a parent document
        ' from.
        Dim list As New CListInfos_Requisition(CListInfos_Requisition.ETypeListeRequisition.RequisitionConsolidable, Requisition.IDClient)

        Dim frm As New FRM_NewList(list)
        frm.ModeListe = True
        frm.RefreshData()
        If frm.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If
        DebutAttente()
        Dim row As dts_listeCmdClient.TBL_VLIST_CMDCLIENTRow
        row = frm.SelectedRow
        Dim cpr As DTS_cmdclient_consigneexp.TBL_CMDCLIENT_CONSIGNEEXPRow

        ' Expects the shipping-instruction table to hold at least one row; First throws when it is
        ' empty. The chosen parent id and document number are written to that row and shown in the
        ' textbox.
        cpr = (From test In Requisition.ConsigneExp.TBL_CMDCLIENT_CONSIGNEEXP Select test).First
        cpr.IDCMDCLIENTPARENT = row.IDCMDCLIENT
        cpr.numdoc = row.NUMDOC
        tbx_cmdParent.Text = row.NUMDOC
        FinAttente()
    End Sub
    Private Function validConsigne() As Boolean
        ' Clears earlier error icons, and EndEdit pushes the values on screen into the bound row
        ' before it is checked.
        Me.EPConsigne.Clear()
        Dim isValid As Boolean = True
        Me.bind_consigne.EndEdit()
        Dim cpr As DTS_cmdclient_consigneexp.TBL_CMDCLIENT_CONSIGNEEXPRow

        ' A requisition with no shipping-instruction data passes validation.
        If Requisition.ConsigneExp Is Nothing Then
            Return True
        End If

        cpr = (From test In Requisition.ConsigneExp.TBL_CMDCLIENT_CONSIGNEEXP Select test).First

        ' The only rule checked: the "X days" mode must have a day count.
        If cpr.IDCONSIGNEEXP = eConsigneExp.X_Jours Then
            If cpr.IsIDJOURSNull Then
                Me.EPConsigne.SetError(cbx_jours, GetLocalStr("Various_FieldCompulsory"))
                isValid = False
            End If
        End If

        If Not isValid Then
            ' Switches to the shipping-instruction tab so the user sees the error icon.
            Me.TAB_GENERALINFOS.SelectedTab = Me.TAB_ConsigneExp
        End If

        Return isValid
    End Function
#End Region

    Private Sub setEligiblility(ByVal eligible As Boolean)

        ' The active grid row's index column gives the requisition line, and that line's id is
        ' sent to the server with the new eligibility.
        Dim rowReq As CLigneRequisition = Requisition.Lignes(CInt(FPS_REQUISITION_Sheet1.Cells(FPS_REQUISITION_Sheet1.ActiveRowIndex, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value))

        SPM_Core.Module1.rs_Requisition.setEligibility(rowReq.m_ID, eligible)

    End Sub
#Region " MENU CONTEXTUEL "

    ''' <summary>
    ''' set eligibity to true
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ctx_eligible_set_Click(ByVal sender As Object, ByVal e As EventArgs)

        setEligiblility(True)

    End Sub


    ''' <summary>
    ''' set eligibity to false
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ctx_eligible_remove_Click(ByVal sender As Object, ByVal e As EventArgs)

        setEligiblility(False)

    End Sub


    ''' <summary>
    ''' Si il y a une ligne de sélectionnée , on active tous les menus qui peuvent ts être utilisé sur n'importe quels lignes 
    '''  Suivant l'etat de la ligne, on active les menus relatifs à cette ligne , et on désactive ceux qui ne peuvent pas etre appliqué sur la ligne actuelle
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CTXMNU_REQUISITION_Popup(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_REQUISITION.Popup
        ' The eligibility menu starts disabled and stays so when the grid is empty, no row is
        ' active or the row has no backing line.
        Me.ctx_eligible.Enabled = False


        If FPS_REQUISITION_Sheet1.RowCount <= 0 Then
            Exit Sub
        End If
        If FPS_REQUISITION_Sheet1.ActiveRowIndex < 0 Then
            Exit Sub
        End If

        Dim index As Integer = GetIndex(FPS_REQUISITION_Sheet1.ActiveRowIndex, FPS_REQUISITION_Sheet1)
        If index < 0 Then
            Exit Sub
        End If
        Dim rowREQ As CLigneRequisition = Me.Requisition.Lignes(index)

        ' Enabled only when the line has a quantity above zero booked for delivery.
        ctx_eligible.Enabled = rowREQ.m_QteBookedToDeliver > 0

    End Sub

#End Region


    Private Sub tbx_comment_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' Edits made while loading do not count as changes.
        If Not ChargementEnCours Then Changement = True
    End Sub

    Private Sub mnu_importQtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Import is refused while there are unsaved changes, because RefreshDocument reloads the
        ' requisition after the server adds the quotation.
        If Changement Then
            MessageBox.Show(GetLocalStr("Error_MustSave"), Text, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        ' Offers only the quotations of this requisition's client.
        Dim frm As New FRM_NewList(New CListInfos_Quotation(Requisition.IDClient))

        frm.ModeListe = True
        If frm.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If


        DebutAttente()
        Dim iddevisclient As Integer = CType(frm.SelectedRow, dts_listeDevisClient.TBL_VLIST_DEVISCLIENTRow).iddevisclient
        ' The server adds the chosen quotation to the requisition's customer order on behalf of
        ' the current user.
        SPM_Core.Module1.rs_Requisition.addQuotationToReq(Requisition.IDCmdClient, iddevisclient, User.IDUser)
        RefreshDocument()
        FinAttente(False)

    End Sub

    Private Sub mnu_setAlternate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetCasPartculier(CLigneCmdClient.TypeCasParticulier.Alternate)

    End Sub

    Private Sub SetCasPartculier(type As CLigneCmdClient.TypeCasParticulier)
        ' Normal is not a special case; this method only sets one of the other types.
        Debug.Assert(type <> CLigneCmdClient.TypeCasParticulier.Normal)


        Dim i As Integer
        Dim j As Integer
        Dim index As Integer = 0
        With FPS_REQUISITION.ActiveSheet

            ' Goes through every selection range. Its rows are inclusive: Row 3 with RowCount 2
            ' covers rows 3 and 4.
            For i = 0 To .GetSelections.Length - 1
                Dim start_row As Integer = .GetSelection(i).Row
                Dim end_row As Integer = .GetSelection(i).Row + .GetSelection(i).RowCount - 1

                For j = start_row To end_row
                    ' Group and split rows are skipped, and only the other rows are changed.
                    If Not LigneGroupe(j, FPS_REQUISITION.ActiveSheet) AndAlso Not LigneSplit(j, FPS_REQUISITION.ActiveSheet) Then

                        index = .Cells(j, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value

                        ' The origin customer is reset to 0, and the origin text is rebuilt from
                        ' the special-case type and copied into the grid cells so display and data
                        ' stay the same.
                        Requisition.Lignes(index).m_CasParticulier = type
                        Requisition.Lignes(index).IDTiersOrigine = 0
                        UpdateOriginSiCasParticulier(index)
                        .Cells(j, SAVE_FPS_COL_REQUISITION_PN_ORIGIN).Value = Requisition.Lignes(index).Origine
                        .Cells(j, SAVE_FPS_COL_REQUISITION_PN_IDTIERSORIGIN).Value = 0

                        ' Each changed line is flagged individually, and the requisition and form
                        ' change flags are raised.
                        EtatsLignes(index) = SPM.Module1.Etat.Change
                        ChangementRequisition = True
                        SetChangement(True)
                    End If

                Next

            Next
        End With
    End Sub


    Private Sub UpdateOriginSiCasParticulier(ByVal IndexLigne As Integer)


        ' Normal lines keep their origin; any other type takes the resource text for that type.
        If Requisition.Lignes(IndexLigne).m_CasParticulier = CLigneCmdClient.TypeCasParticulier.Normal Then
            Exit Sub
        Else

            Requisition.Lignes(IndexLigne).Origine = GetRessourceCasParticulierFromType(Requisition.Lignes(IndexLigne).m_CasParticulier)

        End If

    End Sub

    Private Sub dtp_ship_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' Date changes made while loading do not mark the document as modified.
        If Not ChargementEnCours Then Me.Changement = True
    End Sub

#Region "calcul Num Item"
    ''' <summary>
    ''' Holds what CalculValeurpourNrItem produces and RenumeroItemSince uses: the index of the
    ''' first new line and the item number of the last existing line.
    ''' </summary>
    Private Class ValeurpourNrItem
        Public m_IndexPremierNouvelleLigne As Integer
        Public m_NrItemDernireLigne As Integer
    End Class
#End Region
End Class
