' Runs the vendor invoice or credit note window as an MDI child. Load builds the window while
' ChargementEnCours is set, and the change handlers only set Changement when that flag is clear.
' Selection windows opened from here (number format, tray, purchase orders) are tracked in
' FenetresEnfants. Their Closing handlers write the chosen values back into Facture and the
' controls. Closing closes those children first, then asks whether to save when Changement is set,
' and finally releases a number reserved in creation mode.
Imports SPM_Core.Module1

Imports TalvoVia

Imports TalvoVia.DTS_TiersTableAdapters


Partial Public Class FRM_VendorInvoice
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument

#Region "declarations"

    'donnée en variable membre pour etre ensuite enregistrée pour referencement des list box dans le spro_rpro_cps
#End Region

    Private Sub FRM_VendorInvoice_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    End Sub

    ''' <summary>
    ''' Brings an existing window for the same invoice to the front instead of opening a duplicate.
    ''' If another FRM_VendorInvoice child has the same IDFacture and the same m_flagCN, this
    ''' instance is disposed, the other is activated and restored if minimized, and the function
    ''' returns False. Otherwise this form is shown and True is returned. MdiParent must be set
    ''' before the call, since its MdiChildren are read.
    ''' </summary>
    Public Function open() As Boolean

        Dim w As Form
        Dim f As FRM_VendorInvoice

        For Each w In MdiParent.MdiChildren
            If TypeOf w Is FRM_VendorInvoice And w IsNot Me Then
                f = CType(w, FRM_VendorInvoice)
                ' Because m_flagCN is also compared, a credit note and an invoice sharing an ID
                ' open as separate windows.
                If f.Facture.IDFacture = Me.Facture.IDFacture AndAlso
                    f.m_flagCN = m_flagCN Then
                    w = Nothing
                    Dispose()
                    f.Activate()
                    If f.WindowState = System.Windows.Forms.FormWindowState.Minimized Then f.WindowState = System.Windows.Forms.FormWindowState.Normal
                    Exit Function
                End If
            End If
        Next w
        w = Nothing
        Show()
        open = True

    End Function

    Private Sub FRM_VendorInvoice_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    End Sub

    Private Sub FRM_VendorInvoice_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Child windows opened from this form are closed first. A child that ends with
        ' DialogResult Abort stops this close too, and this form reports Abort so that its own
        ' caller can stop in turn.
        For Each i As Form In FenetresEnfants
            i.Activate()
            i.Close()
            If (i.DialogResult = System.Windows.Forms.DialogResult.Abort) Then
                e.Cancel = True
                Me.DialogResult = System.Windows.Forms.DialogResult.Abort
                Exit Sub
            End If
        Next
        ' Editing in the invoice grid is ended before Changement is tested and the save question
        ' is asked.
        Me.FPS_INVOICE.EditMode = False
        If Changement Then
            Dim r As DialogResult
            Me.DialogResult = DialogResult.No 'initialise les resultat pour que la compilation ne genere pas d'erreur de champ non attribué - ne signifie rien dans l'appel
            r = MessageBox.Show(ressource.GetString("Question_SaveBeforeClosing"), ressource.GetString("Title_VendorInvoice"), System.Windows.Forms.MessageBoxButtons.YesNoCancel, System.Windows.Forms.MessageBoxIcon.Question, System.Windows.Forms.MessageBoxDefaultButton.Button1)
            ' Yes saves through EnregistreInvoice(False), and a failed save keeps the window open
            ' with Abort. No closes without saving and leaves DialogResult at No.
            If r = System.Windows.Forms.DialogResult.Yes Then
                If Not EnregistreInvoice(False) Then
                    e.Cancel = True
                    Me.DialogResult = System.Windows.Forms.DialogResult.Abort
                    Exit Sub
                Else
                    Me.DialogResult = System.Windows.Forms.DialogResult.Yes
                End If
            ElseIf r = System.Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
                Me.DialogResult = System.Windows.Forms.DialogResult.Abort
                Exit Sub
            End If
        End If
        'annulation de reservation de la resa web
        If ModeOuverture = ModeOuverture.Creation Then
            ' In creation mode, the number shown in TBX_NUMBER is released with the current format
            ' on any close that gets this far.
            webDocType.tryToAnnuleResa(Facture.IDFormat, TBX_NUMBER.Text, 0)
        End If

    End Sub

    Private Sub Changement_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
    DTP_STARTINGDATE.ValueChanged,
    DTP_DATE.ValueChanged,
    TBX_NUMBER.TextChanged,
    DTP_DATEOFPAYMENT.ValueChanged,
    CBX_DELAY_PAYMENT.SelectedIndexChanged,
    CBX_PAYMENTMODE.SelectedIndexChanged,
    TBX_TRAY.TextChanged,
    CBX_SITE.SelectedIndexChanged,
    TBX_VENDORREF.TextChanged

        ' ChargementEnCours is True while the form fills these controls itself, so only user edits
        ' set Changement and lead to the save question on close.
        If Not (ChargementEnCours) Then Changement = True

    End Sub

    Private Sub RTB_NOTE_TextChanged(sender As Object, e As EventArgs) Handles RTB_NOTE.TextChanged
        If Not (ChargementEnCours) Then Changement = True
        ' Tooltips are refreshed even during loading, unlike the change flag.
        MiseAJourInfosBulle()
    End Sub

    Private Sub CBX_CURRENCY_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBX_CURRENCY.SelectedIndexChanged

        ' The six currency labels follow the combo on every change, including the one made while
        ' loading.
        LBL_TOTALAMOUNT_ET_CURRENCY.Text = CBX_CURRENCY.Text
        LBL_TOTALAMOUNT_IT_CURRENCY.Text = CBX_CURRENCY.Text
        LBL_TOTALPAID_ET_CURRENCY.Text = CBX_CURRENCY.Text
        LBL_TOTALPAID_IT_CURRENCY.Text = CBX_CURRENCY.Text
        LBL_DUETOTAL_ET_CURRENCY.Text = CBX_CURRENCY.Text
        LBL_DUETOTAL_IT_CURRENCY.Text = CBX_CURRENCY.Text

        If Not ChargementEnCours Then
            ' Only a user change rewrites the currency cell of each payment row and recalculates
            ' the totals. With no payment rows the loop does nothing, but the totals are still
            ' recalculated.
            For index = 0 To (FPS_PAYMENT_Sheet1.RowCount - 1)
                FPS_PAYMENT_Sheet1.Cells(index, FPS_COL_VENDORINVOICE_PAYMENT_CURRENCY).Value = CBX_CURRENCY.Text
            Next
            CalculMontantTotalHT()
            Changement = True
        End If

    End Sub

    ''' <summary>
    ''' Picks the document subtype passed to the number format selection: the credit-note subtype
    ''' when m_flagCN is set, the vendor invoice subtype otherwise.
    ''' </summary>
    Private Function getTypeDoc() As FRM_SelectFormat.SousTypeDeDoc
        If m_flagCN Then
            Return FRM_SelectFormat.SousTypeDeDoc.CNFour
        Else
            Return FRM_SelectFormat.SousTypeDeDoc.FactureFournisseur
        End If
    End Function

    Private Sub BTN_NUMBER_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTN_NUMBER.Click

        ' The format choice is filtered by the order document type, the subtype above and the
        ' selected site. The choice is read back in FRM_SELECTFORMAT_Closing.
        Dim f As New FRM_SelectFormat(FRM_SelectFormat.TypeDeDoc.Order,
                                      getTypeDoc(),
                                      CBX_SITE.SelectedValue)
        f.MdiParent = MdiParent
        f.FenetreParent = Me
        AddHandler f.Closing, AddressOf FRM_SELECTFORMAT_Closing
        If f.Open Then
            ' Only a window that actually opened is tracked in FenetresEnfants, so closing this
            ' invoice closes it too.
            FenetresEnfants.Add(f)

        End If

    End Sub

    Private Sub FRM_SELECTFORMAT_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        If CType(sender, FRM_SelectFormat).DialogResult = System.Windows.Forms.DialogResult.Yes Then

            Try
                ' The previous reservation is released before Facture and TBX_NUMBER are
                ' overwritten, because the call reads the old format and number. A failure here is
                ' ignored so the new number is still applied.
                Call webDocType.tryToAnnuleResa(Facture.IDFormat, TBX_NUMBER.Text, 0)
            Catch ex As Exception
                'Annulation non faite
            End Try
            ' getNumber indexes 0, 1 and 2 give the number document id, the visible number and the
            ' format id. Setting TBX_NUMBER.Text then goes through Changement_TextChanged, which
            ' marks the invoice as changed unless loading is in progress.
            Facture.IDNumDoc = CType(sender, FRM_SelectFormat).getNumber(0)
            Facture.Numero = CType(sender, FRM_SelectFormat).getNumber(1)
            Facture.IDFormat = CType(sender, FRM_SelectFormat).getNumber(2)
            TBX_NUMBER.Text = Facture.Numero

        End If
    End Sub

    ''' <summary>
    ''' Callback given to TBX_VENDOR.initControl in Load. It receives the chosen vendor id, marks
    ''' the invoice as changed, stores the id on Facture and passes it to SetClient.
    ''' </summary>
    Private Sub FRM_LISTE_VENDOR_Closing(ByVal idTiers As Integer)

        Changement = True
        Facture.IDTiers = idTiers
        SetClient(Facture.IDTiers)

    End Sub

    Private Sub CBX_VAT_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBX_VAT.SelectedIndexChanged
        'remet à jour le grid
        If Not ChargementEnCours Then
            ' After a user change of VAT, the three totals are recomputed in this order. During
            ' loading the combo is set without recalculation.
            CalculMontantTotalTTC()
            CalculMontantPayeHT()
            CalculMontantDuTTC()
            Changement = True
        End If
    End Sub

    Private Sub BTN_TRAY_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTN_TRAY.Click
        Dim f As FRM_Liste
        Dim Banette As FRM_Liste.ListeBanette
        ' The tray list is filtered on the current site and the vendor invoice subdocument type,
        ' and allows a single selection only.
        Banette.IDSite = CBX_SITE.SelectedValue
        Banette.SubDocType = "BD_VendorInvoice"
        f = New FRM_Liste(Banette, True, FarPoint.Win.Spread.OperationMode.SingleSelect, True, Nothing, True, -1, True, False, False)
        f.MdiParent = MdiParent
        f.FenetreParent = Me
        AddHandler f.Closing, AddressOf FRM_LISTE_TRAY_Closing
        If f.Open() Then
            FenetresEnfants.Add(f)
        End If
    End Sub

    Private Sub FRM_LISTE_TRAY_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

        Dim a As ArrayList

        ' GetSelectedID yields Nothing when nothing was picked. Otherwise the first entry holds
        ' the id at index 0, the short name at 1 and the description at 2, which go to Facture and
        ' to the tray box and its tooltip. Setting TBX_TRAY.Text runs Changement_TextChanged, so a
        ' new tray marks the invoice changed.
        a = CType(sender, FRM_Liste).GetSelectedID
        If a IsNot Nothing Then
            TBX_TRAY.Text = a(0)(1)
            ShowToolTip.SetToolTip(TBX_TRAY, a(0)(2))
            Facture.IDBanette = a(0)(0)
            Facture.DescriptionBanette = a(0)(2)
            Facture.Banette = a(0)(1)
        End If

    End Sub

    Private Sub CTXMNU_ORDER_VIEW_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_ORDER_VIEW.Click

        Dim IDPN As Integer
        Dim CMD As FRM_PO
        ' The id is read from the active row of the orders grid, so the menu acts on the row last
        ' selected.
        IDPN = FPS_ORDERS_Sheet1.Cells(FPS_ORDERS_Sheet1.ActiveRowIndex, FPS_COL_VENDORINVOICE_ORDER_IDORDER).Value

        ' An idTypeDoc of 1 or below opens the purchase order in modification mode, and 2 opens a
        ' repair order. Other values, such as 3, open nothing here.
        If Facture.idTypeDoc <= 1 Then
            'purchase order
            CMD = New FRM_PO(SPM_Core.Module1.ModeOuverture.Modification, IDPN)
            CMD.MdiParent = MdiParent
            CMD.open()


        ElseIf Facture.idTypeDoc = 2 Then
            'repair order 
            CDocMDI.open(Of FRM_RepairOrder)(IDPN)

        End If

    End Sub

    Private Sub CTXMNU_ORDER_ADD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_ORDER_ADD.Click

        Dim f As FRM_Liste
        Dim listePO As FRM_Liste.ListePOFacture
        Dim FRMListeRepairOrder As FRM_DocListe
        Dim listeIDCMDFOURRO As List(Of DTS_rep_ListeRepairOrder.TBL_REP_CMDFOURRow)
        Dim ListeRowsSelected As List(Of DataRow)

        ' Every list below is filtered by vendor, so none opens until Facture.IDTiers is set.
        If Facture.IDTiers = 0 Then
            MessageBox.Show(GetLocalStr("Customer_Invoice_NoCustomerSelected"), _
                             GetLocalStr("Category_VendorInvoice"), _
                             MessageBoxButtons.OK, MessageBoxIcon.Information, _
                             MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        ' Types 0 and 1 use a non-modal purchase order list with multiple selection. Its result is
        ' handled in FRM_LISTE_PO_Closing when that window closes.
        If Facture.idTypeDoc = 0 Or Facture.idTypeDoc = 1 Then

            listePO.IDTiers = Facture.IDTiers
            f = New FRM_Liste(listePO, True, FarPoint.Win.Spread.OperationMode.ExtendedSelect, True, Nothing, True, -1, True, False, False)
            f.MdiParent = MdiParent
            f.FenetreParent = Me
            AddHandler f.Closing, AddressOf FRM_LISTE_PO_Closing
            If f.Open = True Then FenetresEnfants.Add(f)

        ElseIf Facture.idTypeDoc = 2 Then ' ou la factyre est un RO

            ' Repair orders use a modal list restricted to this vendor. Only an OK result is
            ' processed, under the wait cursor, and the dialog is disposed in both cases.
            FRMListeRepairOrder = New FRM_DocListe(FRM_DocListe.ETypeNewList.RepairOrder, FRM_DocListe.EModeListe.Selection)

            FRMListeRepairOrder.setModeROToInvoice(Facture.IDTiers)
            listeIDCMDFOURRO = New List(Of DTS_rep_ListeRepairOrder.TBL_REP_CMDFOURRow)

            If FRMListeRepairOrder.ShowDialog = DialogResult.OK Then
                DebutAttente()

                ListeRowsSelected = FRMListeRepairOrder.SelectedRows

                For Each row As DataRow In ListeRowsSelected
                    ' Each selected DataRow is added as a TBL_REP_CMDFOURRow, so the list must
                    ' return rows of that table or the conversion throws.
                    listeIDCMDFOURRO.Add(row)
                Next

                frm_liste_RO_Closing(listeIDCMDFOURRO)

                FinAttente(False)
            End If
            FRMListeRepairOrder.Dispose()

        ElseIf Facture.idTypeDoc = 3 Then ' ou la facture est un EO

            Dim FRMListeExcess As FRM_DocListe
            ' Excess orders follow the same modal pattern, with their own row type and
            ' frm_liste_EO_Closing.
            FRMListeExcess = New FRM_DocListe(FRM_DocListe.ETypeNewList.EO, FRM_DocListe.EModeListe.Selection)
            Dim listeIDCMDFOUR As List(Of DTS_Exc_ListeCmdFour.TBL_VEXC_LISTECMDFOURRow)
            'creation d'un filtre pour la liste des eo, affiche les eo du client
            FRMListeExcess.setModeEOToInvoice(Facture.IDTiers)
            listeIDCMDFOUR = New List(Of DTS_Exc_ListeCmdFour.TBL_VEXC_LISTECMDFOURRow)

            If FRMListeExcess.ShowDialog = DialogResult.OK Then
                DebutAttente()


                ListeRowsSelected = FRMListeExcess.SelectedRows

                For Each row As DataRow In ListeRowsSelected
                    listeIDCMDFOUR.Add(row)
                Next


                frm_liste_EO_Closing(listeIDCMDFOUR)


                FinAttente(False)

            End If
            FRMListeExcess.Dispose()
        End If

    End Sub


    ''' <summary>
    ''' Adds the lines of the chosen excess orders to the invoice. Orders already in the orders grid
    ''' are dropped first. The lines of each remaining order are fetched, flagged for credit note
    ''' selection, and either placed right after the existing block of the same part or appended at
    ''' the end with consecutive ranks. A failing order shows an error and the others continue, and
    ''' totals are recomputed once at the end.
    ''' </summary>
    Private Sub frm_liste_EO_Closing(ByVal r As List(Of DTS_Exc_ListeCmdFour.TBL_VEXC_LISTECMDFOURRow))
        Dim listePO As New List(Of DTS_Exc_ListeCmdFour.TBL_VEXC_LISTECMDFOURRow)
        Dim b As Boolean
        Dim j As Integer, l As Integer
        Dim d As Integer, fe As Integer, q As Integer
        Dim a() As CLigneInvoice
        Dim g As CLigneInvoice
        Dim f As Boolean, z As Integer, p As Integer


        For z = 0 To r.Count - 1

            b = False

            For q = 0 To FPS_ORDERS_Sheet1.RowCount - 1

                ' Column 3 of the orders grid is compared with IDCMDFOUR, and a match means the
                ' order is already on the invoice, so it is skipped.
                If r(z).IDCMDFOUR = FPS_ORDERS_Sheet1.Cells(q, 3).Value Then
                    b = True
                    Exit For
                End If
            Next

            If Not (b) Then listePO.Add(r(z))

        Next

        If listePO.Count > 0 Then
            For q = 0 To listePO.Count - 1
                Try

                    a = webVendorInvoice.getInfosLignesEO(listePO(q).IDCMDFOUR)

                    If a IsNot Nothing Then

                        For Each g In a
                            ' Every fetched line is flagged with m_SelectionCreditNote before it
                            ' is placed.
                            g.m_SelectionCreditNote = True
                        Next

                        If Facture.Lignes IsNot Nothing Then

                            ' In the first pass, each fetched line looks for the first non-group
                            ' grid row with the same IDPN.
                            For d = 0 To a.GetUpperBound(0)
                                f = False

                                '###########update des rangs
                                For j = 0 To FPS_INVOICE_Sheet1.RowCount - 1
                                    'recherche la dernier ligne du n° matériel
                                    If LigneGroupe(j, FPS_INVOICE_Sheet1) Then
                                        Continue For
                                    End If
                                    If FPS_INVOICE_Sheet1.Cells(j, SAVE_FPS_COL_INVOICE_IDPN).Value = a(d).IDPN Then

                                        ' From a matching split row, j moves past the consecutive
                                        ' split rows, stopping at the grid end; otherwise it moves
                                        ' one row forward. Either way, j - 1 is the last row of
                                        ' that part's block. Example: with split rows at 4, 5 and
                                        ' 6 and row 7 not split, j stops at 7 and the new line
                                        ' takes the Rang of row 6 plus one.
                                        If LigneSplit(j, FPS_INVOICE_Sheet1) Then
                                            While LigneSplit(j, FPS_INVOICE_Sheet1)
                                                j = j + 1
                                                If j = FPS_INVOICE_Sheet1.RowCount Then Exit While
                                            End While
                                        Else
                                            j = j + 1
                                        End If

                                        ' The grid row's index cell points into Facture.Lignes.
                                        ' The new line gets one more than that line's Rang and is
                                        ' appended at the end of the array.
                                        a(d).Rang = Facture.Lignes(FPS_INVOICE_Sheet1.Cells(j - 1, SAVE_FPS_COL_INVOICE_INDEX).Value).Rang + 1
                                        ReDim Preserve Facture.Lignes(Facture.Lignes.GetUpperBound(0) + 1)
                                        Facture.Lignes(Facture.Lignes.GetUpperBound(0)) = a(d)
                                        l = Facture.Lignes.GetUpperBound(0)
                                        ' AfficheLignes receives the index of the new line.
                                        ' ChargementEnCours is raised around it so that the change
                                        ' handlers testing it ignore rows written by code.
                                        ChargementEnCours = True
                                        AfficheLignes(True, l, Nothing)
                                        ChargementEnCours = False
                                        f = True
                                        Exit For
                                    End If
                                Next

                                ' Lines with no matching part keep Rang -1 and are placed in the
                                ' second pass.
                                If Not (f) Then a(d).Rang = -1

                            Next

                            ' Second-pass numbering starts after the Rang of the line in the last
                            ' grid row, or at 1 if the grid is empty. Example: if the last row has
                            ' Rang 7, two unmatched lines get ranks 8 and 9.
                            If FPS_INVOICE_Sheet1.RowCount - 1 = -1 Then
                                p = 1
                            Else
                                p = Facture.Lignes(FPS_INVOICE_Sheet1.Cells(FPS_INVOICE_Sheet1.RowCount - 1, SAVE_FPS_COL_INVOICE_INDEX).Value).Rang + 1
                            End If

                            For fe = 0 To a.GetUpperBound(0)
                                If a(fe).Rang = -1 Then
                                    a(fe).Rang = p
                                    p = p + 1
                                    ReDim Preserve Facture.Lignes(Facture.Lignes.GetUpperBound(0) + 1)
                                    Facture.Lignes(Facture.Lignes.GetUpperBound(0)) = a(fe)
                                    l = Facture.Lignes.GetUpperBound(0)
                                    ChargementEnCours = True
                                    AfficheLignes(True, l, Nothing)
                                    ChargementEnCours = False
                                End If
                            Next

                        Else
                            ' Without existing lines, the fetched array becomes Facture.Lignes
                            ' unchanged, keeping its own ranks, and display starts from index 0. A
                            ' later order in the same call then goes through the matching passes
                            ' above.
                            ReDim Facture.Lignes(a.GetUpperBound(0))
                            a.CopyTo(Facture.Lignes, 0)
                            a = Nothing
                            l = 0
                            ChargementEnCours = True
                            AfficheLignes(True, l, Nothing)
                            ChargementEnCours = False
                        End If
                    End If


                Catch ex As Exception
                    ' An error for one order is shown modally, and the loop goes on to the next
                    ' order.
                    Dim f_e As New FRM_Erreur(ressource.GetString("Error_GettingPOInfo"), _
                                            ex.Message & Chr(13) & ex.StackTrace, _
                                            ressource.GetString("Title_VendorInvoice"), _
                                            FRM_Erreur.MessageErreurIcone.Error)
                    f_e.ShowDialog()
                    f_e.Dispose()
                End Try
            Next
            ' Totals are recomputed only when at least one new order was processed.
            CalculPrixTotal(0, 0)


        End If

    End Sub

#Region "fenetres"
#End Region

    ''' <summary>
    ''' Builds the window: rights decide between modification and consultation (creation stays),
    ''' the invoice is read before the combos that depend on it, and the grids are laid out before
    ''' the lines, costs and payments are shown.
    ''' </summary>
    Private Sub FRM_VendorInvoice_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' ChargementEnCours stays True for the whole build, so setting controls does not mark the
        ' invoice changed. It is cleared just before the wait cursor ends.
        DebutAttente()
        ChargementEnCours = True

        InitStyle(Me)
        If ModeOuverture <> SPM_Core.Module1.ModeOuverture.Creation Then
            ' Only the row labelled Category_VendorInvoice counts. If there is none, ModeOuverture
            ' keeps the value the form was opened with.
            For j As Integer = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(j)("LIBELLE") = "Category_VendorInvoice" Then
                    If DroitsUtilisateur.Tables("CATEGORIES").Rows(j)("MODIFIER") Then
                        ModeOuverture = SPM_Core.Module1.ModeOuverture.Modification
                    Else
                        ModeOuverture = SPM_Core.Module1.ModeOuverture.Consultation
                    End If
                End If
            Next j
        End If
        InitChampsObligatoires()
        InitErrorProvider()
        InitMenuExtender(MenuExtender1)
        AfficheIcones()
        InitFormatDateHeure_DTP_Date()
        ' The vendor box calls FRM_LISTE_VENDOR_Closing with the chosen id.
        TBX_VENDOR.initControl(AddressOf FRM_LISTE_VENDOR_Closing, True, Nothing)

        If ModeOuverture <> SPM_Core.Module1.ModeOuverture.Creation Then
            GetGeneralInfos()
        End If
        InitCombos()
        initTypeFacture()
        MiseEnFormeSpread()
        MiseEnFormeSpreadInvoice()
        AppliqueModeLignes(FPS_INVOICE_Sheet1, ModeOuverture, eCategories.Category_VendorInvoice)

        If ModeOuverture <> SPM_Core.Module1.ModeOuverture.Creation Then
            AfficheGeneralInfos()
            AfficheFrais()
            AffichePaiements()
            updateLink()
        Else
            ' A new invoice defaults to the current date and time.
            DTP_DATE.Value = Now
        End If
        ' Credit-note adjustments are applied after the general data has been shown.
        If m_flagCN Then updateIhmForCN()

        InitMenus()
        InitSplitBar()
        MiseAJourInfosBulle()

        ChargementEnCours = False
        FinAttente(False)
    End Sub

    ''' <summary>
    ''' Waiting for validation can be changed only until validated is ticked, and validated only
    ''' while waiting is ticked. A user tick marks the invoice as changed.
    ''' </summary>
    Private Sub CHB_VALIDATED_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CHB_VALIDATED.CheckedChanged, CHB_WAITINGVALIDATION.CheckedChanged
        ' In consultation mode the enabled states are left as they are. Example: with both boxes
        ' ticked, only validated stays enabled, so validated has to be cleared before waiting can
        ' be.
        If ModeOuverture <> SPM_Core.Module1.ModeOuverture.Consultation Then
            CHB_WAITINGVALIDATION.Enabled = Not CHB_VALIDATED.Checked
            CHB_VALIDATED.Enabled = CHB_WAITINGVALIDATION.Checked
        End If
        If Not ChargementEnCours Then Changement = True
    End Sub
End Class
