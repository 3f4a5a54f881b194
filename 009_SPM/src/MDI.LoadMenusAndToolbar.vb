' Runs the application's main MDI window. On load it sets up menus, rights, document prefixes, the
' start page, the session and server checker, and the recent-documents panel, then warns when the
' operational exchange-rate date is older than today. Menu items and toolbar buttons each open a
' child window inside this form, mostly through OpenFRM_List or OpenFRM_OpenDoc with a
' TypeDocument value. Closing runs in three steps: MDI_Closing asks the user and ends the session,
' MDI_FormClosing saves grid layouts, recent documents and settings, and MDI_Closed starts main on
' a new thread when Disconnect is set. These handlers share the Disconnect flag and the single
' m_frmBlocnote instance.
Option Strict On
Option Explicit On 
Imports SPM.Menus
Imports SPM_Core.Module1
Imports System.Threading
Imports VB = Microsoft.VisualBasic
Imports DRADEREX.DataBaseOptions
Imports PeldeRex
Imports TalvoVia
Imports FarPoint.Win.Spread
Imports System.ComponentModel
Partial Public Class MDI


    Inherits System.Windows.Forms.Form
    Implements IDocManager
#Region "Windows Designer class"
#End Region

#Region "Variables et initialisation"

#End Region

#Region "fonctions appellées avec modificiation table"
    Public Sub initTestCacheLan()
        Dim t As Boolean = True
    End Sub
#End Region

#Region "main toolbar"
    ''' <summary>
    ''' Index of the vendors button in TLB_TOOLBAR.Buttons, the same index that
    ''' TLB_TOOLBAR_ButtonClick maps to MNU_VENDORS_Click.
    ''' </summary>
    Private Const POS_BTN_VENDORS As Integer = 15

#End Region

    Private Sub MDI_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' WinForms raises Closing before FormClosing with the same arguments, so a No answer in
        ' MDI_Closing arrives here as Cancel and nothing is saved.
        If e.Cancel Then
            Exit Sub
        End If
        DebutAttente()

        ' on sauvegarde les datagrid tuncated
        Dim gridDescriptor As CAllGridDescriptor = CAllGridDescriptor.getInstance(User.IDUser, rs_PersonnalData)
        ' Grid layouts are stored per user, keyed by User.IDUser, and use the personal-data source
        ' the descriptor was built with.
        gridDescriptor.save(User.IDUser)

        CLastDocumentsManager.getInstance().Save()

        'Save: last documents open?
        My.Settings.IsLastDocumentsOpen = UsR_RecentDoc1.Visible
        ' The visibility of the recent-documents panel is persisted here, and MDI_Load reads it
        ' back on the next start.
        My.Settings.Save()

        ' kill real time query.
        rs_FreeRequest.unregisterIDSession(User.IDUser, User.SessionUser)

        FinAttente(False)
    End Sub

#Region "Menu Fichier"

    Private Sub MDI_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The server URL is captured at the start of load and is only used at the end, to skip the
        ' exchange-rate warning on the "DEV" server.
        Dim urlServer As String = m_urlServer
        ' Fonctions appelées
        initTestCacheLan()
        ' Appends the user's first and last name to the existing window title.
        Me.Text &= " -- " & User.Prenom & " " & User.Nom

        ' Sous Mono, les fenêtres filles lisent une boîte vide comme le nul de sa colonne (LieVidesANull)
        If Type.GetType("Mono.Runtime") IsNot Nothing Then AddHandler Controls.OfType(Of MdiClient)().First().ControlAdded, Sub(s, a) LieVidesANull(a.Control)
        ' Init : menus + tooltips
        InitMenuExtender(Me.MenuExtender1)
        ' Droits
        InitDroits()
        ' Tooltips, document prefixes and icons are set up after the menu extender and the rights,
        ' so they work on menus that are already initialized.
        InitToolTip()
        ' Runs only while RefreshDocInfos is set, so a later call does not reload the prefixes.
        initDocumentsInfos()
        AfficheIcones()
        ' Menu d'accueil
        If User.AfficherMenu Then
            ' MNU_MENU_Click toggles the start page, so this call opens it only while the menu
            ' item is still unchecked.
            MNU_MENU_Click(sender, e)
        End If
        'affichage des taux de change
        If User.ExchangeRate Then
            AfficheInfosTaux()
        End If


        MNU_Save.Enabled = False
        MNU_Refresh.Enabled = False

        ' udapte les données standard una seule fois
        DonneesStandard.translate()

        ' enregistre la session active (SpmStatus)
        CServerChecker.registerSession()

        'Démarre serverChecker pour auto Disconnect et Bloquer les documents en cours d'éditions
        m_serverChecker.Start()
        ' An immediate check is requested right after Start, so the server state is known as soon
        ' as loading finishes.
        m_serverChecker.CheckOnServer()

        ' LAst DOcuments.
        CLastDocumentsManager.getInstance().Load()
        ' The recent documents are loaded before the panel is registered as a displayer and
        ' refreshed, so the panel shows the saved list at once.
        CLastDocumentsManager.getInstance().addDisplayer(Me.UsR_RecentDoc1)
        Me.UsR_RecentDoc1.Refresh()
        ' Restores the panel visibility that MDI_FormClosing saved.
        Me.UsR_RecentDoc1.Visible = My.Settings.IsLastDocumentsOpen


        Dim dtDefault As DateTime = rs_ExchangeRateAutoUpdate.getDateOperationnelle()
        Dim datenow As DateTime = Date.Now
        'Le cours BCE n'est pas à jour de la journée
        If urlServer <> "DEV" AndAlso dtDefault.Date < datenow.Date Then
            MessageBox.Show(GetLocalStr("ECB_NotUpToDate"), "SPM", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        End If
    End Sub

    Private Sub MDI_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Answering No cancels the close and also clears Disconnect. This way a Disconnect click
        ' followed by No does not leave a pending restart for a later Quit.
        If MessageBox.Show(ressource.GetString("Question_QuitSPM"), Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
            e.Cancel = True
            Disconnect = False
            Exit Sub
        End If
        ' Saving and closing the notepad form may fail without stopping the exit, because any
        ' exception is swallowed.
        Try
            m_frmBlocnote.save()
            m_frmBlocnote.Close()
        Catch ex As Exception
        End Try
        ' Cancel is explicitly cleared before the session is closed. A failure of CloseSession is
        ' also swallowed, so the window always continues closing after a Yes answer.
        e.Cancel = False
        Try
            webUser.CloseSession(User.IDSession, Application.ProductVersion, False)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub MDI_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed

        ' Disconnect is only true when the close came from MNU_DISCONNECT_Click and the user
        ' confirmed the quit.
        If Disconnect Then
            Dim t As New Thread(New ThreadStart(AddressOf main))
            ' main runs on a new thread set to a single-threaded apartment, which WinForms UI code
            ' on that thread needs.
            t.SetApartmentState(ApartmentState.STA)
            t.Start()
        End If
    End Sub

    Private Sub MNU_DISCONNECT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The flag must be set before Close, because MDI_Closed reads it once the form has closed.
        Disconnect = True
        Me.Close()
    End Sub

    Private Sub MNU_QUIT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Leaves Disconnect unchanged, so closing from here does not start main again.
        Me.Close()
    End Sub
#End Region

#Region "Données Standards"
    Private Sub MNU_CUSTOMERS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_CUSTOMERS.Click
        OpenFRM_List(TypeDocument.Customers, False, OperationMode.ExtendedSelect, True, Nothing, True, -1)
    End Sub

    Private Sub MNU_VENDORS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_VENDORS.Click
        OpenFRM_List(TypeDocument.Vendors, False, OperationMode.ExtendedSelect, True, Nothing, True, -1)

    End Sub

    Private Sub MNU_CONTACTS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_CONTACTS.Click
        ' Unlike the other lists, the contacts list opens in Normal mode instead of
        ' ExtendedSelect.
        OpenFRM_List(TypeDocument.contacts, False, OperationMode.Normal, True, Nothing, True, -1)
    End Sub

    Private Sub MNU_FORWARDAGENTS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_FORWARDAGENTS.Click
        OpenFRM_List(TypeDocument.forwardagents, False, OperationMode.ExtendedSelect, True, Nothing, True, -1)
    End Sub

    Private Sub MNU_SITES_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_SITES.Click
        OpenFRM_List(TypeDocument.Sites, False, OperationMode.ExtendedSelect, True, Nothing, True, -1)
    End Sub

    Private Sub MNU_STORES_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_STORES.Click
        OpenFRM_List(TypeDocument.stores, False, OperationMode.ExtendedSelect, True, Nothing, True, -1)
    End Sub

    Private Sub MNU_PN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_PN.Click
        OpenFRM_List(TypeDocument.PN, False, OperationMode.ExtendedSelect, True, Nothing, True, -1)
    End Sub
#End Region

#Region "Gestion des achats"

    Private Sub MNU_RFQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        OpenFRM_List(TypeDocument.rfq, False, OperationMode.ExtendedSelect, True, Nothing, True, -1)
    End Sub

    Private Sub MNU_REQUISITION_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        OpenFRM_List(TypeDocument.requisition, False, OperationMode.ExtendedSelect, True, Nothing, True, -1)
    End Sub

    Private Sub MNU_PO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        OpenFRM_List(TypeDocument.PO, False, OperationMode.ExtendedSelect, True, Nothing, True, -1)
    End Sub

    Private Sub MNU_RECEIPT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        OpenFRM_List(TypeDocument.Receipt, False, OperationMode.ExtendedSelect, True, Nothing, True, -1)
    End Sub

    Private Sub MNU_DELIVERY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        OpenFRM_List(TypeDocument.Delivery, False, OperationMode.ExtendedSelect, True, Nothing, True, -1)
    End Sub

#End Region

#Region "Gestion des ventes"

    Private Sub MNU_REPAIRQUOTATION_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        OpenFRM_List(TypeDocument.repairquotation, False, OperationMode.ExtendedSelect, True, Nothing, True, -1)
    End Sub

    Private Sub MNU_REPAIRREQUISITION_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        OpenFRM_List(TypeDocument.RepairRequisition, False, OperationMode.ExtendedSelect, True, Nothing, True, -1)
    End Sub

    Private Sub MNU_VENDORINVOICE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        OpenFRM_List(TypeDocument.VendorInvoice, False, OperationMode.ExtendedSelect, True, Nothing, True, -1)
    End Sub

    Private Sub MNU_CUSTOMERINVOICE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        OpenFRM_List(TypeDocument.CustomerInvoice, False, OperationMode.ExtendedSelect, True, Nothing, True, -1)
    End Sub

    Private Sub MNU_VENDORCN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        OpenFRM_List(TypeDocument.VendorCreditNotes, False, OperationMode.ExtendedSelect, True, Nothing, True, -1)
    End Sub

    Private Sub MNU_CUSTOMERCN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        OpenFRM_List(TypeDocument.customerCreditNotes, False, OperationMode.ExtendedSelect, True, Nothing, True, -1)
    End Sub

#End Region

#Region "comptabilité"
    Private Sub MNU_Acc_Liste_VENDORINVOICE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_Acc_Liste_VENDORINVOICE.Click
        ' The accounting list entries open the same TypeDocument lists as the matching sales
        ' entries.
        OpenFRM_List(TypeDocument.VendorInvoice, False, OperationMode.ExtendedSelect, True, Nothing, True, -1)
    End Sub

    Private Sub MNU_Acc_Liste_CustomerInvoice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_Acc_Liste_CustomerInvoice.Click
        OpenFRM_List(TypeDocument.CustomerInvoice, False, OperationMode.ExtendedSelect, True, Nothing, True, -1)
    End Sub

    Private Sub MNU_Acc_Liste_VendorCN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_Acc_Liste_VendorCN.Click
        OpenFRM_List(TypeDocument.VendorCreditNotes, False, OperationMode.ExtendedSelect, True, Nothing, True, -1)
    End Sub

    Private Sub MNU_Accc_Liste_CustomerCN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_Accc_Liste_CustomerCN.Click
        OpenFRM_List(TypeDocument.customerCreditNotes, False, OperationMode.ExtendedSelect, True, Nothing, True, -1)
    End Sub

#End Region

#Region "Indent test"
    Private Sub MNU_New_Customer_Invoice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_Acc_New_Customer_Invoice.Click
        Dim frm As New frm_customerInvoice
        ' Creation mode with invoice ID 0 is set before open, and MdiParent is set before open so
        ' that the form appears inside this window.
        frm.Mode = ModeOuverture.creation
        frm.IDFacture = 0
        frm.MdiParent = Me
        frm.open()
    End Sub

    Private Sub MNU_New_Vendor_Invoice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_New_Vendor_Invoice.Click
        Dim frm As New FRM_VendorInvoice
        frm.Mode = ModeOuverture.creation
        frm.IDFacture = 0
        frm.MdiParent = Me
        frm.open()
    End Sub
#End Region

#Region "Menu Fenêtres"
    Private Sub MNU_CASCADE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_CASCADE.Click
        Me.LayoutMdi(MdiLayout.Cascade)

    End Sub

    Private Sub MNU_TILE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_TILE.Click
        Me.LayoutMdi(MdiLayout.TileHorizontal)

    End Sub

    Private Sub MNU_WINDOWS_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles MNU_WINDOWS.DrawItem
        ' Each time the Windows menu draws, every item it holds is flagged again for
        ' MenuExtender1. This way items added after initialization are also drawn by the extender.
        For Each item As MenuItem In Me.MNU_WINDOWS.MenuItems
            Me.MenuExtender1.SetDrawMenu(item, True)
        Next item
    End Sub

    Private Sub MNU_MENU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_MENU.Click
        ' The check mark tracks whether a start page is open. Unchecking closes every
        ' FRM_StartPage child, not just one.
        If Me.MNU_MENU.Checked Then
            For Each child As Form In Me.MdiChildren
                If TypeOf child Is FRM_StartPage Then
                    child.Close()
                End If
            Next child
            Me.MNU_MENU.Checked = False

        Else
            ' A new start page is created on each toggle on, since the previous one was closed
            ' when the item was unchecked.
            Dim frm As New FRM_StartPage
            frm.MdiParent = Me
            frm.Show()
            Me.MNU_MENU.Checked = True
        End If

    End Sub

#End Region

#Region "Menu Outils"

    Private Sub MNU_GENERAL_DATA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub MNU_PERSONNAL_DATA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_PERSONNAL_DATA.Click
        Dim form As New FRM_PersonnalData
        form.MdiParent = Me
        form.open()
    End Sub

    Private Sub MNU_CURRENCYCONVERT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_CURRENCYCONVERT.Click
        frm_calculDevise.open()
    End Sub

#End Region

#Region "Menu Aide"
    Private Sub CTXMNU_QUERIES_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_QUERIES.Click
        Dim fm As New FRM_FreeRequest
        fm.MdiParent = Me
        fm.Show()
    End Sub

    Private Sub MNU_USER_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_USER.Click
        Dim frm As New FRM_Users
        frm.MdiParent = Me
        frm.open()
    End Sub

    Private Sub MNU_CHANGEPWD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_CHANGEPWD.Click
        Dim frm As New FRM_PwdChange
        frm.MdiParent = Me
        frm.open()
    End Sub

    Private Sub MNU_APROPOS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_APROPOS.Click
        Dim form As New FRM_ABOUT
        ' ShowDialog does not dispose the form when it closes, so it is disposed explicitly after
        ' the dialog returns.
        form.ShowDialog()
        form.Dispose()
    End Sub
#End Region

#Region "Toolbar"

    Private Sub TLB_TOOLBAR_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles TLB_TOOLBAR.ButtonClick

        ' Dispatch uses the button's position in TLB_TOOLBAR.Buttons, so inserting or reordering
        ' buttons changes which handler each index runs. Indexes with no Case, such as 5, 13, 20,
        ' 22 and 26, fall to Case Else and do nothing.
        Select Case TLB_TOOLBAR.Buttons.IndexOf(e.Button)
            Case 2
                MNU_Save_Click(sender, e)
            Case 3
                MNU_Refresh_Click(sender, e)
            Case 4
                MNU_Print_Click(sender, e)

            Case 0
                TLB_BTN_NEW_CLICK()
                Exit Sub
            Case 1
                ' TypeDocument.none opens the document dialog in consultation mode without a
                ' preset document type.
                OpenFRM_OpenDoc(TypeDocument.none, ModeOuverture.consultation, Nothing)
            Case 23
                mnu_generaldata_Click(sender, e)
            Case 24
                MNU_PERSONNAL_DATA_Click(sender, e)
            Case 25
                MNU_CURRENCYCONVERT_Click(sender, e)
            Case 21
                ' Opens the document dialog for a PN in modification mode, the same as
                ' MNU_PN_OPEN_Click.
                OpenFRM_OpenDoc(TypeDocument.PN, ModeOuverture.modif, Nothing)
            Case 14 ' client
                MNU_CUSTOMERS_Click(sender, e)
            Case 15 ' vendeur
                MNU_VENDORS_Click(sender, e)
            Case 16 ' Clients Contacts
                MNU_CONTACTS_Click(sender, e)
            Case 17 ' Commissionaire
                MNU_FORWARDAGENTS_Click(sender, e)
            Case 18 ' Sites
                MNU_SITES_Click(sender, e)
            Case 19
                MNU_STORES_Click(sender, e)
            Case 6
                MNU_QUOTATION_LIST_Click(sender, e)
            Case 7
                MNU_REQUISITION_Click(sender, e)
            Case 8
                MNU_RFQ_Click(sender, e)
            Case 9
                MNU_PO_Click(sender, e)
            Case 10
                MNU_RECEIPT_Click(sender, e)
            Case 11
                MNU_DELIVERY_Click(sender, e)
            Case 12 'Mouvements de stock (status)
                MNU_POStatus_Click(sender, e)
            Case 27
                Dim browser As New FRM_OpenWeb
                browser.MdiParent = Me
                browser.Show()
            Case 28
                ' Reuses the single m_frmBlocnote instance, which MDI_Closing saves and closes on
                ' exit, instead of creating a new notepad per click.
                m_frmBlocnote.MdiParent = Me
                m_frmBlocnote.Show()
            Case Else

                ' autres boutons non traités
        End Select
    End Sub

#End Region


#Region "DOcuments"
    Public Shared Function getTypeDocFromIDSousTypeDoc(ByVal idsoustypedoc As Integer) As TypeDocument
        ' The sub-type ID is cast directly to the enum with no validation, so any integer
        ' converts, even one without a named member. For example, an ID of 0 gives the value 0,
        ' which initDocumentsInfos then drops.
        Return CType(idsoustypedoc, TypeDocument)
    End Function

    Private Sub initDocumentsInfos()
        ' The flag guards the rebuild: the list is only cleared and reloaded while RefreshDocInfos
        ' is true.
        If Not RefreshDocInfos Then Exit Sub
        DocumentsInfos.Clear()

        Dim ds As DataSet = rs_DocType.getdocumentInfosformat()


        ' Each row gives a prefix from "racine" that is also used as preInit. CStr throws if
        ' "racine" holds DBNull, and the loop then stops with RefreshDocInfos still set.
        For Each row As DataRow In ds.Tables(0).Rows
            Dim docInfos As New DocumentInfos
            docInfos.prefixDoc = CStr(row("racine"))
            docInfos.preInit = docInfos.prefixDoc
            docInfos.typeDoc = CInt(getTypeDocFromIDSousTypeDoc(CInt(row("idsoustypedoc"))))
            ' Rows whose type converts to zero or less are skipped. For example, a sub-type ID of
            ' 0 or -1 adds nothing to DocumentsInfos.
            If docInfos.typeDoc > 0 Then
                DocumentsInfos.Add(docInfos)
            End If
        Next row
        ' Resetting the flag only after the whole loop succeeds means a failed load is retried on
        ' the next call.
        RefreshDocInfos = False

    End Sub

#End Region


#Region "Menu Stock et Outils"
    Private Sub MNU_PN_NEW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_PN_NEW.Click
        Dim frm As New FRM_PN
        ' Creation mode with IDPN 0 is set before Show, so the PN form opens empty as a new
        ' record.
        frm.Mode = SPM_Core.Module1.ModeOuverture.Creation
        frm.IDPN = 0
        frm.MdiParent = Me
        frm.Show()
    End Sub

    Private Sub MNU_PN_OPEN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_PN_OPEN.Click
        OpenFRM_OpenDoc(TypeDocument.PN, ModeOuverture.modif, Nothing)
    End Sub

    Private Sub MNU_PN_LIST_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_PN_LIST.Click
        OpenFRM_List(TypeDocument.PN, False, OperationMode.ExtendedSelect, True, Nothing, True, -1)
    End Sub

    Private Sub MNU_INVENTORY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_INVENTORY.Click
        frm_inventory_new.ShowWin()
    End Sub

    Private Sub MNU_STATISTICS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_STATISTICS.Click
        Dim frm As New FRM_Statistics
        frm.MdiParent = Me
        frm.Show()
    End Sub

    ''' <summary>
    ''' The exchange rates of the day, as shown at start.
    ''' </summary>
    Private Sub MNU_EXCHANGERATE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_EXCHANGERATE.Click
        ' Date.Today passes the current date with no time part.
        Dim frm As New FRM_ExchangeRate(Date.Today)
        frm.MdiParent = Me
        frm.open()
    End Sub
#End Region
End Class
