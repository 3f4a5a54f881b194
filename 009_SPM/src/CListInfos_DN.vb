' Three list adapters feed a shared grid framework: one for deliveries, one for the exchange
' orders served by rs_ExchangeFour and one for the customer exchange orders served by
' rs_ExchangeClient. Each one supplies a document-number filter, a header resource key and a grid
' id. On refresh it calls its service's getListe, optionally with an extra condition string. Each
' builds a context menu whose handlers first check the selected row with isSelectedRowOK, then
' call the service or open a document form, and then reload the list with RefreshData(REFRESH).
Imports TalvoVia
Imports PeldeRex
Imports SPM_Core
Imports System.Web.Services.Protocols
''' <summary>
''' Rows are TBL_VLIST_DELIVERYRow keyed by IDEXP, and each row action reads IDEXP from the current
''' selection.
''' </summary>
Public Class CListInfos_Delivery

    Inherits CListInfos(Of dts_listeDelivery, dts_listeDelivery.TBL_VLIST_DELIVERYRow)

    ''' <summary>
    ''' Chooses a preset extra condition in the three-argument constructor; MatchingPKGList is its
    ''' only value.
    ''' </summary>
    Public Enum eTypeListeDN

        MatchingPKGList

    End Enum


    ''' <summary>
    ''' Document number shown in the grid's filter row; it backs both Filter and HasFilter.
    ''' </summary>
    Private m_numdoc As String
    ''' <summary>
    ''' Extra condition passed to rs_Delivery.getListe on each refresh; it stays Nothing unless the
    ''' MatchingPKGList constructor sets it.
    ''' </summary>
    Private m_manualFilter As String

    ''' <summary>
    ''' Kept in fields so ctxOpening can enable or disable them each time the menu opens.
    ''' </summary>
    Private m_ctxDelete As ToolStripMenuItem
    Private m_ctxRF As ToolStripMenuItem
    Private m_ctxGenerateInvoice As ToolStripMenuItem


    Sub New(ByVal typeliste As eTypeListeDN, ByVal idclient As Integer, ByVal idSite As Integer)

        If typeliste = eTypeListeDN.MatchingPKGList Then
            ' For idclient 12 and idSite 3 this gives " and idclient = 12 and idsite = 3 and
            ' shipdate is null and idpackinglist is null ", limiting the list to that client and
            ' site with no ship date and no packing list.
            m_manualFilter = " and idclient = " & idclient & " and idsite = " & idSite & " and shipdate is null and idpackinglist is null "
        End If

    End Sub


    ''' <summary>
    ''' Leaves both the number filter and the extra condition unset, so the list loads without
    ''' either.
    ''' </summary>
    Sub New()

    End Sub

    ''' <summary>
    ''' Presets the number filter; UpdateFilterRow later copies it into the grid.
    ''' </summary>
    Sub New(ByVal numdoc As String)
        m_numdoc = numdoc
    End Sub

    Public Overrides Property Filter() As String
        Get
            Return m_numdoc
        End Get
        Set(ByVal value As String)
            m_numdoc = value
        End Set
    End Property

    Public Overrides ReadOnly Property HasFilter() As Boolean
        Get
            ' Gives False for both Nothing and "", because VB string comparison treats Nothing as
            ' an empty string.
            Return m_numdoc <> ""
        End Get
    End Property


    Protected Overrides ReadOnly Property Header() As String
        Get
            Return "Title_DeliveriesList"
        End Get
    End Property


    Public Overrides ReadOnly Property IDSpread() As Integer
        Get
            Return 2112
        End Get
    End Property


    Public Overrides Function me_refresh(ByVal datasetFiltre As DataSet, ByVal modeLoading As PeldeRex.eModeLoading) As CListResult
        Return rs_Delivery.getListe(modeLoading, datasetFiltre, m_manualFilter)
    End Function

    Public Overrides Sub UpdateFilterRow()
        ' Row 0 of the grid is its filter row; a column named "numdoc" must exist there.
        Liste.grid.Rows(0).Cells("numdoc").Value = m_numdoc
    End Sub
    Protected Overrides Sub onDoubleClickNormal()
        ctx_Open(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Guard used by each row action and by ctxOpening. It returns False when nothing is selected
    ''' or the selected row has a null IDEXP, so callers exit before reading IDEXP, which a typed
    ''' row would reject when null.
    ''' </summary>
    Public Function isSelectedRowOK() As Boolean

        '
        ' si aucune ligne sélectionnée -> exit
        '
        If m_liste.SelectedRow Is Nothing Then
            Return False
        End If

        If getSelectedRow.IsIDEXPNull() Then
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' The invoice and RF items are built here and also stored in fields, so ctxOpening can change
    ''' their state later.
    ''' </summary>
    Protected Overrides Sub onInitContextMenu()

        m_ctx.Items.Add(getContextOpen(AddressOf ctx_Open))
        m_ctx.Items.Add(getContextNew(AddressOf ctx_New))
        m_ctxDelete = getContextDelete(AddressOf ctx_Delete)
        m_ctx.Items.Add(m_ctxDelete)
        m_ctx.Items.Add(getContextDisplayAll())

        m_ctxGenerateInvoice = New ToolStripMenuItem(GetLocalStr("ctx_GenerateInvoice"), Nothing, AddressOf ctx_Generate)
        m_ctx.Items.Add(m_ctxGenerateInvoice)
        m_ctx.Items.Add(New ToolStripMenuItem(GetLocalStr("ctx_ShippingDetails"), Nothing, AddressOf ctx_Shipping))
        m_ctxRF = New ToolStripMenuItem(GetLocalStr("ctx_CreateRF"), Nothing, AddressOf ctx_RF)
        m_ctx.Items.Add(m_ctxRF)
        m_ctx.Items.Add(New ToolStripSeparator())
        m_ctx.Items.Add(getContextExel())


        ' Hooked to Opening so item states follow the selection at the moment the menu is shown.
        AddHandler m_ctx.Opening, AddressOf ctxOpening

        ' Needed because Shipping details and Delete act on all selected rows, while Open,
        ' Generate invoice and Create RF use only the current selected row.
        m_liste.grid.MultiSelect = True
    End Sub

    Private Sub ctx_Generate(ByVal sender As Object, ByVal e As System.EventArgs)

        If isSelectedRowOK() = False Then Exit Sub

        ' Uses the single selected row; ctxOpening disables this item unless exactly one row is
        ' selected.
        FRM_Liste.GenerateInvoice(getSelectedRow().IDEXP)

    End Sub


    ''' <summary>
    ''' Casts each selected grid item to a delivery row and collects its IDEXP in the order
    ''' SelectedRows yields them.
    ''' </summary>
    Private Function GetSelectedIDSByDocType() As List(Of Integer)

        Dim listOfIDs As New List(Of Integer)

        For Each row As dts_listeDelivery.TBL_VLIST_DELIVERYRow In m_liste.SelectedRows

            listOfIDs.Add(row.IDEXP)

        Next

        Return listOfIDs

    End Function
    ''' <summary>
    ''' Applies one set of shipping details to all selected deliveries in a single web call, then
    ''' reloads the list.
    ''' </summary>
    Private Sub ctx_Shipping(ByVal sender As Object, ByVal e As System.EventArgs)

        If isSelectedRowOK() = False Then Exit Sub


        Dim idDocList As List(Of Integer) = GetSelectedIDSByDocType()

        Dim AWB As String
        Dim shippedDate As Date
        Dim exportDoc As String
        Dim exportDate As Date
        Dim deliveryOption As DeliveryOption
        Dim readyToShipDate As Date

        Dim frm As New Frm_ShippingDetails()
        ' Cancelling the form changes nothing and sends no call.
        If frm.ShowDialog() = DialogResult.OK Then

            Try

                readyToShipDate = frm.GetReadyToShipDate
                AWB = frm.GetAWB
                shippedDate = frm.GetShippedDate
                exportDoc = frm.GetExportDoc
                exportDate = frm.GetExportDate
                deliveryOption = frm.GetDeliveryOption

                ' For Collected or HandDelivered the AWB typed in the form is replaced by a
                ' localized status text, so those deliveries store a status label in that field.
                If deliveryOption = DeliveryOption.Collected Then
                    AWB = ressource.GetString("AWBstatut_WaitingDetails")
                ElseIf deliveryOption = DeliveryOption.HandDelivered Then
                    AWB = ressource.GetString("AWBstatut_HandDelivered")
                End If

                ' Sends every collected ID as an array, together with the current user's id.
                webDelivery.ChangeShippingDetails(idDocList.ToArray(), AWB, shippedDate, exportDoc, exportDate, User.IDUser, deliveryOption, readyToShipDate)

                ' Reloads only on success; on failure the error dialog shows the message and stack
                ' trace, and the list is left as it was.
                m_liste.RefreshData(PeldeRex.eModeLoading.REFRESH)

            Catch ex As Exception

                Dim alert As New FRM_Erreur(ressource.GetString("Error_ModifyingShippingDetails"), ex.Message & ControlChars.Cr & ex.StackTrace, ressource.GetString("Title_DeliveriesList"), FRM_Erreur.MessageErreurIcone.[Error])
                alert.ShowDialog()
                alert.Dispose()

            End Try

        End If

    End Sub
    Private Sub ctx_RF(ByVal sender As Object, ByVal e As System.EventArgs)

        If isSelectedRowOK() = False Then Exit Sub

        Dim row As dts_listeDelivery.TBL_VLIST_DELIVERYRow = getSelectedRow()
        Dim idDoc As Integer = row.IDEXP
        FRM_RECEIPT.CreateNewFormFromDN(m_MDI, idDoc, Nothing)

    End Sub

    ''' <summary>
    ''' If the selection fails the guard, the handler exits and the items keep whatever state they
    ''' had last time. Create RF follows the row's FLAGINTERSITE flag, and Generate invoice needs
    ''' exactly one selected row.
    ''' </summary>
    Private Sub ctxOpening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

        If isSelectedRowOK() = False Then Exit Sub

        Dim row As dts_listeDelivery.TBL_VLIST_DELIVERYRow = getSelectedRow()

        m_ctxRF.Enabled = row.FLAGINTERSITE
        m_ctxGenerateInvoice.Enabled = (m_liste.SelectedRows.Count = 1)

    End Sub

    ''' <summary>
    ''' Splits the selected deliveries between two deletion paths, one ID at a time, using
    ''' rs_Delivery.useNewDelete.
    ''' </summary>
    Private Sub ctx_Delete(ByVal sender As Object, ByVal e As System.EventArgs)

        If isSelectedRowOK() = False Then Exit Sub

        Dim mRow As dts_listeDelivery.TBL_VLIST_DELIVERYRow = getSelectedRow()

        Dim alertMessage As String

        ' With several rows selected a generic question is shown; otherwise the question names the
        ' delivery's NUMDOC. Button2 makes No the default.
        If m_liste.SelectedRows.Count > 1 Then
            alertMessage = ressource.GetString("Question_DeleteSelectedItems")
        Else
            alertMessage = ressource.GetString("Question_DeleteDelivery") & " " & mRow.NUMDOC & " ?"
        End If

        If MessageBox.Show(alertMessage, ressource.GetString("Title_Delivery"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
            ' DebutAttente and FinAttente bracket the long-running work; each dialog below hides
            ' the wait state first.
            DebutAttente()

            Dim listOfIDsToDeleteWithNew As New ArrayList
            Dim listOfIDsToDeleteWithOld As New List(Of Integer)
            Dim tRow As dts_listeDelivery.TBL_VLIST_DELIVERYRow
            Dim useNewProcessDelete As Boolean

            ' Example: if IDs 5, 8 and 9 are selected and useNewDelete is true for 5 and 9, the
            ' old list [8] goes to webDelivery.del in one call and the new list [5, 9] goes to
            ' getElementsToDelete.
            For Each tRow In m_liste.SelectedRows
                useNewProcessDelete = rs_Delivery.useNewDelete(tRow.IDEXP)
                If useNewProcessDelete Then
                    listOfIDsToDeleteWithNew.Add(tRow.IDEXP)
                Else
                    listOfIDsToDeleteWithOld.Add(tRow.IDEXP)
                End If
            Next

            Try

                Dim result As Integer
                Dim processes As List(Of CProcess)
                Dim cpt As Integer = 0

                ' The old-path IDs are deleted first, with no per-item confirmation. A negative
                ' result means a delivery is in use elsewhere, and it is reported only after the
                ' new-path loop ends.
                result = webDelivery.del(listOfIDsToDeleteWithOld.ToArray())
                processes = rs_Delivery.getElementsToDelete(listOfIDsToDeleteWithNew)

                ' cpt pairs each returned process with the ID at the same index, so
                ' getElementsToDelete must return one process per ID in the same order.
                For Each process In processes
                    Dim frmignore As New FRM_ElementsToDelete2(process)
                    ' The wait state is dropped while the dialog is open and restored only when
                    ' the user confirms; declining skips that ID and deletes nothing for it.
                    FinAttente()
                    If frmignore.ShowDialog() = DialogResult.OK Then
                        DebutAttente()
                        rs_Delivery.DeleteDocument(listOfIDsToDeleteWithNew(cpt))
                        FRM_ElementsToDelete2.refreshProcess(process)
                    End If
                    frmignore.Dispose()
                    cpt = cpt + 1
                Next

                If result < 0 Then
                    MsgBox("Error_DeliveryUsedBy", "Title_Delivery", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If

            Catch ex As SoapException

                ' Only SoapException is caught here; any other exception leaves the method before
                ' the list is reloaded.
                Dim alert As New FRM_Erreur(ressource.GetString("Error_DeletingDelivery"), ex.Message & ControlChars.Cr & ex.StackTrace, ressource.GetString("Title_Delivery"), FRM_Erreur.MessageErreurIcone.[Error])
                alert.ShowDialog()
                alert.Dispose()

            End Try

            ' Runs after success or after a SOAP error, so the list is reloaded in both cases.
            FinAttente()
            m_liste.RefreshData(PeldeRex.eModeLoading.REFRESH)
        End If

    End Sub

    Private Sub ctx_Open(ByVal sender As Object, ByVal e As System.EventArgs)

        If isSelectedRowOK() = False Then Exit Sub

        Dim idDoc As Integer = getSelectedRow().IDEXP

        ' Opens the delivery document in edit mode in the main window.
        m_MDI.openDoc(TypeDocument.DNLEXP, idDoc, ModeOuverture.EDITION)

    End Sub

    Private Sub ctx_New(ByVal sender As Object, ByVal e As System.EventArgs)
        m_MDI.CreateNewDocument(TypeDocument.DNLEXP)
    End Sub

    Public Overrides Function getNewStatutManager() As PeldeRex.IStatutManager
        ' Deliveries get no status manager; the framework receives Nothing.
        Return Nothing
    End Function

End Class

''' <summary>
''' Lists documents from rs_ExchangeFour keyed by IDCMDFOUR; each action works on the single
''' selected row.
''' </summary>
Public Class CListInfos_EO
    Inherits CListInfos(Of DTS_Exc_ListeCmdFour, DTS_Exc_ListeCmdFour.TBL_VEXC_LISTECMDFOURRow)

    Private m_numdoc As String

    ''' <summary>
    ''' The instance created here is replaced in onInitContextMenu.
    ''' </summary>
    Private m_ctxDelete As New ToolStripMenuItem
    Private m_ctxClose As ToolStripMenuItem

    Sub New()

    End Sub

    Sub New(ByVal numdoc As String)
        m_numdoc = numdoc
    End Sub

    Public Overrides Property Filter() As String
        Get
            Return m_numdoc
        End Get
        Set(ByVal value As String)
            m_numdoc = value
        End Set
    End Property

    Public Overrides ReadOnly Property HasFilter() As Boolean
        Get
            Return m_numdoc <> ""
        End Get
    End Property

    Protected Overrides ReadOnly Property Header() As String
        Get
            Return "Title_List_ExchangeOrder"
        End Get
    End Property

    Public Overrides ReadOnly Property IDSpread() As Integer
        Get
            Return 2058
        End Get
    End Property


    Public Overrides Function me_refresh(ByVal datasetFiltre As DataSet, ByVal modeLoading As PeldeRex.eModeLoading) As CListResult
        ' Passes an empty condition, so no preset restriction applies to this list.
        Return rs_ExchangeFour.getListe(modeLoading, datasetFiltre, "")
    End Function

    Public Overrides Sub UpdateFilterRow()
        Liste.grid.Rows(0).Cells("numdoc").Value = m_numdoc
    End Sub

    Protected Overrides Sub onDoubleClickNormal()
        ctx_Open(Nothing, Nothing)
    End Sub


    ''' <summary>
    ''' Unlike the other two lists, this menu has no New item.
    ''' </summary>
    Protected Overrides Sub onInitContextMenu()

        m_ctx.Items.Add(getContextOpen(AddressOf ctx_Open))
        m_ctxDelete = getContextDelete(AddressOf ctx_Delete)
        m_ctx.Items.Add(m_ctxDelete)
        ' The item label is a literal English string and is not looked up in the resources.
        m_ctxClose = New ToolStripMenuItem("Close as unsettled", My.Resources.flag_red, AddressOf ctx_Close)
        m_ctx.Items.Add(m_ctxClose)
        m_ctx.Items.Add(getContextDisplayAll())

    End Sub

    ''' <summary>
    ''' Closes the document through ClotureDocument without asking for confirmation, then reloads
    ''' the list.
    ''' </summary>
    Private Sub ctx_Close(ByVal sender As Object, ByVal e As EventArgs)

        If isSelectedRowOK() = False Then Exit Sub

        DebutAttente()
        rs_ExchangeFour.ClotureDocument(getSelectedRow.IDCMDFOUR)
        m_liste.RefreshData(PeldeRex.eModeLoading.REFRESH)
        FinAttente()

    End Sub
    ''' <summary>
    ''' Two steps: fetch the elements that deletion would affect, show them in
    ''' FRM_ElementsToDelete2, and delete only if the user confirms with OK.
    ''' </summary>
    Private Sub ctx_Delete(ByVal sender As Object, ByVal e As EventArgs)

        If isSelectedRowOK() = False Then Exit Sub

        DebutAttente()

        Dim elementsToDelete As CProcess = rs_ExchangeFour.getElementsToDelete(getSelectedRow.IDCMDFOUR)
        ' The wait state is removed before the modal dialog so the user is not left in a busy
        ' state while choosing.
        FinAttente()

        Dim frmignore As New FRM_ElementsToDelete2(elementsToDelete)
        If frmignore.ShowDialog() = DialogResult.OK Then
            DebutAttente()
            rs_ExchangeFour.DeleteDocument(getSelectedRow.IDCMDFOUR)
            m_liste.RefreshData(PeldeRex.eModeLoading.REFRESH)
            FinAttente()
        End If
        frmignore.Dispose()


    End Sub

    ''' <summary>
    ''' Returns False when nothing is selected or the selected row has a null IDCMDFOUR, which
    ''' protects each handler that reads that key.
    ''' </summary>
    Public Function isSelectedRowOK() As Boolean

        '
        ' si aucune ligne sélectionnée -> exit
        '
        If m_liste.SelectedRow Is Nothing Then
            Return False
        End If

        If getSelectedRow.IsIDCMDFOURNull() Then
            Return False
        End If

        Return True

    End Function

    Private Sub ctx_Open(ByVal sender As Object, ByVal e As System.EventArgs)

        If isSelectedRowOK() = False Then Exit Sub

        ' Opens FRM_ExcFour for the selected order's IDCMDFOUR.
        CDocMDI.open(Of FRM_ExcFour)(getSelectedRow.IDCMDFOUR)

    End Sub

    Public Overrides Function getNewStatutManager() As PeldeRex.IStatutManager
        ' Returns a new status manager on each call.
        Return New CStatutManager_EO()
    End Function

End Class

''' <summary>
''' Lists documents from rs_ExchangeClient keyed by IDCMDCLIENT. The flows match CListInfos_EO, with
''' an added New item and an optional status condition.
''' </summary>
Public Class CListInfos_EXC

    Inherits CListInfos(Of DTS_Exc_ListeCmdClient, DTS_Exc_ListeCmdClient.TBL_VEXC_LISTECMDCLIENTRow)

    ''' <summary>
    ''' Statuses of a customer exchange order shown from a receipt: validated, or in progress
    ''' (waiting for the part to be received). Joined to TalvoVia.Statut.EXC_Stock.
    ''' </summary>
    Private Enum enStatut
        VALIDE = TalvoVia.Statut.EXC_Stock.Validée
        ENCOURS = TalvoVia.Statut.EXC_Stock.EnAttenteDeReception
    End Enum

    Public Enum eTypeListeEXC

        FromRF

        FromDN

    End Enum


    Private m_numdoc As String
    Private m_manualFilter As String

    Private m_ctxDelete As New ToolStripMenuItem
    Private m_ctxClose As ToolStripMenuItem

    Sub New()
    End Sub

    Sub New(ByVal numdoc As String)
        m_numdoc = numdoc
    End Sub


    ''' <summary>
    ''' FromRF limits the list to two statuses. FromDN leaves m_manualFilter as Nothing, the same as
    ''' the parameterless constructor.
    ''' </summary>
    Sub New(ByVal typeliste As eTypeListeEXC)

        If typeliste = eTypeListeEXC.FromRF Then
            ' The enum values are concatenated as their numbers, so the condition becomes "and
            ' (idstatut = V or idstatut = E)" with the numeric ids of the two TalvoVia statuses.
            m_manualFilter = "and (idstatut = " & enStatut.VALIDE & " or idstatut = " & enStatut.ENCOURS & ")"
        ElseIf typeliste = eTypeListeEXC.FromDN Then
        End If

    End Sub


    Public Overrides Property Filter() As String
        Get
            Return m_numdoc
        End Get
        Set(ByVal value As String)
            m_numdoc = value
        End Set
    End Property

    Public Overrides ReadOnly Property HasFilter() As Boolean
        Get
            Return m_numdoc <> ""
        End Get
    End Property

    Protected Overrides ReadOnly Property Header() As String
        Get
            Return "Title_List_ExcClient"
        End Get
    End Property


    Public Overrides ReadOnly Property IDSpread() As Integer
        Get
            Return 2049
        End Get
    End Property


    Public Overrides Function me_refresh(ByVal datasetFiltre As DataSet, ByVal modeLoading As PeldeRex.eModeLoading) As CListResult
        ' Passes the condition set by the eTypeListeEXC constructor, or Nothing when none was set.
        Return rs_ExchangeClient.getListe(modeLoading, datasetFiltre, m_manualFilter)
    End Function

    Public Overrides Sub UpdateFilterRow()
        Liste.grid.Rows(0).Cells("numdoc").Value = m_numdoc
    End Sub

    Protected Overrides Sub onDoubleClickNormal()
        ctx_Open(Nothing, Nothing)
    End Sub


    Protected Overrides Sub onInitContextMenu()

        m_ctx.Items.Add(getContextOpen(AddressOf ctx_Open))
        m_ctx.Items.Add(getContextNew(AddressOf ctx_New))
        m_ctxDelete = getContextDelete(AddressOf ctx_Delete)
        m_ctx.Items.Add(m_ctxDelete)
        m_ctxClose = New ToolStripMenuItem("Close as unsettled", My.Resources.flag_red, AddressOf ctx_Close)
        m_ctx.Items.Add(m_ctxClose)
        m_ctx.Items.Add(getContextDisplayAll())

    End Sub

    ''' <summary>
    ''' Closes the customer order without confirmation, then reloads the list.
    ''' </summary>
    Private Sub ctx_Close(ByVal sender As Object, ByVal e As EventArgs)

        If isSelectedRowOK() = False Then Exit Sub

        DebutAttente()
        rs_ExchangeClient.ClotureDocument(getSelectedRow.IDCMDCLIENT)
        m_liste.RefreshData(PeldeRex.eModeLoading.REFRESH)
        FinAttente()

    End Sub

    ''' <summary>
    ''' Same confirm-then-delete flow as the exchange-order list, keyed by IDCMDCLIENT.
    ''' </summary>
    Private Sub ctx_Delete(ByVal sender As Object, ByVal e As EventArgs)

        If isSelectedRowOK() = False Then Exit Sub

        DebutAttente()

        Dim elementsToDelete As CProcess = rs_ExchangeClient.getElementsToDelete(getSelectedRow.IDCMDCLIENT)
        FinAttente()

        Dim frmignore As New FRM_ElementsToDelete2(elementsToDelete)
        If frmignore.ShowDialog() = DialogResult.OK Then
            DebutAttente()
            rs_ExchangeClient.DeleteDocument(getSelectedRow.IDCMDCLIENT)
            m_liste.RefreshData(PeldeRex.eModeLoading.REFRESH)
            FinAttente()
        End If
        frmignore.Dispose()


    End Sub

    Private Sub ctx_New(ByVal sender As Object, ByVal e As EventArgs)

        ' Creates an empty FRM_ExcClient; no selected row is needed.
        CDocMDI.create(Of FRM_ExcClient)()

    End Sub

    ''' <summary>
    ''' Returns False when nothing is selected or the selected row has a null IDCMDCLIENT.
    ''' </summary>
    Public Function isSelectedRowOK() As Boolean

        '
        ' si aucune ligne sélectionnée -> exit
        '
        If m_liste.SelectedRow Is Nothing Then
            Return False
        End If

        If getSelectedRow.IsIDCMDCLIENTNull() Then
            Return False
        End If

        Return True

    End Function

    Private Sub ctx_Open(ByVal sender As Object, ByVal e As System.EventArgs)

        If isSelectedRowOK() = False Then Exit Sub

        CDocMDI.open(Of FRM_ExcClient)(getSelectedRow.IDCMDCLIENT)

    End Sub


    Public Overrides Function getNewStatutManager() As PeldeRex.IStatutManager
        ' Supplies a new CStatutManager_EXC on each call.
        Return New CStatutManager_EXC()
    End Function

End Class
