' Runs the events and overrides of an MDI document form for a vendor-side exchange order (document
' type ExcFour). Every handler works on one shared CExcFour object, m_eo, and a price calculator,
' m_calcul. Actions that create other documents, print or send first call showSaveMessage, which
' commits pending binding edits and blocks the action while m_eo has unsaved changes. Currency,
' VAT, rate date and unit price edits are pushed into m_calcul, whose PropertyChanged event resets
' its bindings. Refresh and cancel forward a refresh request to the linked client exchange order
' when one is set. Two small result classes at the end wrap part-number lookup outcomes: a stock
' row, or a vendor and condition pair.
Imports TalvoVia
Imports SPM_Core.Module1
Imports SPM.FRM_ExcFour

Partial Public Class FRM_ExcFour

    Inherits CDocMDI

    ''' <summary>
    ''' Sets the loading flag before InitializeComponent so that the site and delivery-to-customer
    ''' handlers, which check it, do nothing while controls are built and bound; this constructor
    ''' does not clear the flag.
    ''' </summary>
    Public Sub New()
        Doc.ChargementEnCours = True
        InitializeComponent()
        MdiParent = m_MDI
    End Sub

#Region "Overrides functions"

    ''' <summary>
    ''' After the base refresh, resets the forwarder control's modified state. When the request came
    ''' from a delivery or a logistics mission, it sends a refresh request for the linked client
    ''' exchange order through the MDI, carrying this order's document number; nothing is sent when
    ''' no client order is linked.
    ''' </summary>
    Public Overrides Sub refresh(ByVal requete As CRequestObject)
        MyBase.refresh(requete)

        UsR_Transitaire1.reinitModified()

        If requete.DocTypeSender = CDeleteDoc_Infos.eTypeDocument.Delivery Or requete.DocTypeSender = CDeleteDoc_Infos.eTypeDocument.MissionLogistique Then
            If Not m_eo.CMD.IsIDEXC_CMDCLIENTNull Then
                m_MDI.ExectuteRequest(Me, New CRequestObject(m_eo.CMD.IDEXC_CMDCLIENT, CDeleteDoc_Infos.eTypeDocument.ExcClient, eRequestType.refresh, CDeleteDoc_Infos.eTypeDocument.ExchangeOrder, m_eo.CMD.NUMDOC))
            End If

        End If

    End Sub

    ''' <summary>
    ''' Commits pending control edits on the header and line binding sources into their rows, so
    ''' that isModified reflects values still being typed.
    ''' </summary>
    Private Sub endEdit()
        Bind_cmd.EndEdit()
        Bind_Line.EndEdit()

    End Sub

    ''' <summary>
    ''' Returns True when the caller may proceed, and False after an information box telling the
    ''' user to save when m_eo holds unsaved changes; callers negate the result and exit.
    ''' </summary>
    Private Function showSaveMessage() As Boolean
        Dim results As Boolean = True
        endEdit()
        If m_eo.isModified Then
            Dim message As String = GetLocalStr("Error_MustSave")
            Dim titre As String = GetLocalStr("Title_ExchangeOrder")
            MessageBox.Show(message, _
                            titre, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Information, _
                            MessageBoxDefaultButton.Button1)
            results = False
        End If
        Return results
    End Function

    Private Sub btn_createDN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_createDN.Click
        Dim results As Boolean

        ' results is reused here: True means stop.
        results = Not showSaveMessage()
        If results Then Exit Sub

        ' The delivery form opens in creation mode with id 0, and it is filled from this order's
        ' number and document id only when open succeeds.
        Dim newDN As New FRM_DELIVERY
        newDN.Mode = SPM_Core.Module1.ModeOuverture.Creation
        newDN.IDExpedition = 0
        newDN.MdiParent = m_MDI
        newDN.FenetreParent = m_MDI
        results = newDN.open
        If results Then newDN.CreateDNFromExchangeOrder(m_eo.CMD.NUMDOC, m_eo.IDDocument)
    End Sub

    Public Overrides ReadOnly Property CanBeRefresh() As Object
        Get
            Return True
        End Get
    End Property

    Public Overrides ReadOnly Property MenuEnable() As Object
        Get
            Return True
        End Get
    End Property

    Private Sub btn_createRF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_createRF.Click
        Dim results As Boolean

        results = Not showSaveMessage()
        If results Then Exit Sub

        ' Same flow as the delivery button, but newDN holds a receipt form filled from this order.
        Dim newDN As New FRM_RECEIPT
        newDN.Mode = SPM_Core.Module1.ModeOuverture.Creation
        newDN.IDReception = 0
        newDN.MdiParent = m_MDI
        newDN.FenetreParent = m_MDI
        results = newDN.open
        If results Then newDN.CreateRF_FromExcOrd(m_eo.CMD.NUMDOC, m_eo.IDDocument)
    End Sub

    Public Overrides ReadOnly Property DocType() As CDeleteDoc_Infos.eTypeDocument
        Get
            Return CDeleteDoc_Infos.eTypeDocument.ExcFour
        End Get
    End Property

    Private Sub CBX_SITE_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBX_SITE.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Reads the row of the first selected cell: its boolean "rf" column chooses whether the
    ''' "idrece" or the "idexp" column gives the id, and whether the receipt or the delivery form
    ''' opens. The grid double-click also calls this with null arguments.
    ''' </summary>
    Private Sub ctx_rfdn_open_Click(sender As Object, e As EventArgs) Handles ctx_rfdn_open.Click
        Dim rf As Boolean
        Dim iddoc As Integer

        rf = grid_rfdn.Rows(grid_rfdn.SelectedCells.Item(0).RowIndex).Cells("rf").Value

        If rf Then 'si c'est un rf
            iddoc = grid_rfdn.Rows(grid_rfdn.SelectedCells.Item(0).RowIndex).Cells("idrece").Value
            FRM_RECEIPT.open(iddoc)
        Else ' si c'est un DN
            iddoc = grid_rfdn.Rows(grid_rfdn.SelectedCells.Item(0).RowIndex).Cells("idexp").Value
            FRM_DELIVERY.open(iddoc)
        End If

    End Sub

    ''' <summary>
    ''' Opens the part-number form for the current line's IDREF and shows it only if open succeeds,
    ''' between DebutAttente and FinAttente.
    ''' </summary>
    Private Sub btn_choosepn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_choosepn.Click
        DebutAttente()

        Dim frm As New FRM_PN
        frm.IDPN = m_eo.Line.IDREF
        frm.MdiParent = m_MDI
        If frm.open Then
            frm.Show()
        End If

        FinAttente()
    End Sub

    Private Sub btn_viewEXC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_viewEXC.Click
        open(Of FRM_ExcClient)(m_eo.CMD.IDEXC_CMDCLIENT)
    End Sub

    ''' <summary>
    ''' Enables the view button and gives it a balloon tooltip showing the client order's document
    ''' number, looked up by its id.
    ''' </summary>
    Private Sub initBtnViewExc()
        Dim oToolTip As New ToolTip
        oToolTip.IsBalloon = True
        oToolTip.ReshowDelay = 1
        oToolTip.InitialDelay = 1
        ' 15 * 60 * 1000 = 900000 ms, so the balloon stays up for 15 minutes.
        oToolTip.AutoPopDelay = 15 * 60 * 1000

        Dim Numdoc As String = rs_ExchangeClient.getNumdocFromId(m_eo.CMD.IDEXC_CMDCLIENT)
        oToolTip.SetToolTip(btn_viewEXC, Numdoc)

        btn_viewEXC.Enabled = True

    End Sub

    Public Overrides ReadOnly Property CanBePrint() As Object
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Printing requires a saved document; the forwarder chosen in the control is copied into m_eo
    ''' first so the printer sees the current selection.
    ''' </summary>
    Public Overrides Sub PrintDocument()
        Dim results As Boolean

        results = Not Me.showSaveMessage
        If results Then Exit Sub

        m_eo.Transitaire = UsR_Transitaire1.getTransitaire

        CPrinter.PrintWithTraces(New CExcFourPrinter(Me, m_eo))

    End Sub

    ''' <summary>
    ''' Sending prints first and stops if printing reports failure, or if the document needs saving.
    ''' </summary>
    Private Sub btn_send_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_send.Click
        Dim results As Boolean
        Dim wasModified As Boolean

        results = Not Me.showSaveMessage
        If results Then Exit Sub

        Dim printer As New CExcFourPrinter(Me, m_eo)


        results = Not CPrinter.PrintWithTraces(printer)

        If results Then Exit Sub

        ' Only an order in EN_ENVOI status records the send click and moves to EN_COURS.
        results = m_eo.CMD.IDSTATUT = Statut.EO.EN_ENVOI
        If results Then
            rs_ExchangeFour.setBtnSendClicked(m_eo.CMD.ID)
            ' isModified is captured before setStatut; if the order was clean, endEdit commits the
            ' status change so that it alone does not leave the order flagged as modified.
            wasModified = m_eo.isModified
            setStatut(Statut.EO.EN_COURS)
            results = Not wasModified
            If results Then m_eo.endEdit()
        End If

    End Sub

    Private Sub btn_certif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_certif.Click

        Dim certif As CCert
        certif = m_eo.Certif

        ' The dialog gets the current certificate and the form's open mode. Only an OK result
        ' replaces m_eo.Certif and refreshes the display, and Using disposes the dialog
        ' afterwards.
        Using frm As New frm_certifs(certif, Me.ModeOuverture, False)

        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            m_eo.Certif = frm.Certif
            setCertifs()
        End If
        End Using

    End Sub

    Private Sub btn_miscCosts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_miscCosts.Click
        ' The cost form receives the selected currency, its label, and the exchange rates for the
        ' chosen date as a short date string.
        Dim frm As New FRM_Cost(CBX_CURRENCY.SelectedValue, lbl_Devise1.Text, getExchangeRates(dtp_exchangeRateDate.Value.ToShortDateString))
        frm.FenetreParent = Me
        frm.MdiParent = m_MDI
        frm.Mode = FRM_Cost.type_fenetre.MODIFICATION

        ' Existing fees are handed over only when present. The form is not modal, so its result is
        ' handled in frm_cost_closing.
        If m_eo.FraisManager.Frais IsNot Nothing Then frm.GetSetFrais = m_eo.FraisManager.Frais


        AddHandler frm.FormClosing, AddressOf frm_cost_closing
        frm.open()
    End Sub

    ''' <summary>
    ''' Accepts fees only when the cost form closed with Yes. The first time, it attaches m_eo's fee
    ''' manager to tbx_frais, then stores the fees and redisplays them through setFrais.
    ''' </summary>
    Public Sub frm_cost_closing(ByVal sender As Object, ByVal e As Windows.Forms.FormClosingEventArgs)
        Dim frm As FRM_Cost = DirectCast(sender, FRM_Cost)
        If frm.DialogResult = Windows.Forms.DialogResult.Yes Then
            If tbx_frais.FraisManager Is Nothing Then tbx_frais.FraisManager = m_eo.FraisManager
            m_eo.FraisManager.Frais = frm.GetSetFrais
            setFrais()
        End If
    End Sub

    ''' <summary>
    ''' This handler and the three after it push control values into m_calcul; each change can raise
    ''' PropertyChanged, handled below.
    ''' </summary>
    Private Sub CBX_CURRENCY_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBX_CURRENCY.SelectedValueChanged
        m_calcul.IdDeviseTotal = CBX_CURRENCY.SelectedValue
    End Sub

    Private Sub cbx_tva_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbx_tva.SelectedValueChanged
        m_calcul.IdTVA = cbx_tva.SelectedValue
    End Sub

    Private Sub dtp_exchangeRateDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtp_exchangeRateDate.ValueChanged
        m_calcul.ExchangeRateDate = dtp_exchangeRateDate.Value
    End Sub


    Private Sub IDDEVISEVComboBox_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IDDEVISEAComboBox.SelectedValueChanged
        m_calcul.IdDeviseV = IDDEVISEAComboBox.SelectedValue
    End Sub

    Private Sub PRIXUNITATextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PRIXUNITATextBox.TextChanged
        Dim txt As String = PRIXUNITATextBox.Text
        Dim value As Decimal = 0

        ' Text that does not parse as a decimal under the current culture, such as a lone "-"
        ' while typing, is ignored, so the calculator keeps the last valid price.
        If Decimal.TryParse(txt, value) Then
            m_calcul.PrixV = PRIXUNITATextBox.Text
        End If
    End Sub

    Private Sub tbx_frais_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbx_frais.TextChanged
        ' Any change to the fees text triggers a full recalculation of the totals.
        m_calcul.calculTotaux()
    End Sub

    Private Sub m_calcul_PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles m_calcul.PropertyChanged
        ' Mono's BindingSource does not pass the calculator's changes on to the total and VAT boxes.
        Bind_Calcul.ResetBindings(False)
    End Sub



    Private Sub BTN_NUMBER_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_NUMBER.Click
        ' Opens the number-format picker for ExcFour orders of the selected site; the chosen
        ' number is applied in FRM_SELECTFORMAT_Closing.
        Dim frm As New FRM_SelectFormat(FRM_SelectFormat.TypeDeDoc.Order, FRM_SelectFormat.SousTypeDeDoc.ExcFour, CBX_SITE.SelectedValue)
        frm.MdiParent = Me.MdiParent
        frm.FenetreParent = Me
        AddHandler frm.Closing, AddressOf FRM_SELECTFORMAT_Closing
        frm.Open()
    End Sub

    Private Sub FRM_SELECTFORMAT_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim frm As FRM_SelectFormat = DirectCast(sender, FRM_SelectFormat)
        ' On Yes, getNumber(0), (1) and (2) supply the number id, the number text and the format
        ' id for the header, and the number box shows the new text.
        If frm.DialogResult = Windows.Forms.DialogResult.Yes Then
            m_eo.CMD.IDNUMDOC = frm.getNumber(0)
            m_eo.CMD.NUMDOC = frm.getNumber(1)
            m_eo.CMD.IDFORMAT = frm.getNumber(2)
            TBX_NUMBER.Text = m_eo.CMD.NUMDOC
        End If
    End Sub

    Private Sub grid_rfdn_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles grid_rfdn.CellMouseDoubleClick
        ctx_rfdn_open_Click(Nothing, Nothing)
    End Sub

    Public Overrides ReadOnly Property CanBeCancel() As Object
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Does nothing in consultation mode. Otherwise it closes the document in the database, reloads
    ''' it by id so the form shows the new state, then refreshes the linked client order as refresh
    ''' does.
    ''' </summary>
    Public Overrides Sub CancelDocument()
        Dim result As Boolean = (Doc.ModeOuverture = SPM_Core.Module1.ModeOuverture.Consultation)
        If result Then Exit Sub

        DebutAttente()
        rs_ExchangeFour.ClotureDocument(m_eo.CMD.ID)

        loadDocument(m_eo.CMD.ID)

        result = Not m_eo.CMD.IsIDEXC_CMDCLIENTNull

        If result Then
            m_MDI.ExectuteRequest(Me, New CRequestObject(m_eo.CMD.IDEXC_CMDCLIENT, CDeleteDoc_Infos.eTypeDocument.ExcClient, eRequestType.refresh, CDeleteDoc_Infos.eTypeDocument.ExchangeOrder, m_eo.CMD.NUMDOC))
        End If

        FinAttente()

    End Sub

    ''' <summary>
    ''' Returns True, meaning go on, when the supplier reference is null or empty or no matching
    ''' documents come back. Otherwise it lists their ids and returns True only if the user confirms
    ''' with OK.
    ''' </summary>
    Protected Overrides Function verifRefClient() As Boolean
        Dim result As Boolean = (m_eo.CMD.IsREFFOURNull)
        If result Then Return True


        result = (m_eo.CMD.REFFOUR = "")
        If result Then Return True

        Dim rfdnIDs As ArrayList = rs_RepairReq.verifRefClient(m_eo.CMD.REFFOUR, m_eo.IDDocument)

        result = (rfdnIDs Is Nothing)
        If result Then Return True

        Dim txt As String
        For Each id As String In rfdnIDs
            txt &= id & ", "

        Next


        ' Strips the trailing separator: for ids 12 and 15, txt is "12, 15, ", the last comma is
        ' at index 6, and removing 2 characters gives "12, 15".
        txt = txt.Remove(txt.LastIndexOf(","), 2)

        Dim message As String = GetLocalStr("Message_Prevent_multiple_order")
        Dim title As String = GetLocalStr("Title_Warning")

        ' The localized message carries the $refclient$ and $REQ$ placeholders, filled with the
        ' reference and the id list.
        message = message.Replace("$refclient$", m_eo.CMD.REFFOUR)
        message = message.Replace("$REQ$", txt)

        result = (MessageBox.Show(message, title, MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.OK)

        If result Then
            Return True
        Else
            Return False
        End If

    End Function


    ''' <summary>
    ''' The history and invoice tabs load their grids only when selected; Invalidate redraws the tab
    ''' control first.
    ''' </summary>
    Private Sub tab_cartoucheBas_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tab_cartoucheBas.SelectedIndexChanged
        If tab_cartoucheBas.SelectedTab Is tab_history Then
            tab_cartoucheBas.Invalidate()
            loadRFDNTab()
        ElseIf tab_cartoucheBas.SelectedTab Is Me.tab_invoice Then
            tab_cartoucheBas.Invalidate()
            loadInvoiceTab()
        End If
    End Sub

    Private Sub ctx_Invoice_open_Click(sender As Object, e As EventArgs) Handles ctx_Invoice_open.Click
        Try
            ' Opens the vendor invoice for the selected row's idFacture and shows it only if open
            ' succeeds; any exception, such as having no selected cell, is swallowed, so the click
            ' then does nothing.
            Dim id As Integer = grid_invoices.Rows(grid_invoices.SelectedCells.Item(0).RowIndex).Cells("idFacture").Value
            Dim FRM As New FRM_VendorInvoice
            FRM.IDFacture = id
            FRM.MdiParent = m_MDI
            If FRM.open Then FRM.Show()
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Runs only after loading. It first releases the reservation of the number currently in
    ''' TBX_NUMBER for the existing format, then initdocnumber replaces that number, and the outlet
    ''' and title follow the new site.
    ''' </summary>
    Private Sub CBX_SITE_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBX_SITE.SelectedValueChanged
        Bind_Site.EndEdit()

        If Not Doc.ChargementEnCours And Not m_eo.CMD.IsIDFORMATNull Then
            WebDocType.tryToAnnuleResa(m_eo.CMD.IDFORMAT, TBX_NUMBER.Text)
        End If

        If Not Doc.ChargementEnCours Then
            initdocnumber()

            updateOutlet()

            setTitle()
        End If

    End Sub

    Private Sub chk_DSToCustomer_CheckedChanged(sender As Object, e As EventArgs) Handles chk_DSToCustomer.CheckedChanged
        ' The delivery address is recomputed only outside loading, so binding the checkbox does
        ' not overwrite the stored address.
        If Not Doc.ChargementEnCours Then updateDeliveryAddress()
    End Sub

    ''' <summary>
    ''' The order currently shown; every handler and override above reads and writes it.
    ''' </summary>
    Private m_eo As New CExcFour
    ''' <summary>
    ''' WithEvents is needed for the Handles clause on m_calcul.PropertyChanged.
    ''' </summary>
    Private WithEvents m_calcul As New CCalculPrix
    Private m_validator As New CTextBoxDecimalValidator
    Private m_DSToCustomerChanged As Boolean = False

#End Region

End Class

''' <summary>
''' Base for part-number lookup results; TypeResult tells callers which subclass they hold without a
''' type check.
''' </summary>
Public MustInherit Class CPNInfosExc_Result

    Enum ETypeResult
        Stock
        Vendor
    End Enum
    MustOverride ReadOnly Property TypeResult() As ETypeResult

End Class


''' <summary>
''' Stock result wrapping one row of the stock view; Result returns that row.
''' </summary>
Public Class CPNInfosExc_ResultStock
    Inherits CPNInfosExc_Result
    Public Sub New(ByVal row As TalvoVia.DTS_EXC_PNINFOS_STOCK.TBL_VEXC_PNINFOS_STOCKRow)
        m_row = row
    End Sub

    Private m_row As TalvoVia.DTS_EXC_PNINFOS_STOCK.TBL_VEXC_PNINFOS_STOCKRow


    ReadOnly Property Result() As TalvoVia.DTS_EXC_PNINFOS_STOCK.TBL_VEXC_PNINFOS_STOCKRow
        Get
            Return m_row
        End Get
    End Property

    Public Overrides ReadOnly Property TypeResult() As CPNInfosExc_Result.ETypeResult
        Get
            Return ETypeResult.Stock
        End Get
    End Property
End Class

''' <summary>
''' Vendor result holding a third-party id and a condition id. Cond looks up the condition's label
''' in the standard data each time it is read.
''' </summary>
Public Class CPNInfosExc_ResultVendor
    Inherits CPNInfosExc_Result
    Public Sub New(idTiers As Integer, idCond As Integer)
        Me.m_idTiers = idTiers
        Me.m_idCond = idCond

    End Sub

    Public ReadOnly Property idTiers As Integer
        Get
            Return Me.m_idTiers
        End Get
    End Property
    Public ReadOnly Property idCond As Integer
        Get
            Return m_idCond
        End Get
    End Property
    Public ReadOnly Property Cond As String
        Get
            Return DonneesStandard.getLibelleFromId(CDonneeStandard.eTypeDonneeStandard.COND, m_idCond)
        End Get
    End Property

    Private m_idTiers As Integer
    Private m_idCond As Integer

    Public Overrides ReadOnly Property TypeResult() As CPNInfosExc_Result.ETypeResult
        Get
            Return ETypeResult.Vendor
        End Get
    End Property
End Class
