' Partial form class that plugs a delivery document into the MDI shell. It opens the document by
' id, answers the shell's print, save and close requests, and links the delivery to receipts,
' repair orders, repair requisitions, flat exchanges, work orders and packing lists. The shipping
' check-box handlers keep dates, mutual enabling and the AWB text in step, and mark edits through
' SetFlagChangement, which also decides whether BTN_CREATERF is usable. The shared
' ChargementEnCours flag silences these handlers while the form is filled by code, so loaders such
' as CreateDNFromWorkOrder set it first and clear it at the end. Changement, the dirty flag, gates
' both the save prompt and the receipt button.
Imports System.Text
Imports SPM_Core.Module1
Imports TalvoVia.CReceipt
Imports System.Data
Imports TalvoVia.DTS_KIT_LISTEWORKORDER
Imports System.Drawing
Imports TalvoVia.CPackingList
Imports TalvoVia.DTS_rep_ListeRepairReq

Partial Public Class FRM_DELIVERY
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument
    Implements IDoc

#Region "Panier"

    ''' <summary>
    ''' Puts the line and package states back from their saved copies. Each array is cloned, so
    ''' replacing entries in EtatsLignes or EtatsColis later leaves the saved copy intact. A null
    ''' saved copy leaves the current array as it is.
    ''' </summary>
    Private Sub RestaurationEtats()
        If EtatsLignesSave IsNot Nothing Then
            EtatsLignes = CType(EtatsLignesSave.Clone, Etat())
        End If
        If EtatsColisSave IsNot Nothing Then
            EtatsColis = CType(EtatsColisSave.Clone, Etat())
        End If
    End Sub

    Private Sub RestaurationIndex()
        ' Writes the stored indexes back into each grid row, with row i taking IndexLigne(i) or
        ' IndexColis(i). Both arrays must hold at least as many entries as their grid has rows.
        For i As Integer = 0 To FPS_DELIVERY_Sheet1.RowCount - 1
            FPS_DELIVERY_Sheet1.Cells(i, SAVE_FPS_COL_DELIVERY_INDEX).Value = IndexLigne(i)
        Next
        For i As Integer = 0 To FPS_PACKAGES_Sheet1.RowCount - 1
            FPS_PACKAGES_Sheet1.Cells(i, Constantes.FPS_COL_DELIVERY_PACKAGE_INDEX).Value = IndexColis(i)
        Next
    End Sub

    ''' <summary>
    ''' Stockage des valeurs constantes atteignables par code depuis le designer.
    ''' </summary>
    Private Sub InitConstantes()
        ' Each SAVE_ field mirrors the Constantes column with the same suffix, and the rest of the
        ' form reads the delivery grid through these fields.
        SAVE_FPS_COL_DELIVERY_INDEX = Constantes.FPS_COL_DELIVERY_INDEX
        SAVE_FPS_COL_DELIVERY_IDLIGNE = Constantes.FPS_COL_DELIVERY_IDLIGNE
        SAVE_FPS_COL_DELIVERY_IDPN = Constantes.FPS_COL_DELIVERY_IDPN
        SAVE_FPS_COL_DELIVERY_RANGPARENT = Constantes.FPS_COL_DELIVERY_RANGPARENT
        SAVE_FPS_COL_DELIVERY_SELECTION = Constantes.FPS_COL_DELIVERY_SELECTION
        SAVE_FPS_COL_DELIVERY_PN = Constantes.FPS_COL_DELIVERY_PN
        SAVE_FPS_COL_DELIVERY_DESCRIPTION = Constantes.FPS_COL_DELIVERY_DESCRIPTION
        SAVE_FPS_COL_DELIVERY_CHARACTERISTIC = Constantes.FPS_COL_DELIVERY_CHARACTERISTIC
        SAVE_FPS_COL_DELIVERY_ORDEREDCOND = Constantes.FPS_COL_DELIVERY_ORDEREDCOND
        SAVE_FPS_COL_DELIVERY_ORDEREDQTY = Constantes.FPS_COL_DELIVERY_ORDEREDQTY
        SAVE_FPS_COL_DELIVERY_ORDEREDUOM = Constantes.FPS_COL_DELIVERY_ORDEREDUOM
        SAVE_FPS_COL_DELIVERY_REMAININGQTY = Constantes.FPS_COL_DELIVERY_REMAININGQTY
        SAVE_FPS_COL_DELIVERY_DELIVEREDQTY = Constantes.FPS_COL_DELIVERY_DELIVEREDQTY
        SAVE_FPS_COL_DELIVERY_DELIVEREDUOM = Constantes.FPS_COL_DELIVERY_DELIVEREDUOM
        SAVE_FPS_COL_DELIVERY_DELIVEREDCOND = Constantes.FPS_COL_DELIVERY_DELIVEREDCOND
        SAVE_FPS_COL_DELIVERY_SN = Constantes.FPS_COL_DELIVERY_SN
        SAVE_FPS_COL_DELIVERY_BN = Constantes.FPS_COL_DELIVERY_BN
        SAVE_FPS_COL_DELIVERY_IN = Constantes.FPS_COL_DELIVERY_IN
        SAVE_FPS_COL_DELIVERY_MANUFDATE = Constantes.FPS_COL_DELIVERY_MANUFDATE
        SAVE_FPS_COL_DELIVERY_CUREDATE = Constantes.FPS_COL_DELIVERY_CUREDATE
        SAVE_FPS_COL_DELIVERY_EXPDATE = Constantes.FPS_COL_DELIVERY_EXPDATE
        SAVE_FPS_COL_DELIVERY_UNITPRICE = Constantes.FPS_COL_DELIVERY_UNITPRICE
        SAVE_FPS_COL_DELIVERY_CURRENCY = Constantes.FPS_COL_DELIVERY_CURRENCY
        SAVE_FPS_COL_DELIVERY_CERTIFICATION = Constantes.FPS_COL_DELIVERY_CERTIFICATION
        SAVE_FPS_COL_DELIVERY_CERTIFICATION_BUTTON = Constantes.FPS_COL_DELIVERY_CERTIFICATION_BUTTON
        SAVE_FPS_COL_DELIVERY_STORE = Constantes.FPS_COL_DELIVERY_STORE
        SAVE_FPS_COL_DELIVERY_LOCATION = Constantes.FPS_COL_DELIVERY_LOCATION
        SAVE_FPS_COL_DELIVERY_DISCREPANCY = Constantes.FPS_COL_DELIVERY_DISCREPANCY
        SAVE_FPS_COL_DELIVERY_DISCREPANCY_BUTTON = Constantes.FPS_COL_DELIVERY_DISCREPANCY_BUTTON
        ' The characteristic column count restarts at zero on every call, including the reload
        ' done by CreateDNFromWorkOrder after it empties the grid.
        FPS_COL_DELIVERY_NBCHARACTERISTIC = 0
    End Sub

#End Region
#Region "IDoc"

    ''' <summary>
    ''' Sets the id in Expedition before the form is shown as an MDI child, then runs the instance
    ''' open, which therefore already sees the id.
    ''' </summary>
    Public Shared Sub open(ByVal idDoc As Integer)
        Dim frm As New FRM_DELIVERY()
        frm.IDExpedition = idDoc
        frm.MdiParent = m_MDI
        frm.Show()
        frm.open()
    End Sub

    ''' <summary>
    ''' Exposes ModeOuverture as a plain integer for other windows. eMode members carry the same
    ''' numbers, so eMode.Creation and eMode.CreateReqFromWorkOrder both arrive here as Creation.
    ''' </summary>
    Public Property Mode() As Integer
        Get
            Return CInt(ModeOuverture)
        End Get
        Set(ByVal value As Integer)
            ModeOuverture = CType(value, SPM_Core.Module1.ModeOuverture)
        End Set
    End Property

    ''' <summary>
    ''' Only stores the id in Expedition; no data is loaded by this setter.
    ''' </summary>
    Public WriteOnly Property IDExpedition() As Integer
        Set(ByVal value As Integer)
            Expedition.IDExpedition = value
        End Set
    End Property

    ''' <summary>
    ''' Stores the calling form in FenParent and leaves MdiParent untouched.
    ''' </summary>
    Public WriteOnly Property FenetreParent() As System.Windows.Forms.Form
        Set(ByVal value As System.Windows.Forms.Form)
            FenParent = value
        End Set
    End Property

#End Region
#Region "Context Menu"

    ''' <summary>
    ''' Copies the PN of the selected rows to the clipboard, one per line. With several selection
    ''' ranges, rows come out in range order. Nothing is copied when no row qualifies.
    ''' </summary>
    Private Sub CTXMNU_DELIVERY_PNCOPY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_DELIVERY_PNCOPY.Click
        Dim plPnCopy As String = ""
        For i As Integer = 0 To FPS_DELIVERY.ActiveSheet.GetSelections.Length - 1
            Dim startIdx As Integer = FPS_DELIVERY.ActiveSheet.GetSelection(i).Row
            Dim endIdx As Integer = FPS_DELIVERY.ActiveSheet.GetSelection(i).Row + FPS_DELIVERY.ActiveSheet.GetSelection(i).RowCount - 1
            For ll As Integer = startIdx To endIdx
                Dim isLigneGroupe As Boolean = LigneGroupe(ll, FPS_DELIVERY.ActiveSheet)
                ' Reduces to: a group row, or a row that LigneSplit does not flag, so split rows
                ' are left out.
                If isLigneGroupe OrElse (Not isLigneGroupe And Not LigneSplit(ll, FPS_DELIVERY.ActiveSheet)) Then
                    Dim ligne As String = CStr(FPS_DELIVERY.ActiveSheet.Cells(ll, SAVE_FPS_COL_DELIVERY_PN).Value)
                    ' Only leading spaces are removed; trailing ones are kept.
                    ligne = ligne.TrimStart(" "c)
                    If plPnCopy <> "" Then
                        plPnCopy = plPnCopy & vbCrLf
                    End If
                    plPnCopy = plPnCopy & ligne
                End If
            Next
        Next
        ' The True argument keeps the text on the clipboard after the application exits.
        If plPnCopy <> "" Then Clipboard.SetDataObject(plPnCopy, True)
    End Sub

    ''' <summary>
    ''' Derives the shipping panel from the three check boxes: each date picker shows only while its
    ''' box is checked. When UpdateAWBtext is set, the AWB text is rebuilt and hand-delivered wins
    ''' over collected. Example: collected checked with shipped unchecked gives the waiting-details
    ''' text, while collected and shipped both checked clear the text.
    ''' </summary>
    Private Sub Update_CheckBoxState_DateVisibility_AWBState(ByVal UpdateAWBtext As Boolean)
        DTP_SHIPPED.Visible = CHB_SHIPPED.CheckState = CheckState.Checked
        DTP_COLLECTEDBYFA.Visible = CHB_COLLECTEDBYFA.CheckState = CheckState.Checked
        DTP_HANDDELIVERED.Visible = CHB_HANDDELIVERED.CheckState = CheckState.Checked

        ' In read-only mode the enabling below is skipped, so only visibility and text change.
        If ModeOuverture <> SPM_Core.Module1.ModeOuverture.ReadOnly Then
            ' AWB is editable only while shipped is checked. Collected is locked by shipped or
            ' hand-delivered, hand-delivered is locked by shipped or collected, and shipped is
            ' locked by hand-delivered.
            TBX_AWB.Enabled = CHB_SHIPPED.CheckState = CheckState.Checked

            If CHB_SHIPPED.CheckState = CheckState.Checked OrElse CHB_HANDDELIVERED.CheckState = CheckState.Checked Then
                CHB_COLLECTEDBYFA.Enabled = False
            Else
                CHB_COLLECTEDBYFA.Enabled = True
            End If

            If CHB_SHIPPED.CheckState = CheckState.Checked OrElse CHB_COLLECTEDBYFA.CheckState = CheckState.Checked Then
                CHB_HANDDELIVERED.Enabled = False
            Else
                CHB_HANDDELIVERED.Enabled = True
            End If

            ' Shipped stays enabled while collected is checked, so both can be set together; the
            ' AWB text below covers that case.
            CHB_SHIPPED.Enabled = Not CHB_HANDDELIVERED.CheckState = CheckState.Checked
        End If

        If UpdateAWBtext Then
            If CHB_HANDDELIVERED.CheckState = CheckState.Checked Then
                TBX_AWB.Text = Module1.ressource.GetString("AWBstatut_HandDelivered")

            ElseIf CHB_COLLECTEDBYFA.CheckState = CheckState.Checked _
                    AndAlso CHB_SHIPPED.CheckState <> CheckState.Checked Then
                TBX_AWB.Text = Module1.ressource.GetString("AWBstatut_WaitingDetails")
            Else
                TBX_AWB.Text = ""
            End If
        End If

        ' Every call marks the document changed, unless a load is in progress.
        SetFlagChangement(True)

    End Sub

#End Region
#Region "Validate"

    ''' <summary>
    ''' Sets the dirty flag and refreshes the receipt button. It does nothing while
    ''' ChargementEnCours is set, so filling the form by code never counts as an edit.
    ''' </summary>
    Private Sub SetFlagChangement(ByVal flagChangement As Boolean)
        If Not ChargementEnCours Then
            Me.Changement = flagChangement
            UpdateBtnCreateNewRF()
        End If
    End Sub

    ''' <summary>
    ''' A new receipt is possible only when m_flagIntersite is set and nothing is unsaved. Example:
    ''' after any edit the button greys out until Changement goes back to False.
    ''' </summary>
    Private Sub UpdateBtnCreateNewRF()
        If Changement = False AndAlso Expedition.m_flagIntersite Then
            BTN_CREATERF.Enabled = True
        Else
            BTN_CREATERF.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Stamps the current time when the box becomes checked, then refreshes the panel and the AWB
    ''' text, then ticks ready-to-ship. Unchecking leaves ready-to-ship as it is.
    ''' </summary>
    Private Sub CHB_SHIPPED_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CHB_SHIPPED.CheckedChanged
        If Not ChargementEnCours Then
            If CHB_SHIPPED.CheckState = CheckState.Checked Then DTP_SHIPPED.Value = Date.Now

            Update_CheckBoxState_DateVisibility_AWBState(True)
            If CHB_SHIPPED.Checked Then updateReadyToShip()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the shipped box, applied to hand-delivered.
    ''' </summary>
    Private Sub CHB_HANDDELIVERED_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CHB_HANDDELIVERED.CheckedChanged
        If Not ChargementEnCours Then
            If CHB_HANDDELIVERED.CheckState = CheckState.Checked Then DTP_HANDDELIVERED.Value = Date.Now

            Update_CheckBoxState_DateVisibility_AWBState(True)
            If CHB_HANDDELIVERED.Checked Then updateReadyToShip()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the shipped box, applied to collected.
    ''' </summary>
    Private Sub CHB_COLLECTEDBYFA_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CHB_COLLECTEDBYFA.CheckedChanged
        If Not ChargementEnCours Then
            If CHB_COLLECTEDBYFA.CheckState = CheckState.Checked Then DTP_COLLECTEDBYFA.Value = Date.Now

            Update_CheckBoxState_DateVisibility_AWBState(True)
            If CHB_COLLECTEDBYFA.Checked Then updateReadyToShip()
        End If
    End Sub

    ''' <summary>
    ''' Swallows typed double quotes, so none reach the comment by keyboard. Pasted text is not
    ''' filtered by this handler.
    ''' </summary>
    Private Sub RTB_COMMENT_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles RTB_COMMENT.KeyPress
        If e.KeyChar = """" Then
            e.Handled = True
        End If
    End Sub

#End Region
#Region "I_Document"

    ''' <summary>
    ''' Fixed answers to the shell: printing is allowed, but cancel and refresh are not offered.
    ''' </summary>
    Public ReadOnly Property CanBeCancel() As Object
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property CanBePrint() As Object Implements I_MdiDocument.CanBePrint
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property CanBeRefresh() As Object Implements I_MdiDocument.CanBeRefresh
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Empty, matching CanBeCancel returning False.
    ''' </summary>
    Public Sub CancelDocument() Implements I_MdiDocument.CancelDocument

    End Sub

    Public ReadOnly Property MenuEnable() As Object Implements I_MdiDocument.MenuEnable
        Get
            Return True
        End Get
    End Property

    Public Sub PrintDocument() Implements I_MdiDocument.PrintDocument
        ' Reuses the print click handler, passing Nothing for both sender and event args.
        PCT_PRINT_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Empty, matching CanBeRefresh returning False.
    ''' </summary>
    Public Sub RefreshDocument() Implements I_MdiDocument.RefreshDocument

    End Sub

    Public Sub SaveDocument() Implements I_MdiDocument.SaveDocument
        ' Returns silently when nothing changed. Otherwise it asks first and saves only on Yes.
        If Changement Then
            If (MessageBox.Show(Module1.ressource.GetString("Question_Save"), Module1.ressource.GetString("Title_Delivery"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes) Then
                EnregistreDelivery(True)
            End If
        End If
    End Sub

    Public Sub CloseDocument() Implements I_MdiDocument.CloseDocument
        Close()
    End Sub

#End Region
#Region "Receipt linked with this Delivery"

    ''' <summary>
    ''' Creates a receipt from this delivery when GetQteARecevoirIntersite returns a positive
    ''' quantity, and warns otherwise. A Standard delivery first needs the info dialog confirmed,
    ''' and cancelling it aborts. Other delivery types pass infos as Nothing.
    ''' </summary>
    Private Sub BTN_CREATERF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_CREATERF.Click

        'verifie s'il reste une qte a recevoir
        If webDelivery.GetQteARecevoirIntersite(Expedition.IDExpedition) > 0 Then

            Dim infos As CRFFromDNManualInfos = Nothing

            'ouvre la fenetre de saisie d'info RF
            If m_dnType = DeliveryType.Standard Then
                Dim frm As New frm_infosFromDNManual()
                If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    infos = frm.getInfos()
                Else
                    Return
                End If
            End If

            'creation receipt
            Dim frmReceipt As Form = Me
            FRM_RECEIPT.CreateNewFormFromDN(frmReceipt, Expedition.IDExpedition, infos)

        Else
            MessageBox.Show(Module1.GetLocalStr("Message_QtyToReceive=0"), "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
        End If

    End Sub

#End Region
#Region "Delivery linked with this Receipt"

    ''' <summary>
    ''' Any edit of the TBX_COCENCLOSED text marks the document changed.
    ''' </summary>
    Private Sub TBX_COCENCLOSED_TextChanged(sender As System.Object, e As System.EventArgs) Handles TBX_COCENCLOSED.TextChanged
        SetFlagChangement(True)
    End Sub

    ''' <summary>
    ''' Opens traceability for the active row. Example: the active row 4 has no value in that
    ''' column, row 4 holds delivery index -1 and row 5 holds 2, so the scan stops at 2, which then
    ''' indexes Expedition.Lignes.
    ''' </summary>
    Private Sub CTXMNU_DELIVERY_VIEW_RF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_DELIVERY_VIEW_RF.Click

        'recupere la ligne de delivery seletionnée
        Dim idligne As Object = Me.FPS_DELIVERY_Sheet1.Cells(Me.FPS_DELIVERY_Sheet1.ActiveRowIndex, Constantes.FPS_COL_RECEIPT_INDEX).Value
        ' The row id comes from the receipt index column. When that is empty, rows are scanned
        ' downward from the active row, taking the delivery index, or the row number where that
        ' index is empty, until a value of zero or more is found.
        Dim rangligne As Integer = Me.FPS_DELIVERY_Sheet1.ActiveRowIndex

        If idligne = Nothing Then
            idligne = -1
        End If

        'recupere le premier index de ligne de la ligne trou
        Do While idligne < 0
            If Me.FPS_DELIVERY_Sheet1.Cells(rangligne, Constantes.FPS_COL_DELIVERY_INDEX).Value Is Nothing Then
                idligne = rangligne
            Else
                idligne = Me.FPS_DELIVERY_Sheet1.Cells(rangligne, Constantes.FPS_COL_DELIVERY_INDEX).Value
            End If
            rangligne += 1
        Loop

        'recupere id ligne dans DN
        Dim iLigneEnt As Integer = Me.Expedition.Lignes(CInt(idligne)).IDLigneEntree

        'recupere les infos
        Dim pn As String = Me.Expedition.Lignes(CInt(idligne)).PN
        ' Takes the label of the UoM whose id equals the line's shipping UoM. At least one match
        ' in DonneesStandard.Uoms is expected, since element (0) is read directly.
        Dim uom As String = CType(DonneesStandard.Uoms.Select("id = " & Me.Expedition.Lignes(CInt(idligne)).IDUOMExpedition)(0)("libelle"), String)

        Dim frm As New frm_traca_new_RF(frm_traca_new_RF.typeTraceability.DN, Expedition.Lignes(CInt(idligne)).IDLigne, pn, Me.TBX_DELIVERY_NOTE.Text, Me.DTP_DATE.Value, Expedition.Lignes(CInt(idligne)).QteExpediee, uom, Expedition.Lignes(CInt(idligne)).SN, Expedition.Lignes(CInt(idligne)).BN)

        ' Shown as a non-modal MDI child, so the delivery form stays usable.
        frm.MdiParent = m_MDI
        frm.Show()
    End Sub

#End Region
#Region "Liens vers les documents FA"

    Private Sub btn_ro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ro.Click

        ' With a linked repair order, this opens it. Otherwise the user picks one from a list and
        ' the delivery is built from it between DebutAttente and FinAttente.
        If Expedition.m_idRep_CmdFour > 0 Then
            CDocMDI.open(Of SPM.FRM_RepairOrder)(Expedition.m_idRep_CmdFour)

        Else

            Dim cListInfos_RO As New CListInfos_RO
            Dim frmNewList As New FRM_NewList(cListInfos_RO)
            frmNewList.ModeListe = True

            If frmNewList.ShowDialog() = Windows.Forms.DialogResult.OK Then

                DebutAttente()

                Dim rowRep As TalvoVia.dts_listeCmdFour.TBL_VLIST_CMDFOURRow = DirectCast(frmNewList.SelectedRow, TalvoVia.dts_listeCmdFour.TBL_VLIST_CMDFOURRow)
                CreateDNFromRepairOrder(rowRep.NUMDOC, rowRep.IDCMDFOUR)

                FinAttente(False)
            End If
        End If

    End Sub

    Private Sub btn_repairReq_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_repairReq.Click
        ' Same pattern as btn_ro, for the linked repair requisition.
        If Expedition.m_idRep_CmdClient > 0 Then
            CDocMDI.open(Of SPM.FRM_RepairReq)(Expedition.m_idRep_CmdClient)

        Else
            Dim cListInfos_RRQ As New CListInfos_RRQ()
            Dim frmNewList As New FRM_NewList(cListInfos_RRQ)
            frmNewList.ModeListe = True

            If frmNewList.ShowDialog() = Windows.Forms.DialogResult.OK Then

                DebutAttente()

                Dim rowRep As TBL_REP_CMDCLIENTRow = DirectCast(frmNewList.SelectedRow, TBL_REP_CMDCLIENTRow)
                CreateDNFromRepairRequisition(rowRep.NUMDOC, rowRep.IDCMDCLIENT)

                FinAttente(False)
            End If
        End If
    End Sub

    Private Sub btn_exc_flat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_exc_flat.Click
        ' Same pattern, for flat exchanges. The picker is FRM_DocListe in selection mode, narrowed
        ' by setModeExcClientToDeliver, rather than FRM_NewList.
        If Expedition.m_idExc_CmdClient > 0 Then
            CDocMDI.open(Of FRM_ExcClient)(Expedition.m_idExc_CmdClient)

        Else

            Dim frmNewList As New FRM_DocListe(FRM_DocListe.ETypeNewList.ExchangeClientCost, FRM_DocListe.EModeListe.Selection)
            frmNewList.setModeExcClientToDeliver()
            Dim rowExc As TalvoVia.DTS_Exc_ListeCmdClient.TBL_VEXC_LISTECMDCLIENTRow = Nothing

            If frmNewList.ShowDialog() = Windows.Forms.DialogResult.OK Then

                DebutAttente()

                rowExc = DirectCast(frmNewList.SelectedRow, TalvoVia.DTS_Exc_ListeCmdClient.TBL_VEXC_LISTECMDCLIENTRow)
                CreateDNFromFlatExc(rowExc.NUMDOC, rowExc.IDCMDCLIENT)

                FinAttente(False)
            End If
        End If
    End Sub

    Public ReadOnly Property DocType() As TalvoVia.CDeleteDoc_Infos.eTypeDocument Implements IDoc.DocType
        Get
            Return TalvoVia.CDeleteDoc_Infos.eTypeDocument.DN
        End Get
    End Property

    Public Sub forceClose(ByVal request As CRequestObject) Implements IDoc.forceClose
        ' A close from the shell ignores the request object and goes through the private
        ' forceClose.
        forceClose()
    End Sub

    Private Sub forceClose()
        ' m_forceClose is set before CloseDocument, so it is already True when the form's closing
        ' events run.
        m_forceClose = True
        CloseDocument()
    End Sub

    ''' <summary>
    ''' Reads and writes the same Expedition.IDExpedition that the write-only IDExpedition sets.
    ''' </summary>
    Public Property Id() As Integer Implements IDoc.Id
        Get
            Return Expedition.IDExpedition
        End Get
        Set(ByVal value As Integer)
            Expedition.IDExpedition = value
        End Set
    End Property

    Public Overloads Sub refresh(ByVal request As CRequestObject) Implements IDoc.refresh

    End Sub

    ''' <summary>
    ''' Fills this delivery from a work order. With nbKit 0 the kit count is asked first. If the kit
    ''' dialog cannot init, the user is told and the form force-closes. On cancel the form
    ''' force-closes, or, with closeIfCancelled False, the work-order box is flagged and its tab
    ''' selected. It then clears the grid, appends the lines returned for nbKit kits, and copies
    ''' forwarder, priority and site from the order.
    ''' </summary>
    Public Sub CreateDNFromWorkOrder(ByVal nbKit As Decimal, ByVal numero As String, ByVal idkit_workorder As Integer, Optional ByVal closeIfCancelled As Boolean = True) 'IV2.0hotfix7 RM#13136

        If nbKit = 0 Then
            ' FinAttente runs before the modal kit dialog, and DebutAttente resumes once a count
            ' is chosen.
            FinAttente(True)
            Dim InfoKit As New frm_NbKitToCreateInDN(idkit_workorder, frm_NbKitToCreateInDN.eType.DN)
            If InfoKit.init Then
                If InfoKit.ShowDialog = Windows.Forms.DialogResult.Cancel Then
                    If closeIfCancelled Then 'IV2.0hotfix7 RM#13136
                        Me.forceClose()
                        Return
                    Else
                        Me.ErrorProvider.SetError(Me.tbx_WorkOrder, "Please select a Work order")
                        Me.TAB_MAIN.SelectedTab = Me.TAB_WORKORDER
                        Return
                    End If
                Else
                    nbKit = InfoKit.NbKit
                End If
                DebutAttente()
            Else
                Dim message As String
                message = "There is not enough parts to make one kit." + vbCrLf + vbCrLf
                message += "At least all parts of one kit must be available to enable the creation of a '@ For kit workshop' delivery note."

                MessageBox.Show(message, "Delivery Note", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.forceClose()
                FinAttente(False)
                Exit Sub
            End If
        End If

        Me.ErrorProvider.Clear()
        ' Set before filling so the check-box and date handlers skip change marking. The Catch
        ' below only shows the error and falls through, so the flag is still cleared at the end.
        Me.ChargementEnCours = True
        setDNType(DeliveryType.WorkOrder, False)

        Me.CBX_DELIVERYTYPE.SelectedValue = CConstantesManager.getInstance.Delivery_Type_idWorkOrder
        Me.tbx_WorkOrder.Text = numero
        Expedition.m_idKit_WorkOrder = idkit_workorder
        Expedition.IDCmdClient = SPM_Core.Module1.rs_WorkOrder.getIDCmdClient(idkit_workorder)

        Try
            If Not Expedition.Lignes Is Nothing Then
                ' Non-group rows are removed one by one. RowCount is then forced to zero, which
                ' drops group rows too.
                For i As Integer = 0 To FPS_DELIVERY_Sheet1.RowCount - 1
                    If Not Me.LigneGroupe(i, FPS_DELIVERY_Sheet1) Then
                        SupprimerLigneExpedition(FPS_DELIVERY_Sheet1, i)
                    End If
                Next
            End If
            FPS_DELIVERY_Sheet1.RowCount = 0
            Me.InitConstantes()

            Dim lignesExpDN() As TalvoVia.CLigneDelivery  'IV2.0hotfix7 RM#13136
            lignesExpDN = Module1.webDelivery.getInfosLignesFromWorkOrder(nbKit, Expedition.m_idKit_WorkOrder, "DELIVERY_PN", Module1.User.IDUser)  'IV2.0hotfix7 RM#13136

            'fusionne les tableaux
            If Not lignesExpDN Is Nothing Then

                Dim upperBound As Integer

                ' upperBound is the first free slot: 0 with no lines, otherwise the current line
                ' count. Example: 3 existing lines and 5 new ones (upper bound 4) give a ReDim to
                ' index 7, eight slots, with the new lines copied into slots 3 to 7.
                If Expedition.Lignes Is Nothing Then
                    upperBound = 0
                Else
                    upperBound = Expedition.Lignes.GetUpperBound(0) + 1
                End If

                ReDim Preserve Expedition.Lignes(upperBound + lignesExpDN.GetUpperBound(0))
                'en raison du tri réalisé en Cpp, le tableau présente forcement une structure.
                lignesExpDN.CopyTo(Expedition.Lignes, upperBound)
                lignesExpDN = Nothing

                Me.AfficheLignes(True, 0, -1, Nothing)
            End If

            GetWorkOrderInfos()

            ' Forwarder, priority and site are read from Commande after GetWorkOrderInfos has run.
            Expedition.IDTransitaire = CInt(Commande.idTransitaire)
            Me.CBX_FORWARDAGENT.SelectedValue = CInt(Expedition.IDTransitaire)

            Expedition.IDCriticite = Commande.IDCriticite
            If Expedition.IDCriticite <> 0 Then
                ' The combo is walked by selecting each item in turn until SelectedValue equals
                ' the priority id. If nothing matches, the last item stays selected.
                For Each item In Me.CBX_PRIORITYLEVEL.Items
                    Me.CBX_PRIORITYLEVEL.SelectedItem = item
                    If Me.CBX_PRIORITYLEVEL.SelectedValue = Expedition.IDCriticite Then
                        Exit For
                    End If
                Next
            End If

            Expedition.IDSite = Commande.IDSite
            If Expedition.IDSite <> Nothing Then
                ' Same walk for the site combo, with the same last-item fallback.
                For Each item In Me.CBX_SITE.Items
                    Me.CBX_SITE.SelectedItem = item
                    If Me.CBX_SITE.SelectedValue = Expedition.IDSite Then
                        Exit For
                    End If
                Next
            End If

            UpdateMenuContextAdd()

        Catch ex As Exception

            Dim frmerror As New FRM_Erreur(ressource.GetString("Error_GettingDeliveryInfo"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Receipt"), FRM_Erreur.MessageErreurIcone.Error)
            frmerror.ShowDialog()
            frmerror.Dispose()

        End Try

        FinAttente(True)
        Me.ChargementEnCours = False
        ' Set directly rather than through SetFlagChangement, so a freshly filled delivery counts
        ' as unsaved.
        Me.Changement = True

    End Sub

    Private Sub btn_WorkOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_WorkOrder.Click

        ' Opens the linked work order. Otherwise the user picks one and the delivery is built with
        ' nbKit 0, so the kit count is asked, and with closeIfCancelled False, so a cancel keeps
        ' the form open.
        If Expedition.m_idKit_WorkOrder > 0 Then
            CDocMDI.open(Of Frm_WorkOrder)(Expedition.m_idKit_WorkOrder)
        Else
            'IV2.0hotfix7
            Dim frmNewList As New FRM_DocListe(FRM_DocListe.ETypeNewList.WO, FRM_DocListe.EModeListe.Selection)
            frmNewList.setModeWOFromDelivery()
            Dim rowKit As TalvoVia.DTS_KIT_LISTEWORKORDER.TBL_VKIT_LISTEWORow = Nothing

            If frmNewList.ShowDialog() = Windows.Forms.DialogResult.OK Then

                DebutAttente()

                rowKit = DirectCast(frmNewList.SelectedRow, TalvoVia.DTS_KIT_LISTEWORKORDER.TBL_VKIT_LISTEWORow)
                CreateDNFromWorkOrder(0D, rowKit.NUMDOC, rowKit.IDWO, False)

                FinAttente(False)
            End If
        End If

    End Sub

#End Region
#Region "Ready to Ship"

    ''' <summary>
    ''' Shows the date picker stamped with the current time while ready-to-ship is checked, and
    ''' hides it otherwise. Setting Value raises dtp_readyToShip_ValueChanged, which marks a change
    ''' unless a load is running.
    ''' </summary>
    Private Sub updateReadyToShipDateVisibility()
        If chk_readyToShip.Checked Then
            Me.dtp_readyToShip.Visible = True
            Me.dtp_readyToShip.Value = DateTime.Now
        Else
            Me.dtp_readyToShip.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Same display rule as updateReadyToShipDateVisibility, applied only outside a load.
    ''' Changement is set directly, so the receipt button is not refreshed here.
    ''' </summary>
    Private Sub chk_readyToShip_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_readyToShip.CheckedChanged
        If Me.ChargementEnCours = False Then
            If chk_readyToShip.Checked Then
                Me.dtp_readyToShip.Visible = True
                Me.dtp_readyToShip.Value = DateTime.Now
            Else
                Me.dtp_readyToShip.Visible = False
            End If
            Changement = True
        End If
    End Sub

    ''' <summary>
    ''' Only ever checks the box, never unchecks it. The resulting CheckedChanged event stamps the
    ''' date and marks the change.
    ''' </summary>
    Private Sub updateReadyToShip()
        If chk_readyToShip.Checked = False Then
            chk_readyToShip.Checked = True
        End If
    End Sub

    Private Sub dtp_readyToShip_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtp_readyToShip.ValueChanged
        If Me.ChargementEnCours = False Then
            Changement = True
        End If
    End Sub

#End Region
#Region "packing list"

    ''' <summary>
    ''' Requires a saved delivery id. If a packing list already holds this delivery, that list is
    ''' opened. Otherwise the dialog answer decides: OK creates a new list, Yes adds the delivery to
    ''' the customer's list, and anything else stops. The list form is shown only when its open
    ''' returns True.
    ''' </summary>
    Private Sub btn_packingList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_packingList.Click
        'contro egal zero
        If Expedition.IDExpedition <= 0 Then
            Return
        End If

        'list colis existants
        Dim questionResult As CPackingListQuestionResult = rs_Delivery.getPackingListQuestionResult(Expedition.IDExpedition)
        If questionResult.idPkgForThisExp > 0 Then 'deja utilisé
            Dim frmExisting As New frm_packingList(Expedition.IDExpedition)
            frmExisting.MdiParent = m_MDI
            If frmExisting.open() Then frmExisting.Show()
            Return
        End If

        Dim question As New frm_createpackinglist(questionResult)
        Select Case question.ShowDialog()
            'Nouvelle liste
            Case Windows.Forms.DialogResult.OK
                rs_Delivery.creerPackingList(Expedition.IDExpedition, User.IDUser)
                'Ajouter à la liste selectionnée
            Case Windows.Forms.DialogResult.Yes
                rs_Delivery.addExpToPacking(Expedition.IDExpedition, questionResult.idPkgForThisCust)
                'rien faire
            Case Else
                Exit Sub
        End Select

        Dim frmPackingList As New frm_packingList(Expedition.IDExpedition)
        frmPackingList.MdiParent = m_MDI
        If frmPackingList.open() Then frmPackingList.Show()

    End Sub

#End Region


    ''' <summary>
    ''' Opening modes given to Mode by other windows. CreateReqFromWorkOrder opens an empty
    ''' document in creation, which the caller then fills from a work order.
    ''' </summary>
    Public Enum eMode
        Consultation = SPM_Core.Module1.ModeOuverture.Consultation
        Modification = SPM_Core.Module1.ModeOuverture.Modification
        Creation = SPM_Core.Module1.ModeOuverture.Creation
        ''' <summary>
        ''' Shares the Creation value, so once stored in Mode it cannot be told apart from Creation.
        ''' </summary>
        CreateReqFromWorkOrder = SPM_Core.Module1.ModeOuverture.Creation
    End Enum
End Class
