Imports SPM_Core.Module1
Imports TalvoVia
Imports FarPoint.Win.Spread

''' <summary>
''' The main window's own ways into the documents: a new document of a type, an existing one by
''' id, the list of a type, and the toolbar and menu commands applied to the active document.
''' </summary>
Partial Public Class MDI
    Inherits System.Windows.Forms.Form

#Region "Documents"

    ''' <summary>
    ''' Opens an empty document of the given type, in creation mode, and gives its window.
    ''' </summary>
    Public Function CreateNewDocument(ByVal typeDoc As TypeDocument) As Form
        Dim Document As Form = Nothing
        DebutAttente()
        Try
            Select Case typeDoc
                Case TypeDocument.Quotation
                    Dim frm As New FRM_QUOTATION()
                    frm.Mode = ModeOuverture.Creation
                    frm.IDQuotation = 0
                    AfficheDocument(frm)
                    Document = frm
                Case TypeDocument.Requisition
                    Dim frm As New FRM_REQUISITION()
                    frm.Mode = ModeOuverture.Creation
                    frm.IDRequisition = 0
                    AfficheDocument(frm)
                    Document = frm
                Case TypeDocument.RFQ
                    Dim frm As New FRM_RFQ()
                    frm.Mode = ModeOuverture.Creation
                    frm.IDRFQ = 0
                    AfficheDocument(frm)
                    Document = frm
                Case TypeDocument.PurchaseOrder
                    Dim frm As New FRM_PO(ModeOuverture.Creation, 0)
                    frm.MdiParent = Me
                    If frm.open() Then frm.Show()
                    Document = frm
                Case TypeDocument.Receipt
                    Dim frm As New FRM_RECEIPT()
                    frm.Mode = ModeOuverture.Creation
                    frm.IDReception = 0
                    AfficheDocument(frm)
                    Document = frm
                Case TypeDocument.Delivery
                    Dim frm As New FRM_DELIVERY()
                    frm.Mode = ModeOuverture.Creation
                    frm.IDExpedition = 0
                    AfficheDocument(frm)
                    Document = frm
                Case TypeDocument.VendorInvoice
                    Dim frm As New FRM_VendorInvoice()
                    frm.Mode = ModeOuverture.Creation
                    frm.IDFacture = 0
                    AfficheDocument(frm)
                    Document = frm
                Case TypeDocument.CustomerInvoice
                    Dim frm As New frm_customerInvoice()
                    frm.Mode = ModeOuverture.Creation
                    frm.IDFacture = 0
                    AfficheDocument(frm)
                    Document = frm
                Case TypeDocument.WorkOrder
                    Document = CDocMDI.create(Of Frm_WorkOrder)()
                Case TypeDocument.RepairRequisition
                    Document = CDocMDI.create(Of FRM_RepairReq)()
                Case TypeDocument.RepairOrder
                    Document = CDocMDI.create(Of FRM_RepairOrder)()
                Case TypeDocument.ExchangeClient
                    Document = CDocMDI.create(Of FRM_ExcClient)()
                Case TypeDocument.ExchangeOrder
                    Document = CDocMDI.create(Of FRM_ExcFour)()
            End Select
        Finally
            FinAttente(False)
        End Try
        Return Document
    End Function

    ''' <summary>
    ''' Opens the document of the given type and id in the given mode.
    ''' </summary>
    Public Sub openDoc(ByVal typeDoc As TypeDocument, ByVal id As Integer, ByVal mode As SPM_Core.Module1.ModeOuverture)
        DebutAttente()
        Try
            Select Case typeDoc
                Case TypeDocument.Quotation
                    Dim frm As New FRM_QUOTATION()
                    frm.Mode = mode
                    frm.IDQuotation = id
                    AfficheDocument(frm)
                Case TypeDocument.Requisition
                    Dim frm As New FRM_REQUISITION()
                    frm.Mode = mode
                    frm.IDRequisition = id
                    AfficheDocument(frm)
                Case TypeDocument.RFQ
                    Dim frm As New FRM_RFQ()
                    frm.Mode = mode
                    frm.IDRFQ = id
                    AfficheDocument(frm)
                Case TypeDocument.PurchaseOrder
                    ' FRM_PO takes CONSULT (the consultation modes) for its consolidation view: the
                    ' order opens as the PO list opens it, its mode then set by the user's rights.
                    Dim frm As New FRM_PO(SPM_Core.Module1.ModeOuverture.Modification, id)
                    frm.MdiParent = Me
                    If frm.open() Then frm.Show()
                Case TypeDocument.Receipt
                    Dim frm As New FRM_RECEIPT()
                    frm.Mode = mode
                    frm.IDReception = id
                    AfficheDocument(frm)
                Case TypeDocument.Delivery
                    Dim frm As New FRM_DELIVERY()
                    frm.Mode = mode
                    frm.IDExpedition = id
                    AfficheDocument(frm)
                Case TypeDocument.PN
                    Dim frm As New FRM_PN()
                    frm.Mode = mode
                    frm.IDPN = id
                    AfficheDocument(frm)
                Case TypeDocument.VendorInvoice
                    Dim frm As New FRM_VendorInvoice()
                    frm.Mode = mode
                    frm.IDFacture = id
                    AfficheDocument(frm)
                Case TypeDocument.CreditNoteVendor
                    Dim frm As New FRM_VendorInvoice(True)
                    frm.Mode = mode
                    frm.IDFacture = id
                    AfficheDocument(frm)
                Case TypeDocument.CustomerInvoice
                    Dim frm As New frm_customerInvoice()
                    frm.Mode = mode
                    frm.IDFacture = id
                    AfficheDocument(frm)
                Case TypeDocument.CreditNoteClient
                    Dim frm As New frm_customerInvoice(True)
                    frm.Mode = mode
                    frm.IDFacture = id
                    AfficheDocument(frm)
                Case TypeDocument.WorkOrder
                    CDocMDI.open(Of Frm_WorkOrder)(id)
                Case TypeDocument.RepairRequisition
                    CDocMDI.open(Of FRM_RepairReq)(id)
                Case TypeDocument.RepairOrder
                    CDocMDI.open(Of FRM_RepairOrder)(id)
                Case TypeDocument.ExchangeClient
                    CDocMDI.open(Of FRM_ExcClient)(id)
                Case TypeDocument.ExchangeOrder
                    CDocMDI.open(Of FRM_ExcFour)(id)
            End Select
        Finally
            FinAttente(False)
        End Try
    End Sub

    ''' <summary>
    ''' A document form whose Mode and id are set: it opens inside the main window.
    ''' </summary>
    Private Sub AfficheDocument(ByVal frm As Form)
        frm.MdiParent = Me
        frm.Show()
    End Sub

    ''' <summary>
    ''' Opens the list of a type of document or third party (FRM_Liste), or the document list
    ''' (FRM_DocListe) of the types that have one.
    ''' </summary>
    Public Sub OpenFRM_List(ByVal typeDoc As TypeDocument, ByVal ModeSelection As Boolean, ByVal ModeSelectionSpread As OperationMode, _
                            ByVal DisplayFiltre As Boolean, ByVal Filtre As String(), ByVal CloseWhenSelect As Boolean, ByVal IDSite As Integer)
        Dim Type As FRM_Liste.TypeListe
        Select Case typeDoc
            Case TypeDocument.Customers : Type = FRM_Liste.TypeListe.ListeClient
            Case TypeDocument.Vendors : Type = FRM_Liste.TypeListe.ListeFournisseur
            Case TypeDocument.Sites : Type = FRM_Liste.TypeListe.ListeSite
            Case TypeDocument.stores : Type = FRM_Liste.TypeListe.ListeDepot
            Case TypeDocument.contacts : Type = FRM_Liste.TypeListe.ListeContact
            Case TypeDocument.forwardagents : Type = FRM_Liste.TypeListe.ListeTransitaire
            Case TypeDocument.PN, TypeDocument.PurchaseNoticeReturned : Type = FRM_Liste.TypeListe.ListePN
            Case TypeDocument.Quotation : Type = FRM_Liste.TypeListe.ListeQuotation
            Case TypeDocument.RFQ : Type = FRM_Liste.TypeListe.ListeRFQ
            Case TypeDocument.Requisition : Type = FRM_Liste.TypeListe.ListeRequisition
            Case TypeDocument.PurchaseOrder : Type = FRM_Liste.TypeListe.ListePO
            Case TypeDocument.Receipt : Type = FRM_Liste.TypeListe.ListeReception
            Case TypeDocument.Delivery : Type = FRM_Liste.TypeListe.ListeExpedition
            Case TypeDocument.repairquotation : Type = FRM_Liste.TypeListe.ListeRepairQuotation
            Case TypeDocument.VendorInvoice : Type = FRM_Liste.TypeListe.ListeFactureFournisseur
            Case TypeDocument.CustomerInvoice : Type = FRM_Liste.TypeListe.ListeFactureClient
            Case TypeDocument.CreditNoteVendor : Type = FRM_Liste.TypeListe.ListeCreditNoteFournisseur
            Case TypeDocument.CreditNoteClient : Type = FRM_Liste.TypeListe.ListeCreditNoteClient
            Case TypeDocument.RepairRequisition
                FRM_DocListe.Open(FRM_DocListe.ETypeNewList.RepairRequisition, FRM_DocListe.EModeListe.Standard)
                Return
            Case TypeDocument.RepairOrder
                FRM_DocListe.Open(FRM_DocListe.ETypeNewList.RepairOrder, FRM_DocListe.EModeListe.Standard)
                Return
            Case TypeDocument.ExchangeClient
                FRM_DocListe.Open(FRM_DocListe.ETypeNewList.ExchangeClientFlat, FRM_DocListe.EModeListe.Standard)
                Return
            Case TypeDocument.ExchangeOrder
                FRM_DocListe.Open(FRM_DocListe.ETypeNewList.EO, FRM_DocListe.EModeListe.Standard)
                Return
            Case TypeDocument.WorkOrder
                FRM_DocListe.Open(FRM_DocListe.ETypeNewList.WO, FRM_DocListe.EModeListe.Standard)
                Return
            Case Else
                Return
        End Select
        Dim Liste As FRM_Liste.Liste
        Liste.TypeListe = Type
        Dim frm As New FRM_Liste(Liste, ModeSelection, ModeSelectionSpread, DisplayFiltre, Filtre, CloseWhenSelect, IDSite)
        frm.MdiParent = Me
        frm.Open()
    End Sub

    ''' <summary>
    ''' Opens a kit: the part number is chosen in the kit list, then its kit form opens.
    ''' </summary>
    Private Sub OpenFRM_OpenKit()
        Dim Liste As FRM_Liste.Liste
        Liste.TypeListe = FRM_Liste.TypeListe.ListePNKit
        Dim frm As New FRM_Liste(Liste, False, OperationMode.SingleSelect, True, Nothing, True, -1)
        frm.MdiParent = Me
        frm.Open()
    End Sub

#End Region

#Region "Commandes sur le document actif"

    ''' <summary>
    ''' The active child when it is a document, Nothing otherwise.
    ''' </summary>
    Private ReadOnly Property DocumentActif() As I_MdiDocument
        Get
            Return TryCast(Me.ActiveMdiChild, I_MdiDocument)
        End Get
    End Property

    Private Sub MNU_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_Save.Click
        ' The menu and the toolbar leave the focus in the box typed last, and Mono's Validate() does nothing: that box
        ' is validated first, as Windows' Validate() does, so that its binding writes its value back before the save.
        If Type.GetType("Mono.Runtime") IsNot Nothing AndAlso Me.ActiveMdiChild IsNot Nothing Then ValideControleActif(Me.ActiveMdiChild)
        If Not DocumentActif Is Nothing Then DocumentActif.SaveDocument()
    End Sub

    ''' <summary>
    ''' Raises Validating, then Validated unless it is cancelled, on the focused control of a window and on each
    ''' control that holds it, as Windows' ContainerControl.Validate() does.
    ''' </summary>
    Friend Shared Sub ValideControleActif(ByVal Fenetre As ContainerControl)
        Dim Controle As Control = ControleFocalise(Fenetre)
        Const Membres As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        Do While Controle IsNot Nothing AndAlso Controle IsNot Fenetre
            If Controle.CausesValidation Then
                Dim Annulation As New System.ComponentModel.CancelEventArgs
                GetType(Control).GetMethod("OnValidating", Membres).Invoke(Controle, New Object() {Annulation})
                If Annulation.Cancel Then Return
                GetType(Control).GetMethod("OnValidated", Membres).Invoke(Controle, New Object() {EventArgs.Empty})
            End If
            Controle = Controle.Parent
        Loop
    End Sub

    ''' <summary>
    ''' The focused control of a window, down through the containers that hold it.
    ''' </summary>
    Friend Shared Function ControleFocalise(ByVal Fenetre As ContainerControl) As Control
        Dim Controle As Control = Fenetre.ActiveControl
        Do While TypeOf Controle Is ContainerControl AndAlso CType(Controle, ContainerControl).ActiveControl IsNot Nothing
            Controle = CType(Controle, ContainerControl).ActiveControl
        Loop
        Return Controle
    End Function

    Private Sub MNU_Refresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_Refresh.Click
        If Not DocumentActif Is Nothing AndAlso CBool(DocumentActif.CanBeRefresh) Then DocumentActif.RefreshDocument()
    End Sub

    Private Sub MNU_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_Print.Click
        If Not DocumentActif Is Nothing AndAlso CBool(DocumentActif.CanBePrint) Then DocumentActif.PrintDocument()
    End Sub

    Private Sub MNU_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_Cancel.Click
        If Not DocumentActif Is Nothing Then DocumentActif.CancelDocument()
    End Sub

    Private Sub MNU_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_Close.Click
        If Not DocumentActif Is Nothing Then DocumentActif.CloseDocument() Else If Not Me.ActiveMdiChild Is Nothing Then Me.ActiveMdiChild.Close()
    End Sub

    Private Sub MNU_QUOTATION_LIST_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        OpenFRM_List(TypeDocument.Quotation, False, OperationMode.ExtendedSelect, True, Nothing, True, -1)
    End Sub

#End Region

#Region "Initialisation"

    ''' <summary>
    ''' Shows only the menus of the categories the user may view, and the "new" items of those he
    ''' may create (rights of Module_UserRights).
    ''' </summary>
    Private Sub InitDroits()
        AppliqueDroits(eCategories.Category_Quotation, MNU_NewQuotation, New MenuItem() {MNU_OpenQuotation, MNU_ListQuotation})
        AppliqueDroits(eCategories.Category_RFQ, MNU_NewRFQ, New MenuItem() {MNU_OpenRFQ, MNU_ListFRQ})
        AppliqueDroits(eCategories.Category_Requisition, MNU_NewReq, New MenuItem() {MNU_OpenReq, MNU_ListReq})
        AppliqueDroits(eCategories.Category_PO, MNU_NewPO, New MenuItem() {MNU_OpenPO, MNU_ListPO})
        AppliqueDroits(eCategories.Category_Receipt, MNU_NewReceipt, New MenuItem() {MNU_OpenReceipt, MNU_ListReceipt, MNU_RF_LIST, MNU_RF_OPEN})
        AppliqueDroits(eCategories.Category_Delivery, MNU_NewDelivery, New MenuItem() {MNU_OpenDelivery, MNU_ListDelivery, MNU_DN_LIST, MNU_DN_OPEN})
        AppliqueDroits(eCategories.Category_Customer, MNU_NEW_CUSTOMER, New MenuItem() {MNU_CUSTOMERS, ctx_open_customer})
        AppliqueDroits(eCategories.Category_Vendor, MNU_NEW_VENDOR, New MenuItem() {MNU_VENDORS, ctx_open_vendor})
        AppliqueDroits(eCategories.Category_Contact, MNU_NEW_CONTACT, New MenuItem() {MNU_CONTACTS})
        AppliqueDroits(eCategories.Category_ForwardAgent, MNU_NEW_FORWARDING_AGENT, New MenuItem() {MNU_FORWARDAGENTS})
        AppliqueDroits(eCategories.Category_PN, MNU_PN_NEW, New MenuItem() {MNU_PN_OPEN, MNU_PN_LIST})
        AppliqueDroits(eCategories.Category_Site, Nothing, New MenuItem() {MNU_SITES})
        AppliqueDroits(eCategories.Category_Store, Nothing, New MenuItem() {MNU_STORES})
        AppliqueDroits(eCategories.Category_VendorInvoice, MNU_New_Vendor_Invoice, New MenuItem() {MNU_Acc_Liste_VENDORINVOICE, MNU_Acc_Liste_VendorCN})
        AppliqueDroits(eCategories.Category_CustomerInvoice, MNU_Acc_New_Customer_Invoice, New MenuItem() {MNU_Acc_Liste_CustomerInvoice, MNU_Accc_Liste_CustomerCN})
        AppliqueDroits(eCategories.Category_ExchangeRate, Nothing, New MenuItem() {MNU_EXCHANGERATE})
        AppliqueDroits(eCategories.Category_Statistics, Nothing, New MenuItem() {MNU_STATISTICS})
        AppliqueDroits(eCategories.Category_POStatus, Nothing, New MenuItem() {MNU_POStatus})
        AppliqueDroits(eCategories.Category_Discrepancies, Nothing, New MenuItem() {MNU_DISCREPANCY})
        AppliqueDroits(eCategories.Category_Right, Nothing, New MenuItem() {MNU_USER})
    End Sub

    Private Sub AppliqueDroits(ByVal Categorie As eCategories, ByVal MenuCreer As MenuItem, ByVal MenusConsulter() As MenuItem)
        Dim Droits As CUserRights = GetUserRights(Categorie)
        If Not MenuCreer Is Nothing Then MenuCreer.Visible = Droits.R_Create
        For Each Menu As MenuItem In MenusConsulter
            If Not Menu Is Nothing Then Menu.Visible = Droits.R_View
        Next
    End Sub

    ''' <summary>
    ''' The toolbar shows the tooltip of each button.
    ''' </summary>
    Private Sub InitToolTip()
        TLB_TOOLBAR.ShowToolTips = True
        ToolTip1.ShowAlways = True
    End Sub

    ''' <summary>
    ''' The images of the main menu and of the "new" context menu.
    ''' </summary>
    Private Sub AfficheIcones()
        AjouteIcones(MainMenu1, MenuExtender1)
        AjouteIcones(CTX_NEW, MenuExtender1)
    End Sub

    ''' <summary>
    ''' The exchange rates of the day, in their window inside the main one.
    ''' </summary>
    Private Sub AfficheInfosTaux()
        Dim frm As New FRM_ExchangeRate(Date.Today)
        frm.MdiParent = Me
        frm.open()
    End Sub

#End Region

    ''' <summary>
    ''' Opens a document of the given type from its number, as openByNumdoc(numdoc) does (the type of
    ''' a known number is found from the number itself).
    ''' </summary>
    Public Sub openByNumdoc(ByVal typeDoc As TypeDocument, ByVal numdoc As String)
        OpenFRM_OpenDoc(typeDoc, SPM_Core.Module1.ModeOuverture.Consultation, numdoc)
    End Sub

End Class
