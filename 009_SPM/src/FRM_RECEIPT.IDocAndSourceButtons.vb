' Implements the receipt form's document-interface members and the buttons that tie a receipt to
' its source document: repair request, repair order, customer exchange, exchange order and work
' order. Each source button opens the linked document when the receipt already holds its id.
' Otherwise it shows a selection list and, on OK, builds the receipt from the chosen row between
' DebutAttente and FinAttente(False). CreateRFFromWorkOrder clears the grid, appends the work
' order's lines to Reception.Lignes and copies header values from Commande. The grid's context
' menu enables its picture and item entries only for users with view rights on a saved line.
Imports System.Math
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports TalvoVia.RSPO
Imports TalvoVia.RO
Imports TalvoVia.Classes
Imports FileTools
Imports DBTools

Imports TalvoVia.CReceipt
Imports TalvoVia.Const_Documents
Imports TalvoVia.mdlGroup_Invoice

Partial Public Class FRM_RECEIPT
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument, IDoc

#Region "Déclaration des variables"

    'Déclaration des variables

    'Variable pour contenir la réception.
    '=================================================================
    '=================================================================

    'Permet de savoir si on a modifié la page
    'permet d'indiquer si on est en train de charger les infos
    'Permet de savoir si on modifie une réception ou une facture
    'Variable pour contenir la commande

#End Region

    ''' <summary>
    ''' Constant for every instance, so callers can sort open documents by kind without checking the
    ''' receipt's state.
    ''' </summary>
    Public ReadOnly Property DocType() As TalvoVia.CDeleteDoc_Infos.eTypeDocument Implements IDoc.DocType
        Get
            Return TalvoVia.CDeleteDoc_Infos.eTypeDocument.RECEIPT
        End Get
    End Property

#Region "Interface IDOC"

    ''' <summary>
    ''' The request argument is ignored; closing always goes through the private overload.
    ''' </summary>
    Public Sub forceClose(request As CRequestObject) Implements IDoc.forceClose
        forceClose()
    End Sub

    ''' <summary>
    ''' The flag is set before CloseDocument runs, so it is already in place for the whole close
    ''' sequence.
    ''' </summary>
    Private Sub forceClose()
        m_forceClose = True
        CloseDocument()
    End Sub

    ''' <summary>
    ''' Reads and writes Reception.IDReception directly, with no validation, the same field the
    ''' write-only IDReception property sets.
    ''' </summary>
    Public Property Id() As Integer Implements IDoc.Id
        Get
            Return Reception.IDReception
        End Get
        Set(value As Integer)
            Reception.IDReception = value
        End Set
    End Property

    ''' <summary>
    ''' Refresh requests from the document interface are accepted and have no effect.
    ''' </summary>
    Public Overloads Sub refresh(request As CRequestObject) Implements IDoc.refresh

    End Sub

#End Region

    Public WriteOnly Property IDReception() As Integer
        Set(ByVal Value As Integer)
            Reception.IDReception = Value
        End Set
    End Property

    ''' <summary>
    ''' A positive IDRep_CmdClient means the receipt is already linked, so the repair request opens
    ''' instead of a new one being created.
    ''' </summary>
    Private Sub btn_rrq_Click(sender As System.Object, e As System.EventArgs) Handles btn_rrq.Click
        If Reception.IDRep_CmdClient > 0 Then
            CDocMDI.open(Of FRM_RepairReq)(Reception.IDRep_CmdClient)
        Else
            Dim listType As New CListInfos_RRQ(CListInfos_RRQ.eTypeListeRRQ.FromRF)
            Dim frm As New FRM_NewList(listType)

            frm.ModeListe = True
            ' The list data is loaded before the dialog is shown.
            frm.RefreshData(PeldeRex.eModeLoading.Normal)

            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                DebutAttente()

                Dim rowListeCmdClient As TalvoVia.dts_listeCmdClient.TBL_VLIST_CMDCLIENTRow
                ' The list must return a TBL_VLIST_CMDCLIENTRow; CType throws on any other row
                ' type.
                rowListeCmdClient = CType(frm.SelectedRow, TalvoVia.dts_listeCmdClient.TBL_VLIST_CMDCLIENTRow)


                ' The document number and the customer order id of the chosen row are the only
                ' values passed on to build the receipt.
                CreateRF_FromRepReq(rowListeCmdClient.NUMDOC, rowListeCmdClient.IDCMDCLIENT)

                FinAttente(False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the repair request button, keyed on IDREP_CmdFour and building from a
    ''' supplier-order list row.
    ''' </summary>
    Private Sub btn_Ro_Click(sender As System.Object, e As System.EventArgs) Handles btn_Ro.Click
        If (Reception.IDREP_CmdFour > 0) Then
            CDocMDI.open(Of FRM_RepairOrder)(Reception.IDREP_CmdFour)
        Else
            Dim ListTypeRO As CListInfos_RO
            ListTypeRO = New CListInfos_RO
            Dim frm As New FRM_NewList(ListTypeRO)

            frm.ModeListe = True

            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                DebutAttente()

                Dim rowListeCmdFour As TalvoVia.dts_listeCmdFour.TBL_VLIST_CMDFOURRow
                rowListeCmdFour = CType(frm.SelectedRow, TalvoVia.dts_listeCmdFour.TBL_VLIST_CMDFOURRow)

                CreateRF_FromRepOrd(rowListeCmdFour.NUMDOC, rowListeCmdFour.IDCMDFOUR)

                FinAttente(False)
            End If
        End If
    End Sub

    Private Sub TAB_RO_Click(sender As System.Object, e As System.EventArgs) Handles TAB_RO.Click

    End Sub

    ''' <summary>
    ''' The dialog starts from the current link; the receipt changes only when the user confirms and
    ''' the dialog reports a modification.
    ''' </summary>
    Private Sub btn_custSuppliedMaterial_Click(sender As System.Object, e As System.EventArgs) Handles btn_custSuppliedMaterial.Click
        Dim frm As New FRM_Attachment(Module1.GetLocalStr("Receipt_Cust_SuppliedMaterial"), Reception.cust_suppliedMaterial)

        If frm.ShowDialog() = DialogResult.OK Then
            If Not frm.Modified Then
                Exit Sub
            End If

            Reception.cust_suppliedMaterial = frm.Link
            ' Marks the form as modified, so the new link is counted as an unsaved change.
            Me.ModificationEnCours = True
        End If
    End Sub

    ''' <summary>
    ''' Same open-or-create pattern for a customer exchange; the list is switched into its
    ''' to-receive mode before it is shown.
    ''' </summary>
    Private Sub btn_excClient_Click(sender As System.Object, e As System.EventArgs) Handles btn_excClient.Click
        If Reception.IDExc_CmdClient > 0 Then
            CDocMDI.open(Of FRM_ExcClient)(Reception.IDExc_CmdClient)
        Else
            Dim frm As New FRM_DocListe(FRM_DocListe.ETypeNewList.ExchangeClientFlat, FRM_DocListe.EModeListe.Selection)

            frm.setModeExcClientToReceive()

            ' The row stays Nothing unless the dialog returns OK.
            Dim rowListeCmdClient As TalvoVia.DTS_Exc_ListeCmdClient.TBL_VEXC_LISTECMDCLIENTRow = Nothing
            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                DebutAttente()

                rowListeCmdClient = CType(frm.SelectedRow, TalvoVia.DTS_Exc_ListeCmdClient.TBL_VEXC_LISTECMDCLIENTRow)


                CreateRF_FromExcClient(rowListeCmdClient.NUMDOC, rowListeCmdClient.IDCMDCLIENT)

                FinAttente(False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles btn_EO despite its name: opens the linked exchange order, or builds the receipt from
    ''' a selected one.
    ''' </summary>
    Private Sub Button1_Click_1(sender As System.Object, e As System.EventArgs) Handles btn_EO.Click
        If Reception.IDExc_CmdFour > 0 Then
            CDocMDI.open(Of FRM_ExcFour)(Reception.IDExc_CmdFour)
        Else
            Dim frm As New FRM_DocListe(FRM_DocListe.ETypeNewList.EO, FRM_DocListe.EModeListe.Selection)

            frm.setModeEOToReceive()

            Dim rowListeCmdFour As TalvoVia.DTS_Exc_ListeCmdFour.TBL_VEXC_LISTECMDFOURRow = Nothing
            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                DebutAttente()

                rowListeCmdFour = CType(frm.SelectedRow, TalvoVia.DTS_Exc_ListeCmdFour.TBL_VEXC_LISTECMDFOURRow)

                CreateRF_FromExcOrd(rowListeCmdFour.NUMDOC, rowListeCmdFour.IDCMDFOUR)

                FinAttente(False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' A nbKit of 0 means the count is not known yet, so the user is asked for it before any lines
    ''' are fetched.
    ''' </summary>
    Public Sub CreateRFFromWorkOrder(ByVal nbKit As Integer, ByVal numero As String, ByVal idWO As Integer, Optional ByVal kits As TalvoVia.KIT.CKITMaking_KITList = Nothing)
        If nbKit = 0 Then

            ' The wait state ends while the modal count dialog is open; it resumes only after a
            ' count is accepted, so Cancel leaves it ended.
            FinAttente(True)

            Dim frmNbKitToCreate As New frm_NbKitToCreateInDN(idWO, frm_NbKitToCreateInDN.eType.RF)
            ' A failed init means not even one full kit is in the workshop, so a message is shown
            ' and nothing is built.
            If frmNbKitToCreate.init() Then
                If frmNbKitToCreate.ShowDialog = Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                Else
                    nbKit = CInt(frmNbKitToCreate.NbKit)
                    DebutAttente()
                End If

            Else
                Dim message As String
                message = "There is not enough parts to make one kit." & vbCrLf & vbCrLf
                message += "At least all parts of one kit must be in workshop to enable the creation of a '@ From kit workshop' receipt."
                MessageBox.Show(message, "Receipt", MessageBoxButtons.OK, MessageBoxIcon.Information)

                FinAttente(False)
                Exit Sub
            End If
        End If

        ' Stays True for the whole load and is reset only after the Try block, so a caught error
        ' still clears it.
        ChargementEnCours = True

        Call setRFType(ReceiptType.WorkOrder, True)

        'Récuparation du numéro et du numéro du Work Order
        tbx_WorkOrder.Text = numero
        Reception.IDKit_WorkOrder = idWO

        ' Non-group lines are deleted one by one through SupprimerLigneReception, then RowCount =
        ' 0 empties the grid before the new lines are drawn.
        Try
            If Not (Reception.Lignes Is Nothing) Then
                For i As Integer = 0 To Me.FPS_RECEIPT_Sheet1.RowCount - 1
                    If Not LigneGroupe(i, FPS_RECEIPT_Sheet1) Then
                        SupprimerLigneReception(FPS_RECEIPT_Sheet1, i)
                    End If
                Next i
            End If

            FPS_RECEIPT_Sheet1.RowCount = 0

            Call InitConstantes()

            'récupération des lignes à passer en réception
            Dim lignes() As TalvoVia.CLigneReceipt = webReceipt.getInfosLigneFromWorkOrder(nbKit, Me.Reception.IDKit_WorkOrder, "RECEIPT_PN", User.IDUser, kits)
            ' New lines are appended after existing ones. Example: 3 lines held (upper bound 2)
            ' give index 3; 2 fetched lines (upper bound 1) resize to 4, slots 0..4, and CopyTo
            ' fills 3 and 4.
            If Not (lignes Is Nothing) Then

                Dim index As Integer
                If Reception.Lignes Is Nothing Then
                    index = 0
                Else
                    index = Reception.Lignes.GetUpperBound(0) + 1
                End If
                'Agrandissement du tableau des lignes de la réception
                ReDim Preserve Me.Reception.Lignes(index + lignes.GetUpperBound(0))

                lignes.CopyTo(Reception.Lignes, index)

                lignes = Nothing
                ' Redraws the grid from Reception.Lignes after the append.
                AfficheLignes(True, 0, Nothing)
            End If

            '------------------------------------------------
            'Récupération des infos du WorkOrder à renseigner
            '------------------------------------------------
            Call GetWorkOrderInfos()

            ' These header values are read from Commande after GetWorkOrderInfos: forwarder,
            ' teardown report as supplied-material link, priority and site.
            Reception.IDTransitaire = Commande.idTransitaire
            CBX_FORWARDAGENT.SelectedValue = Reception.IDTransitaire

            Reception.cust_suppliedMaterial = Commande.tearDownReport

            Reception.IDCriticite = Commande.IDCriticite
            ' A priority of 0 is treated as unset, and the combo is left as it was.
            If Reception.IDCriticite <> 0 Then
                ' Each item is selected in turn until its value matches. If none matches, the
                ' selection is cleared.
                For Each o In CBX_PRIORITYLEVEL.Items
                    CBX_PRIORITYLEVEL.SelectedItem = o
                    If CBX_PRIORITYLEVEL.SelectedValue = Reception.IDCriticite Then
                        Exit For
                    End If
                Next
                If CBX_PRIORITYLEVEL.SelectedValue <> Reception.IDCriticite Then CBX_PRIORITYLEVEL.SelectedIndex = -1
            End If

            '22/08/2006
            'Modification pour ajouter id site
            Reception.IDSite = CInt(Commande.IDSite)
            ' A site of 0 is treated as unset, and the site combo is left untouched.
            If Reception.IDSite <> 0 Then
                ' The site is matched the same way as the priority. The selection is cleared
                ' when nothing matches.
                For Each o In CBX_SITE.Items
                    CBX_SITE.SelectedItem = o
                    If CBX_SITE.SelectedValue = Reception.IDSite Then
                        Exit For
                    End If
                Next
                If CBX_SITE.SelectedValue <> Reception.IDSite Then CBX_SITE.SelectedIndex = -1
            End If

            ' Runs after the new lines are loaded, so the add menu reflects the rebuilt receipt.
            Call UpdateMenuContextAdd()


        Catch ex As Exception
            ' Errors are shown with message and stack trace and not rethrown, so the flag reset
            ' and change marking below still run.
            Dim frmErr As New FRM_Erreur(ressource.GetString("Error_GettingReceiptInfo"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Receipt"), FRM_Erreur.MessageErreurIcone.Error)
            frmErr.ShowDialog()
            frmErr.Dispose()
        End Try

        ChargementEnCours = False

        ' Set even when loading failed, so the form is marked as changed either way.
        Me.Changement = True

    End Sub

    ''' <summary>
    ''' Same open-or-create pattern for work orders.
    ''' </summary>
    Private Sub btn_WorkOrder_Click(sender As System.Object, e As System.EventArgs) Handles btn_WorkOrder.Click
        If Reception.IDKit_WorkOrder > 0 Then
            CDocMDI.open(Of Frm_WorkOrder)(Reception.IDKit_WorkOrder)
        Else
            Dim frm As New FRM_DocListe(FRM_DocListe.ETypeNewList.WO, FRM_DocListe.EModeListe.Selection)

            frm.setModeWOFromReceipt()

            Dim rowListeWO As TalvoVia.DTS_KIT_LISTEWORKORDER.TBL_VKIT_LISTEWORow = Nothing
            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                DebutAttente()

                rowListeWO = CType(frm.SelectedRow, TalvoVia.DTS_KIT_LISTEWORKORDER.TBL_VKIT_LISTEWORow)

                ' Passing 0 makes CreateRFFromWorkOrder ask for the kit count, and it may end and
                ' restart the wait state begun just above.
                CreateRFFromWorkOrder(0, rowListeWO.NUMDOC, rowListeWO.IDWO)

                FinAttente(False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The line id and part-number id come from columns of the active grid row.
    ''' </summary>
    Private Sub ctx_pictures_Click(sender As System.Object, e As System.EventArgs) Handles ctx_pictures.Click
        Dim id_ligne As Integer = CInt(FPS_RECEIPT_Sheet1.Cells(FPS_RECEIPT_Sheet1.ActiveRowIndex, Constantes.FPS_COL_RECEIPT_IDLIGNE).Value)
        Dim id_pn As Integer = CInt(FPS_RECEIPT_Sheet1.Cells(FPS_RECEIPT_Sheet1.ActiveRowIndex, Constantes.FPS_COL_RECEIPT_IDPN).Value)
        Dim frmPictures As frm_PicturesManager = New frm_PicturesManager(id_ligne, id_pn, False)
        frmPictures.ShowDialog()
        frmPictures.Dispose()
    End Sub

    ''' <summary>
    ''' Both entries need the picture view right in the part-number category and an active row whose
    ''' line id is above 0. Any exception while reading the cell disables them.
    ''' </summary>
    Private Sub CTXMNU_RECEIPT_Popup(sender As System.Object, e As System.EventArgs) Handles CTXMNU_RECEIPT.Popup
        Dim r As New Module_UserRights.CUserRights(Module_UserRights.eCategories.Category_PN, Module_UserRights.eRights.Right_Pictures)
        If Not r.R_View Then
            ctx_pictures.Enabled = False

            ctx_item.Enabled = False

            Exit Sub
        End If

        Try
            Dim id_ligne As Integer = CInt(FPS_RECEIPT_Sheet1.Cells(FPS_RECEIPT_Sheet1.ActiveRowIndex, Constantes.FPS_COL_RECEIPT_IDLIGNE).Value)
            If id_ligne <= 0 Then
                ctx_pictures.Enabled = False

                ctx_item.Enabled = False
                Exit Sub
            End If
            ctx_pictures.Enabled = True

            ctx_item.Enabled = True

        Catch ex As Exception
            ctx_pictures.Enabled = False

            ctx_item.Enabled = False
        End Try
    End Sub

    Private Sub ctx_item_Click(sender As System.Object, e As System.EventArgs) Handles ctx_item.Click
        Dim columnIndex As Object = FPS_RECEIPT_Sheet1.Cells(FPS_RECEIPT_Sheet1.ActiveRowIndex, Constantes.FPS_COL_RECEIPT_INDEX).Value
        Dim j As Integer = FPS_RECEIPT_Sheet1.ActiveRowIndex
        If columnIndex = Nothing Then columnIndex = -1
        Do While columnIndex < 0
            If FPS_RECEIPT_Sheet1.Cells(j, Constantes.FPS_COL_RECEIPT_INDEX).Value Is Nothing Then
                columnIndex = j
            Else
                columnIndex = FPS_RECEIPT_Sheet1.Cells(j, Constantes.FPS_COL_RECEIPT_INDEX).Value
            End If
            j += 1
        Loop

        ' The item form gets the line's IDLigne and opens non-modally as a child of m_MDI.
        Dim id_ligne As Integer = Reception.Lignes(CInt(columnIndex)).IDLigne
        Dim item As frm_Item = New frm_Item(id_ligne)
        item.MdiParent = m_MDI
        item.Show()
    End Sub
End Class
