' Implements the main MDI window's menu, context-menu and shortcut handlers, which create, open
' and list documents of each TypeDocument, open analysis, import and configuration forms, and
' route refresh or close requests between open document windows. Every "new document" handler
' records its type in lastNewDocType, and TLB_BTN_NEW_CLICK later reads that field to repeat the
' creation after checking the CATEGORIES rights table in DroitsUtilisateur. That repeat does
' nothing until one of those handlers has run. ExectuteRequest lets one document window ask the
' MDI to act on another by document type and id, and GetDocType maps a document number back to its
' type through the registered prefixes.
Imports SPM_Core.Module1
Imports TalvoVia
Imports System.IO

Partial Public Class MDI
    Inherits System.Windows.Forms.Form
	Implements IDocManager 

#Region " Code généré par le Concepteur Windows Form "

#End Region


    Private Const POS_BTN_CUSTOMERS As Integer = 14
    Private Const POS_BTN_FORWARDAGENTS As Integer = 17
    Private Const POS_BTN_SITES As Integer = 18

    ''' <summary>
    ''' Creates the document first and only then records its type, so if CreateNewDocument throws,
    ''' lastNewDocType keeps the previous type and the toolbar repeat does not pick up the failed
    ''' one.
    ''' </summary>
    Private Sub MNU_NewQuotation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_NewQuotation.Click
        Me.CreateNewDocument(TypeDocument.Quotation)
        lastNewDocType = TypeDocument.Quotation
    End Sub
    Private Sub MNU_NewDelivery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_NewDelivery.Click
        Me.CreateNewDocument(TypeDocument.DeliveryNotes)
        lastNewDocType = TypeDocument.DeliveryNotes
    End Sub
    Private Sub MNU_NewPO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_NewPO.Click
        Me.CreateNewDocument(TypeDocument.PurchaseOrder)
        lastNewDocType = TypeDocument.PurchaseOrder
    End Sub
    Private Sub MNU_NewReceipt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_NewReceipt.Click
        Me.CreateNewDocument(TypeDocument.Receipt)
        lastNewDocType = TypeDocument.Receipt
    End Sub
    Private Sub MNU_NewReq_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_NewReq.Click
        Me.CreateNewDocument(TypeDocument.Requisition)
        lastNewDocType = TypeDocument.Requisition
    End Sub
    Private Sub MNU_NewRFQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_NewRFQ.Click
        Me.CreateNewDocument(TypeDocument.RFQ)
        lastNewDocType = TypeDocument.RFQ
    End Sub

    ''' <summary>
    ''' Each "open" menu entry uses ModeOuverture.Historique and no extra argument. Only the
    ''' document type changes between these handlers.
    ''' </summary>
    Private Sub MNU_OpenDelivery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_OpenDelivery.Click
        Me.OpenFRM_OpenDoc(TypeDocument.DeliveryNotes, ModeOuverture.Historique, Nothing)
    End Sub
    Private Sub MNU_OpenPO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_OpenPO.Click
        Me.OpenFRM_OpenDoc(TypeDocument.PurchaseOrder, ModeOuverture.Historique, Nothing)
    End Sub
    Private Sub MNU_OpenQuotation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_OpenQuotation.Click
        Me.OpenFRM_OpenDoc(TypeDocument.Quotation, ModeOuverture.Historique, Nothing)
    End Sub
    Private Sub MNU_OpenReceipt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_OpenReceipt.Click
        Me.OpenFRM_OpenDoc(TypeDocument.Receipt, ModeOuverture.Historique, Nothing)
    End Sub
    Private Sub MNU_OpenReq_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_OpenReq.Click
        Me.OpenFRM_OpenDoc(TypeDocument.Requisition, ModeOuverture.Historique, Nothing)
    End Sub
    Private Sub MNU_OpenRFQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_OpenRFQ.Click
        Me.OpenFRM_OpenDoc(TypeDocument.RFQ, ModeOuverture.Historique, Nothing)
    End Sub

    ''' <summary>
    ''' Each list entry passes the same options to OpenFRM_List: extended multi-row selection in the
    ''' FarPoint spread, with the second argument False and the last argument -1. Only the document
    ''' type differs.
    ''' </summary>
    Private Sub MNU_ListDelivery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_ListDelivery.Click
        Me.OpenFRM_List(TypeDocument.DeliveryNotes, False, FarPoint.Win.Spread.OperationMode.ExtendedSelect, True, Nothing, True, -1)
    End Sub
    Private Sub MNU_ListFRQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_ListFRQ.Click
        Me.OpenFRM_List(TypeDocument.RFQ, False, FarPoint.Win.Spread.OperationMode.ExtendedSelect, True, Nothing, True, -1)
    End Sub
    Private Sub MNU_ListPO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_ListPO.Click
        Me.OpenFRM_List(TypeDocument.PurchaseOrder, False, FarPoint.Win.Spread.OperationMode.ExtendedSelect, True, Nothing, True, -1)
    End Sub
    Private Sub MNU_ListQuotation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_ListQuotation.Click
        Me.OpenFRM_List(TypeDocument.Quotation, False, FarPoint.Win.Spread.OperationMode.ExtendedSelect, True, Nothing, True, -1)
    End Sub
    Private Sub MNU_ListReceipt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_ListReceipt.Click
        Me.OpenFRM_List(TypeDocument.Receipt, False, FarPoint.Win.Spread.OperationMode.ExtendedSelect, True, Nothing, True, -1)
    End Sub
    Private Sub MNU_ListReq_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_ListReq.Click
        Me.OpenFRM_List(TypeDocument.Requisition, False, FarPoint.Win.Spread.OperationMode.ExtendedSelect, True, Nothing, True, -1)
    End Sub


    ''' <summary>
    ''' Disconnect is set before Close so that the flag is already true while the form's closing
    ''' events run, which is what separates a disconnect from a plain exit.
    ''' </summary>
    Private Sub MNU_Disco_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_Disco.Click
        Disconnect = True
        Me.Close()
    End Sub
    Private Sub MNU_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_Exit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Refresh is enabled only when the active child is a requisition with pending changes. If
    ''' there is no active child, DirectCast yields Nothing and the property access throws. If the
    ''' child is another form type, the cast throws. Both cases land in the Catch, which disables
    ''' Refresh.
    ''' </summary>
    Private Sub MNU_File2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_File2.Click
        Try
            If DirectCast(Me.ActiveMdiChild, SPM.FRM_REQUISITION).IsChangement Then

                Me.MNU_Refresh.Enabled = True
            Else
                Me.MNU_Refresh.Enabled = False

            End If
        Catch ex As System.Exception
            Me.MNU_Refresh.Enabled = False
        End Try
    End Sub

    ''' <summary>
    ''' Context-menu twin of MNU_NewQuotation_Click. It must also set lastNewDocType, or the toolbar
    ''' repeat would replay an older type.
    ''' </summary>
    Private Sub CTX_QUOT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTX_QUOT.Click
        CreateNewDocument(TypeDocument.Quotation)
        lastNewDocType = TypeDocument.Quotation
    End Sub

    Private Sub CTX_REQ_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTX_REQ.Click
        CreateNewDocument(TypeDocument.Requisition)
        lastNewDocType = TypeDocument.Requisition
    End Sub

    Private Sub CTX_RF_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTX_RF.Click
        CreateNewDocument(TypeDocument.Receipt)
        lastNewDocType = TypeDocument.Receipt
    End Sub

    Private Sub CTX_RFQ_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTX_RFQ.Click
        CreateNewDocument(TypeDocument.RFQ)
        lastNewDocType = TypeDocument.RFQ
    End Sub

    Private Sub CTX_PO2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTX_PO2.Click
        CreateNewDocument(TypeDocument.PurchaseOrder)
        lastNewDocType = TypeDocument.PurchaseOrder
    End Sub

    Private Sub CTX_DN_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTX_DN.Click
        CreateNewDocument(TypeDocument.DeliveryNotes)
        lastNewDocType = TypeDocument.DeliveryNotes
    End Sub

    ''' <summary>
    ''' Repeats the last document creation, but only if the user has creation rights for that type.
    ''' A value of zero or below in lastNewDocType means nothing is remembered, and the method
    ''' returns. The type is mapped to a category label, for example Quotation to
    ''' "Category_Quotation". The CATEGORIES rows are then scanned for a LIBELLE equal to that
    ''' label. A matching row whose CREER column evaluates true triggers CreateNewDocument. Types
    ''' outside the six cases, WorkOrder among them, exit at Case Else, so the repeat creates
    ''' nothing for them.
    ''' </summary>
    Private Sub TLB_BTN_NEW_CLICK()
        If lastNewDocType > 0 Then
            Dim CategoryLibelle As String = ""

            Select Case lastNewDocType
                Case TypeDocument.Quotation
                    CategoryLibelle = "Category_Quotation"
                Case TypeDocument.Requisition
                    CategoryLibelle = "Category_Requisition"
                Case TypeDocument.RFQ
                    CategoryLibelle = "Category_RFQ"
                Case TypeDocument.DeliveryNotes
                    CategoryLibelle = "Category_Delivery"
                Case TypeDocument.Receipt
                    CategoryLibelle = "Category_Receipt"
                Case TypeDocument.PurchaseOrder
                    CategoryLibelle = "Category_PO"
                Case Else
                    Exit Sub
            End Select

            Dim pos As Integer
            ' Every row is visited and there is no Exit For. If two rows carried the same label
            ' and both allowed creation, one document would be created for each.
            For pos = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                Dim LRW As Data.DataRow = DroitsUtilisateur.Tables("CATEGORIES").Rows(pos)
                Dim LibelleCategory As Object = DroitsUtilisateur.Tables("CATEGORIES").Rows(pos).Item("LIBELLE")
                ' LIBELLE is held as Object, so this comparison with the String label is resolved
                ' at run time.
                If LibelleCategory = CategoryLibelle Then

                    'Vérifie si l'utilisateur à le droit de créer une nouvelle catégory
                    If DroitsUtilisateur.Tables("CATEGORIES").Rows(pos).Item("CREER") Then
                        CreateNewDocument(lastNewDocType)
                    End If
                End If
                LRW = Nothing
            Next
        End If
    End Sub

    ''' <summary>
    ''' Shortcut "new" is routed through the same rights-checked repeat as the toolbar button, not
    ''' through CreateNewDocument directly.
    ''' </summary>
    Private Sub RaccourciNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        TLB_BTN_NEW_CLICK()
    End Sub

    ''' <summary>
    ''' Unlike the typed menu entries, the shortcut opens with TypeDocument.Undefined and
    ''' ModeOuverture.Normal, so no document type is preselected.
    ''' </summary>
    Private Sub RaccourciOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        OpenFRM_OpenDoc(TypeDocument.Undefined, ModeOuverture.Normal, Nothing)
    End Sub

    ''' <summary>
    ''' Same as the open shortcut, but passes TypeDocument.AnyPn instead of Undefined.
    ''' </summary>
    Private Sub RaccourciOpenPN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        OpenFRM_OpenDoc(TypeDocument.AnyPn, ModeOuverture.Normal, Nothing)
    End Sub

    Private Sub MNU_AIDE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_AIDE.Click

    End Sub
    Private Sub MNU_ShortCuts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_ShortCuts.Click
        ' The path is resolved against the application folder, not the process's current working
        ' directory.
        System.Diagnostics.Process.Start(Path.Combine(My.Application.Info.DirectoryPath, "Support\Shortcuts.htm"))
    End Sub
    ''' <summary>
    ''' The kit builder is reached through OpenFRM_OpenKit rather than the typed open or list
    ''' helpers.
    ''' </summary>
    Private Sub MNU_KitBuilder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_KitBuilder.Click
        OpenFRM_OpenKit()
    End Sub
    ''' <summary>
    ''' Records WorkOrder as the last type. TLB_BTN_NEW_CLICK has no category for it, so a later
    ''' toolbar repeat after this handler does nothing.
    ''' </summary>
    Private Sub MNU_WoNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_WoNew.Click
        CreateNewDocument(TypeDocument.WorkOrder)
        lastNewDocType = TypeDocument.WorkOrder
    End Sub
    ''' <summary>
    ''' This is the one list call here whose second argument is True. The work-order list under
    ''' mnu_wo_list passes False.
    ''' </summary>
    Private Sub MNU_WoExisting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_WoExisting.Click
        OpenFRM_List(TypeDocument.WorkOrder, True, FarPoint.Win.Spread.OperationMode.ExtendedSelect, True, Nothing, True, -1)
    End Sub


    ''' <summary>
    ''' Returns the typeDoc of the first DocumentsInfos entry whose prefix starts numdoc, ignoring
    ''' case, or -1 when none matches. Entries with an empty prefix are skipped, and so are entries
    ''' longer than numdoc, which keeps Substring in range. Example: with a prefix "ab" and numdoc
    ''' "AB0042", the first two characters "AB" equal "AB" after upper-casing, so that entry's type
    ''' is returned. When one prefix begins another, the order of DocumentsInfos decides which wins.
    ''' numdoc must not be Nothing, because its Length is read.
    ''' </summary>
    Public Shared Function GetDocType(ByVal numdoc As String) As Integer
        For Each docinfo As DocumentInfos In DocumentsInfos
            If docinfo.prefixDoc.Length > 0 AndAlso numdoc.Length >= docinfo.prefixDoc.Length Then
                Dim prefixe As String = numdoc.Substring(0, docinfo.prefixDoc.Length).ToUpper
                If prefixe = docinfo.prefixDoc.ToUpper Then
                    Return docinfo.typeDoc
                End If
            End If
        Next
        Return -1
    End Function


    ''' <summary>
    ''' Opens the publication list as a modeless MDI child. Setting MdiParent before Show makes it
    ''' open inside this window.
    ''' </summary>
    Private Sub MNU_PN_PUBLICATION_LIST_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_PN_PUBLICATION_LIST.Click
        Dim frm As New FRM_Publication
        frm.MdiParent = Me
        frm.Show()
    End Sub
    ''' <summary>
    ''' Opens the same PO status form as MNU_POStatus_Click, from the MNU_TestPOStatus entry.
    ''' </summary>
    Private Sub MenuItem8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MNU_TestPOStatus.Click
        Dim frm As New FRM_POStatus
        frm.MdiParent = Me
        frm.Show()
    End Sub


    Private Sub MNU_POStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_POStatus.Click
        Dim frm As New FRM_POStatus
        frm.MdiParent = Me
        frm.Show()
    End Sub

    ''' <summary>
    ''' Shown modally with no MdiParent, so it opens as a separate dialog and blocks the main window
    ''' until it is closed.
    ''' </summary>
    Private Sub MNU_TESTBANDEPASSANTE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MNU_TESTBANDEPASSANTE.Click
        Dim frm As New FRM_BandWidth
        frm.ShowDialog()
    End Sub


    ''' <summary>
    ''' Repair requisitions are created through CDocMDI.create, not CreateNewDocument, so this
    ''' handler leaves lastNewDocType unchanged.
    ''' </summary>
    Private Sub mnu_rep_newReq_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_rep_newReq.Click
        CDocMDI.create(Of FRM_RepairReq)()
    End Sub

    Private Sub mnu_binNumberManagement_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_binNumberManagement.Click
        Dim frm As New FRM_BinNumberManagement
        frm.MdiParent = Me
        frm.Show()
    End Sub

    ''' <summary>
    ''' The webStore fill call is bracketed by DebutAttente and FinAttente(False).
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DebutAttente()
        webStore.fillDN()
        FinAttente(False)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DebutAttente()
        webStore.fillRF()
        FinAttente(False)
    End Sub

    ''' <summary>
    ''' Repair requisitions and repair orders open and list through the same helpers as the other
    ''' document types, using their own TypeDocument values.
    ''' </summary>
    Private Sub mnu_rep_openReq_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_rep_openReq.Click
        OpenFRM_OpenDoc(TypeDocument.RepairRequisition, ModeOuverture.Historique, Nothing)
    End Sub
    Private Sub mnu_rep_listReq_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_rep_listReq.Click
        OpenFRM_List(TypeDocument.RepairRequisition, False, FarPoint.Win.Spread.OperationMode.ExtendedSelect, True, Nothing, True, -1)
    End Sub
    Private Sub mnu_rep_openRO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_rep_openRO.Click
        OpenFRM_OpenDoc(TypeDocument.RepairOrder, ModeOuverture.Historique, Nothing)
    End Sub
    ''' <summary>
    ''' Like repair requisitions, new repair orders go through CDocMDI.create and do not touch
    ''' lastNewDocType.
    ''' </summary>
    Private Sub mnu_rep_newRO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_rep_newRO.Click
        CDocMDI.create(Of FRM_RepairOrder)()
    End Sub
    Private Sub mnu_rep_listRO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_rep_listRO.Click
        OpenFRM_List(TypeDocument.RepairOrder, False, FarPoint.Win.Spread.OperationMode.ExtendedSelect, True, Nothing, True, -1)
    End Sub

    ''' <summary>
    ''' Lets a document window ask for an action on another open document. Children that do not
    ''' implement IDoc fail the cast and are skipped. The first child whose DocType and Id both
    ''' match the request receives refresh or forceClose, and the loop stops, so at most one window
    ''' is affected. A matching request of any other type throws. If nothing matches, nothing
    ''' happens. At the end, focus goes back to the requesting form when one was given, not to the
    ''' target.
    ''' </summary>
    Public Sub ExectuteRequest(ByVal sender As System.Windows.Forms.Form, ByVal requete As CRequestObject) Implements IDocManager.ExectuteRequest
        Dim formToFocus As System.Windows.Forms.Form = Nothing

        For Each frm As System.Windows.Forms.Form In Me.MdiChildren
            Dim docform As IDoc
            Try
                docform = DirectCast(frm, IDoc)
            Catch ex As System.Exception
                'LOG frm "inconnu" -> pas grave
                Continue For
            End Try
            ' Both keys must match. The same Id under a different document type is treated as
            ' another document.
            If docform.DocType = requete.DocTypeCible AndAlso docform.Id = requete.Id Then
                Select Case requete.RequestType
                    Case eRequestType.Refresh
                        docform.refresh(requete)
                        formToFocus = frm
                    Case eRequestType.ForceClose
                        docform.forceClose(requete)
                        formToFocus = frm
                    Case Else
                        Throw New System.Exception("MDI.ExecuteRequest : type '" & requete.RequestType.ToString & "' non géré.")
                End Select
                Exit For
            End If
        Next

        ' The sender may be Nothing, for example for a request that does not come from a form. In
        ' that case focus is left as it is.
        If Not sender Is Nothing Then
            sender.Focus()
        End If

    End Sub

    Private Sub MenuItem8_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        Dim frm As New FRM_SerialNumberFinder
        frm.MdiParent = Me
        frm.Show()
    End Sub

    ''' <summary>
    ''' Opens the attachment dialog modally with a fixed title argument.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frm As New FRM_Attachment("TearDown Report")
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' This form and several below take their parent from m_MDI rather than Me.
    ''' </summary>
    Private Sub ctx_searchVendorFromPN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_searchVendorFromPN.Click
        Dim frm As New FRM_SearchVendorFromRef
        frm.MdiParent = m_MDI
        frm.Show()
    End Sub

    ''' <summary>
    ''' Exchange client flats and costs are created through shared factory methods on FRM_ExcClient
    ''' rather than through CreateNewDocument.
    ''' </summary>
    Private Sub mnu_exc_newFlatClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_exc_newFlatClient.Click
        FRM_ExcClient.CreateFlat()
    End Sub

    Private Sub mnu_exc_listFlatClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_exc_listFlatClient.Click
        OpenFRM_List(TypeDocument.ExchangeClient, False, FarPoint.Win.Spread.OperationMode.ExtendedSelect, True, Nothing, True, -1)
    End Sub

    Private Sub mnu_exc_listEO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_exc_listEO.Click
        OpenFRM_List(TypeDocument.ExchangeOrder, False, FarPoint.Win.Spread.OperationMode.ExtendedSelect, True, Nothing, True, -1)
    End Sub

    Private Sub mnu_exc_flatClientCost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_exc_flatClientCost.Click
        FRM_ExcClient.CreateCost()
    End Sub

    ''' <summary>
    ''' The list form loads its data in open(). It is shown only when open() returns True, otherwise
    ''' it is never displayed.
    ''' </summary>
    Private Sub mnu_exc_listCostClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ListForm As New FRM_DocListe(FRM_DocListe.ETypeNewList.ExchangeClientCost, FRM_DocListe.EModeListe.Standard)
        ListForm.MdiParent = Me
        If ListForm.open() Then ListForm.Show()
    End Sub

    ''' <summary>
    ''' Loads the elements that would be deleted and lists them in a modal confirmation form.
    ''' Deletion runs only when the user answers OK, and it uses the same argument that was passed
    ''' to load.
    ''' </summary>
    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim deleteModel As New TalvoVia.CDeleter2(Of TalvoVia.CDeleteDoc_RO)
        Dim result As DialogResult
        Dim deleteForm As New FRM_ElementsToDelete2(deleteModel.load(45))
        result = deleteForm.ShowDialog()
        If result = Windows.Forms.DialogResult.OK Then
            deleteModel.delete(45)
        End If
    End Sub
    ''' <summary>
    ''' Starts telemaintenance.exe from the application folder. Any failure to start the process,
    ''' such as a missing file, is swallowed, so the menu entry then has no visible effect.
    ''' </summary>
    Private Sub mnu_telemaintenance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_telemaintenance.Click
        Dim processname As String
        processname = My.Application.Info.DirectoryPath
        processname = processname & "\telemaintenance.exe"
        Try
            System.Diagnostics.Process.Start(processname)
        Catch ex As System.Exception
            '---au cas ou c'est un exe renommé par telemaintenance_<filcode>.exe----
        End Try
    End Sub
    ''' <summary>
    ''' Exchange orders and exchange clients are opened in history mode like the other document
    ''' types.
    ''' </summary>
    Private Sub mnu_exc_openEO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_exc_openEO.Click
        OpenFRM_OpenDoc(TypeDocument.ExchangeOrder, ModeOuverture.Historique, Nothing)
    End Sub

    Private Sub mnu_exc_openExc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_exc_openExc.Click
        OpenFRM_OpenDoc(TypeDocument.ExchangeClient, ModeOuverture.Historique, Nothing)
    End Sub

    ''' <summary>
    ''' The statistics, vendor, restocking and inter-outlet analysis entries each open a new
    ''' modeless MDI child. Repeated clicks open more instances, because no existing window is
    ''' reused.
    ''' </summary>
    Private Sub mnu_statistics_process_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_statistics_process.Click
        Dim frm As New FRM_Statistics
        frm.MdiParent = Me
        frm.Show()
    End Sub

    Private Sub mnu_statistics_vendor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_statistics_vendor.Click
        Dim frm As New FRM_VendorAnalysis
        frm.MdiParent = Me
        frm.Show()
    End Sub

    Private Sub MenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem20.Click
        Dim frm As New FRM_Stat_Reappro
        frm.MdiParent = Me
        frm.Show()
    End Sub

    Private Sub MenuItem22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem22.Click
        Dim frm As New FRM_InterOutletAnalysis
        frm.MdiParent = Me
        frm.Show()
    End Sub

    ''' <summary>
    ''' Context help is asked for the active MDI child, which is Nothing when no child is open.
    ''' </summary>
    Private Sub MNU_HELP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_HELP.Click
        CHelp.getInstance.ShowHelp(Me.ActiveMdiChild)
    End Sub

    ''' <summary>
    ''' Work orders can also be created here through CDocMDI.create. Unlike MNU_WoNew_Click, this
    ''' does not record lastNewDocType.
    ''' </summary>
    Private Sub mnu_wo_new_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_wo_new.Click
        CDocMDI.create(Of Frm_WorkOrder)()
    End Sub

    Private Sub mnu_wo_list_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_wo_list.Click
        OpenFRM_List(TypeDocument.WorkOrder, False, FarPoint.Win.Spread.OperationMode.ExtendedSelect, True, Nothing, True, -1)
    End Sub

    Private Sub Button1_Click_3(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frm As New frm_testErrorProvider01
        frm.Show()
    End Sub


    Private Sub mnu_wo_open_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_wo_open.Click
        OpenFRM_OpenDoc(TypeDocument.WorkOrder, ModeOuverture.Historique, Nothing)
    End Sub

    Private Sub ctx_accounting_annualBreak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_accounting_annualBreak.Click
        Dim frm As New FRM_RuptureAnnuelleFacturation
        frm.MdiParent = m_MDI
        frm.Show()
    End Sub

    Private Sub Button1_Click_4(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frm As New frm_numdocManager
        frm.MdiParent = m_MDI
        frm.Show()
    End Sub

    ''' <summary>
    ''' This form is displayed by its own open method with empty strings and False, not by calling
    ''' Show here.
    ''' </summary>
    Private Sub mnu_generaldata_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_generaldata.Click
        Dim frm As New FRM_GeneralData
        frm.MdiParent = Me
        frm.open("", "", False)
    End Sub

    Private Sub mnu_format_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_format.Click
        Dim frm As New frm_numdocManager
        frm.MdiParent = m_MDI
        frm.Show()
    End Sub

    ''' <summary>
    ''' Runs the part-number import wizard modally. HelpRequested is wired before the wizard is
    ''' shown, so a help request inside it reaches CHelp with the wizard as sender.
    ''' </summary>
    Private Sub mnu_pnimport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_pnimport.Click
        Dim frm As New AMS_Wizard.FRM_Wiz
        AddHandler frm.HelpRequested, AddressOf Me.HelpRequested
        frm.setWizardProcess(New CWizardProcess_PNImport(New CWiz_importObject_PNImport))
        frm.ShowDialog()
    End Sub

    Private Sub mnu_sendmessage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_sendmessage.Click
        Dim frm As New frm_sendMessage
        frm.Show()

    End Sub
    ''' <summary>
    ''' Forwards the raising control or form as the help context, so the help shown depends on where
    ''' the request came from.
    ''' </summary>
    Private Sub HelpRequested(ByVal sender As Object, ByVal e As HelpEventArgs)
        CHelp.getInstance.ShowHelp(sender)
    End Sub

    Private Sub cbx_stock_stockAnalysis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_STOCKANALYSIS.Click
        Dim frm As New frm_stockAnalysis
        frm.MdiParent = m_MDI
        frm.Show()
    End Sub


    ''' <summary>
    ''' Customers, vendors, contacts and forwarding agents are created through shared CreateNew
    ''' methods on their forms. None of these changes lastNewDocType.
    ''' </summary>
    Private Sub MNU_NEW_CUSTOMER_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MNU_NEW_CUSTOMER.Click
        FRM_CUSTOMER.CreateNew()
    End Sub

    Private Sub MNU_NEW_VENDOR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MNU_NEW_VENDOR.Click
        FRM_VENDOR.CreateNew()
    End Sub

    Private Sub MNU_NEW_CONTACT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MNU_NEW_CONTACT.Click
        FRM_Contact.CreateNew()
    End Sub

    Private Sub MNU_NEW_FORWARDING_AGENT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MNU_NEW_FORWARDING_AGENT.Click
        FRM_ForwardAgent.CreateNew()
    End Sub

    Private Sub Button1_Click_5(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frm As New frm_exclusiviteClient
        frm.Show()
    End Sub

    ''' <summary>
    ''' Toggles the recent-documents panel. MNU_WINDOWS_Popup reads the same Visible flag to draw
    ''' the check mark.
    ''' </summary>
    Private Sub MNU_RECENT_DOC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_RECENT_DOC.Click
        If UsR_RecentDoc1.Visible Then
            UsR_RecentDoc1.Visible = False
        Else
            UsR_RecentDoc1.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Exclusivity, compensation rates, exchange rate import and SMTP setup open as modal dialogs
    ''' outside the MDI area.
    ''' </summary>
    Private Sub MNU_EXCLUSIVITY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_EXCLUSIVITY.Click
        Dim frm As New frm_exclusiviteClient
        frm.ShowDialog()
    End Sub

    Private Sub MNU_COMPENSATION_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_COMPENSATION.Click
        Dim frm As New frm_CompensationRateManager
        frm.ShowDialog()
    End Sub

    Private Sub mnu_BCE_ExchangeRatesImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_BCE_ExchangeRatesImport.Click
        Dim form As New FRM_ExchangeRateImport
        form.ShowDialog()
    End Sub

    Private Sub mnu_smtp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_smtp.Click
        Dim frm As New frm_SmtpConfigurator
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Asks each MDI child in turn to close.
    ''' </summary>
    Private Sub MenuItem28_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MNU_CLOSE_ALL.Click
        For Each de As Form In Me.MdiChildren
            de.Close()
        Next
    End Sub

    ''' <summary>
    ''' Runs each time the Windows menu opens, so its state always reflects the current windows.
    ''' Cascade, Tile and Close All are enabled only when at least one MDI child exists. For
    ''' example, zero children gives a length of 0, and all three are disabled.
    ''' </summary>
    Private Sub MNU_WINDOWS_Popup(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_WINDOWS.Popup
        MNU_RECENT_DOC.Checked = UsR_RecentDoc1.Visible
        Dim enable As Boolean = Me.MdiChildren.GetLength(0) > 0
        MNU_CASCADE.Enabled = enable
        MNU_TILE.Enabled = enable
        MNU_CLOSE_ALL.Enabled = enable
    End Sub

    ''' <summary>
    ''' Same wizard pattern as the part-number import, but with the stock import process and its
    ''' import object.
    ''' </summary>
    Private Sub mnu_stockimport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_stockimport.Click
        Dim frm As New AMS_Wizard.FRM_Wiz
        AddHandler frm.HelpRequested, AddressOf Me.HelpRequested
        frm.setWizardProcess(New CWizardProcess_StockImport(New CWiz_StockImportObject))
        frm.ShowDialog()
    End Sub


    ''' <summary>
    ''' Opens a list through FRM_NewList with a list-description object for quotations. The
    ''' requisition handler below differs only in that object.
    ''' </summary>
    Private Sub mnu_listquotation_new_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FRM_NewList.Open(New CListInfos_Quotation)
    End Sub
    Private Sub mnu_listRequisition_new_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FRM_NewList.Open(New CListInfos_Requisition)
    End Sub

    ''' <summary>
    ''' The reminder list loads its data through initByAll before it is attached and shown.
    ''' </summary>
    Private Sub MNU_REMINDER_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_REMINDER.Click
        Dim frmReminderList As New FRM_REMINDER()
        frmReminderList.initByAll()
        frmReminderList.MdiParent = SPM.m_MDI
        frmReminderList.Show()
    End Sub

    ''' <summary>
    ''' All the lead-time and synoptic analysis entries open the same frm_stat_LeadtimePerformance
    ''' form. The CLTPref object passed to the constructor is the only thing that selects which
    ''' analysis it shows, and the second argument is always Nothing here.
    ''' </summary>
    Private Sub mnu_supplierLeadtimeAnalysis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_supplierLeadtimeAnalysis.Click


        Dim frm As SPM.frm_stat_LeadtimePerformance
        frm = New SPM.frm_stat_LeadtimePerformance(New CLTPref_supplier, Nothing)
        frm.MdiParent = SPM.m_MDI
        frm.Show()
    End Sub

    Private Sub MenuItem31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem31.Click
        Dim frm As SPM.frm_stat_LeadtimePerformance
        frm = New SPM.frm_stat_LeadtimePerformance(New CLTPref_supplier_stat, Nothing)
        frm.MdiParent = SPM.m_MDI
        frm.Show()
    End Sub

    Private Sub MenuItem36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem36.Click
        Dim frm As SPM.frm_stat_LeadtimePerformance
        frm = New SPM.frm_stat_LeadtimePerformance(New CLTPref_sales_delay, Nothing)
        frm.MdiParent = SPM.m_MDI
        frm.Show()
    End Sub

    Private Sub MenuItem37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem37.Click
        Dim frm As SPM.frm_stat_LeadtimePerformance
        frm = New SPM.frm_stat_LeadtimePerformance(New CLTPref_stales_delay_perCustomer, Nothing)
        frm.MdiParent = SPM.m_MDI
        frm.Show()
    End Sub

    Private Sub MenuItem38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem38.Click
        Dim frm As SPM.frm_stat_LeadtimePerformance
        frm = New SPM.frm_stat_LeadtimePerformance(New CLTPref_purchases_delay, Nothing)
        frm.MdiParent = SPM.m_MDI
        frm.Show()
    End Sub

    Private Sub MenuItem39_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem39.Click
        Dim frm As SPM.frm_stat_LeadtimePerformance
        frm = New SPM.frm_stat_LeadtimePerformance(New CLTPref_purchases_delay_perCustomer, Nothing)
        frm.MdiParent = SPM.m_MDI
        frm.Show()

    End Sub

    Private Sub MenuItem40_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem40.Click
        Dim frm As SPM.frm_stat_LeadtimePerformance
        frm = New SPM.frm_stat_LeadtimePerformance(New CLTPref_dispatching_delay, Nothing)
        frm.MdiParent = SPM.m_MDI
        frm.Show()

    End Sub

    Private Sub MenuItem41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem41.Click
        Dim frm As SPM.frm_stat_LeadtimePerformance
        frm = New SPM.frm_stat_LeadtimePerformance(New CLTPref_dispatching_delay_perCustomer, Nothing)
        frm.MdiParent = SPM.m_MDI
        frm.Show()

    End Sub
    Private Sub MenuItem42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem42.Click
        Dim frm As SPM.frm_stat_LeadtimePerformance
        frm = New SPM.frm_stat_LeadtimePerformance(New CLTPref_total_delay, Nothing)
        frm.MdiParent = SPM.m_MDI
        frm.Show()


    End Sub

    Private Sub MenuItem43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem43.Click
        Dim frm As SPM.frm_stat_LeadtimePerformance
        frm = New SPM.frm_stat_LeadtimePerformance(New CLTPref_total_delay_perCustomer, Nothing)
        frm.MdiParent = SPM.m_MDI
        frm.Show()
    End Sub
    ''' <summary>
    ''' Shows the stored license value from the SPMLicense registry entry, using an empty string
    ''' when it is absent. The edited text is written back only when the dialog returns OK, so
    ''' Cancel leaves the registry untouched.
    ''' </summary>
    Private Sub MNU_LICENCE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_LICENCE.Click
        Dim frm As New FormLicence
        frm.m_License.Text = m_SPMRegistryKey.GetValue("SPMLicense", "").ToString
        If frm.ShowDialog = DialogResult.OK Then
            m_SPMRegistryKey.SetValue("SPMLicense", frm.m_License.Text)
        End If
    End Sub

    ''' <summary>
    ''' Sales analysis opens as a modeless MDI child under SPM.m_MDI.
    ''' </summary>
    Private Sub MenuItem45_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem45.Click
        Dim frm As New frm_salesAnalysis
        frm.MdiParent = SPM.m_MDI
        frm.Show()
    End Sub

    ''' <summary>
    ''' Same analysis form, with the requisition-evaluation and sales-synoptic preference objects
    ''' selecting stat or detail views.
    ''' </summary>
    Private Sub MenuItem48_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem48.Click
        Dim frm As SPM.frm_stat_LeadtimePerformance
        frm = New SPM.frm_stat_LeadtimePerformance(New CLTPref_req_evaluation_stat, Nothing)
        frm.MdiParent = SPM.m_MDI
        frm.Show()

    End Sub

    Private Sub MenuItem49_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem49.Click
        Dim frm As SPM.frm_stat_LeadtimePerformance
        frm = New SPM.frm_stat_LeadtimePerformance(New CLTPref_req_evaluation_detail, Nothing)
        frm.MdiParent = SPM.m_MDI
        frm.Show()
    End Sub

    Private Sub MenuItem51_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem51.Click
        Dim frm As SPM.frm_stat_LeadtimePerformance
        frm = New SPM.frm_stat_LeadtimePerformance(New CLTPref_sales_synoptic_stat, Nothing)
        frm.MdiParent = SPM.m_MDI
        frm.Show()

    End Sub

    Private Sub MenuItem52_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem52.Click
        Dim frm As SPM.frm_stat_LeadtimePerformance
        frm = New SPM.frm_stat_LeadtimePerformance(New CLTPref_sales_synoptic_detail, Nothing)
        frm.MdiParent = SPM.m_MDI
        frm.Show()

    End Sub

    ''' <summary>
    ''' Opens an item form for one fixed constructor argument as an MDI child.
    ''' </summary>
    Private Sub Button1_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frm As New frm_Item(130155)
        frm.MdiParent = m_MDI
        frm.Show()
    End Sub


    ''' <summary>
    ''' The customer search dialog is owned by this window through ShowDialog(Me). The Using block
    ''' disposes it as soon as the modal session ends.
    ''' </summary>
    Private Sub cbx_open_customer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_open_customer.Click
        Using frm As New frm_openTiers(frm_openTiers.eSearchMode.customer, True)
        frm.ShowDialog(Me)
        End Using
    End Sub

End Class
