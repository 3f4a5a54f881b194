' Menu and button handlers of the main MDI window each open one form. Most create a new child form
' parented to the shared m_MDI window, some show modal dialogs, and the document entries delegate
' to CreateNewDocument, OpenFRM_OpenDoc or OpenFRM_List with a document type. The barometer form
' is kept in a field and reused across clicks. ClassContextMenuOrigin reads the user's consult
' rights for the store and vendor categories once from DroitsUtilisateur, caches them as flags,
' and later enables or disables a context menu item for a given third party from those flags.
Imports SPM_Core.Module1
Imports System.ComponentModel

Imports SPM.OutilsGraphique

Imports DRADEREX.CrystalReportTools
Imports SPM_Server.com.CServerApplication
Imports SPM.SPMTypeOfDeclenchement

Imports SPM.CLastDocumentsManager

Imports FarPoint.Win.Spread
Imports TalvoVia.CGestionCriticite
Imports TalvoVia

Partial Public Class MDI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These integers are passed directly as the document type to OpenFRM_OpenDoc by the MenuItem56
    ''' to MenuItem58 handlers.
    ''' </summary>
    Private Const POS_BTN_RECEIPT As Integer = 10
    Private Const POS_BTN_DELIVERY As Integer = 11
    Private Const POS_BTN_POSTatus As Integer = 12
    Public Structure DocumentInfos
        Public typeDoc As Integer
        Public preInit As String
        Public prefixDoc As String
    End Structure

    Private Sub cbx_open_vendor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_open_vendor.Click
        ' The Using block disposes the vendor search dialog as soon as its modal ShowDialog
        ' returns.
        Using Ofrm As New frm_openTiers(frm_openTiers.eSearchMode.vendor, True)
        Ofrm.ShowDialog(Me)
        End Using

    End Sub

    Private Sub MNU_PICKING_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_PICKING.Click
        Dim ofrm As New frm_orderPreparation
        ' The parent is the shared m_MDI window from Module1, not necessarily this instance.
        ofrm.MdiParent = m_MDI
        ofrm.Show()

    End Sub

    Private Sub Button1_Click_6(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Created once on first use and then reused, so later clicks reopen the same barometer
        ' form.
        If Me.m_frmBarometreMagasin Is Nothing Then
            Me.m_frmBarometreMagasin = New frm_barometreMagasin
        End If
        Me.m_frmBarometreMagasin.open()

    End Sub

    Private Sub MenuItem55_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_barometer.Click

        If Me.m_frmBarometreMagasin Is Nothing Then
            Me.m_frmBarometreMagasin = New frm_barometreMagasin
            ' The help handler is attached only when the form is created here, so it is wired once
            ' per form instance.
            AddHandler m_frmBarometreMagasin.HelpRequested, AddressOf Me.HelpRequested
        End If
        Me.m_frmBarometreMagasin.open()

    End Sub

    Private Sub mnu_vendorCertifications_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_vendorCertifications.Click

        Dim Ofrm As New frm_vendorCertifications
        Ofrm.MdiParent = m_MDI
        Ofrm.Show()

    End Sub

    Private Sub mnu_pricelistimport_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_pricelistimport.Click

        Dim oFrmWiz As New DRADEREX_Wizard.FRM_Wiz
        AddHandler oFrmWiz.HelpRequested, AddressOf Me.HelpRequested
        ' The wizard form is generic; the process object passed here decides that it runs a price
        ' list import.
        oFrmWiz.setWizardProcess(New CWizProcess_priceList(New CWiz_PriceListObject))
        oFrmWiz.ShowDialog()

    End Sub

    Private Sub Button1_Click_7(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim OfrmPL As New frm_packingList()
        OfrmPL.MdiParent = m_MDI
        OfrmPL.Show()

    End Sub

    Private Sub MenuItem58_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_RF_NEW.Click

        ' DirectCast throws if CreateNewDocument returns anything other than a FRM_RECEIPT for
        ' this type; the new receipt is then switched to the standard receipt type.
        Dim oframe As FRM_RECEIPT = DirectCast(m_MDI.CreateNewDocument(TypeDocument.RECEIPT), FRM_RECEIPT)
        oframe.ChangeReceiptType(ReceiptType.Standard)
    End Sub

    Private Sub MenuItem59_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_RF_OPEN.Click
        OpenFRM_OpenDoc(TypeDocument.RECEIPT, SPM_Core.Module1.ModeOuverture.OUVERTURE_RECHERCHE, Nothing)
    End Sub

    Private Sub MenuItem60_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_RF_LIST.Click
        OpenFRM_List(TypeDocument.RECEIPT, False, OperationMode.ExtendedSelect, True, Nothing, True, -1)
    End Sub

    Private Sub MNU_DN_NEW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_DN_NEW.Click
        ' Same pattern as for receipts: the form for a new delivery must be a FRM_DELIVERY, then
        ' it is set to the standard delivery type.
        Dim oframe As FRM_DELIVERY = DirectCast(m_MDI.CreateNewDocument(TypeDocument.DELIVERY), FRM_DELIVERY)
        oframe.ChangeDeliveryType(DeliveryType.Standard)
    End Sub

    Private Sub MNU_DN_OPEN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_DN_OPEN.Click
        OpenFRM_OpenDoc(TypeDocument.DELIVERY, SPM_Core.Module1.ModeOuverture.OUVERTURE_RECHERCHE, Nothing)
    End Sub

    Private Sub MNU_DN_LIST_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_DN_LIST.Click
        OpenFRM_List(TypeDocument.DELIVERY, False, OperationMode.ExtendedSelect, True, Nothing, True, -1)
    End Sub

    Private Sub MNU_PACKINGLIST_NEW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_PACKINGLIST_NEW.Click
        Dim OfrmPL As New frm_packingList()
        OfrmPL.MdiParent = m_MDI
        ' The packing list is shown only when its open call returns True; otherwise the form is
        ' created but never displayed.
        If OfrmPL.open() Then OfrmPL.Show()

    End Sub

    Private Sub Button1_Click_8(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim oFrmWiz As New DRADEREX_Wizard.FRM_Wiz
        AddHandler oFrmWiz.HelpRequested, AddressOf Me.HelpRequested
        oFrmWiz.setWizardProcess(New CWizardProcess_PriceList(New CWiz_importObject))
        oFrmWiz.ShowDialog()

    End Sub

    Private Sub Button1_Click_9(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim ofrm As New FRM_Inventory

        ofrm.MdiParent = m_MDI
        ofrm.Show()


    End Sub

    Private Sub Button1_Click_10(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim frm As New frm_testWpfRepairReq
        frm.MdiParent = m_MDI
        frm.Show()

    End Sub

    Private Sub mnu_PackageReceipt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_PackageReceipt.Click
        ' Opening goes through the form's shared ShowWin method rather than a new instance created
        ' here.
        frm_packageReceipt.ShowWin()

    End Sub

    Private Sub mnu_customer_invoice_status_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_customer_invoice_status.Click

        frm_etatFacturation.Showwin()

    End Sub


    Private Sub Button1_Click_11(ByVal sender As System.Object, ByVal e As System.EventArgs)


        ' Opens the spm.chm help file at a fixed topic id, with the shared MDI window as parent.
        System.Windows.Forms.Help.ShowHelp(Module1.m_MDI, "spm.chm", HelpNavigator.TopicId, "21")


    End Sub

    Private Sub MenuItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem23.Click

    End Sub

    Private Sub MenuItem56_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem56.Click
        ' Passes the integer constant 11 where the neighbouring handlers pass a TypeDocument
        ' value.
        OpenFRM_OpenDoc(POS_BTN_DELIVERY, SPM_Core.Module1.ModeOuverture.OUVERTURE_RECHERCHE, Nothing)
    End Sub

    Private Sub MenuItem57_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem57.Click
        OpenFRM_OpenDoc(POS_BTN_POSTatus, SPM_Core.Module1.ModeOuverture.OUVERTURE_RECHERCHE, Nothing)
    End Sub

    Private Sub MenuItem58_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem58.Click
        OpenFRM_OpenDoc(POS_BTN_RECEIPT, SPM_Core.Module1.ModeOuverture.OUVERTURE_RECHERCHE, Nothing)
    End Sub

    Private Sub MenuItem59_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem59.Click
        OpenFRM_OpenDoc(TypeDocument.DISPUTE, SPM_Core.Module1.ModeOuverture.OUVERTURE_RECHERCHE, Nothing)
    End Sub

    Private Sub Button1_Click_12(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub MNU_DISCREPANCY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_DISCREPANCY.Click
        Frm_discrepancyManager.ShowWin()
    End Sub

    Private Sub MNU_THIRD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_THIRD.Click

    End Sub

    Private Sub Button1_Click_13(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' The new customer invoice form is shown as a non-modal child of the shared MDI window.
        Dim ofrm As New frm_customerInvoiceNew()
        ofrm.MdiParent = Module1.m_MDI
        ofrm.Show()

    End Sub

    Private Sub Button2_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' The list form is generic; the CListInfos_FactureClientNew object given to it selects
        ' what it lists.
        Dim s As New FRM_NewList(New CListInfos_FactureClientNew)
        s.MdiParent = m_MDI
        s.Show()

    End Sub
End Class



Namespace OutilsGraphique
''' <summary>
''' InitialiseDroitsAcces must run before UpdateMenuContext; until then both rights stay False and
''' every menu passed in is disabled.
''' </summary>
Public Class ClassContextMenuOrigin
    Private m_DroitAccesConsultationStore As Boolean = False
    Private m_DroitAccesConsultationVendor As Boolean = False

    Public Sub New()
    End Sub
    Public Sub InitialiseDroitsAcces()
        Dim iLigneCategory As Integer
        ' Scans the CATEGORIES rows for the store label; the first match sets the flag and ends
        ' the loop, and with no match the flag keeps its earlier value.
        For iLigneCategory = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1

            If DroitsUtilisateur.Tables("CATEGORIES").Rows(iLigneCategory).Item("LIBELLE") = "Category_Store" Then
                Me.m_DroitAccesConsultationStore = CType(DroitsUtilisateur.Tables("CATEGORIES").Rows(iLigneCategory).Item("CONSULTER"), Boolean)
                Exit For
            End If
        Next

        ' A second scan of the same table does the same for the vendor label, with the same
        ' first-match rule.
        For iLigneCategory = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
            If DroitsUtilisateur.Tables("CATEGORIES").Rows(iLigneCategory).Item("LIBELLE") = "Category_Vendor" Then
                Me.m_DroitAccesConsultationVendor = CType(DroitsUtilisateur.Tables("CATEGORIES").Rows(iLigneCategory).Item("CONSULTER"), Boolean)
                Exit For
            End If
        Next
    End Sub
    Private Sub ShowMenu(ByVal menuorigin As MenuItem)
        ' Showing sets both Visible and Enabled, while the disabling paths only clear Enabled and
        ' leave visibility as it was.
        menuorigin.Visible = True
        menuorigin.Enabled = True
    End Sub

    Private Sub DisableMenu(ByVal menuorigin As MenuItem)
        menuorigin.Enabled = False
    End Sub
    ''' <summary>
    ''' A third party id of zero or less always disables the item. Otherwise idtypestore picks which
    ''' cached right applies, for example id 5 with idtypestore False and the vendor right True
    ''' shows and enables the item.
    ''' </summary>
    Public Sub UpdateMenuContext(ByVal menuorigin As MenuItem, ByVal idtiers As Integer, ByVal idtypestore As Boolean)
        If idtiers > 0 Then
            If idtypestore Then
                If Me.m_DroitAccesConsultationStore Then
                    ShowMenu(menuorigin)
                Else
                    menuorigin.Enabled = False
                End If
            Else
                If Me.m_DroitAccesConsultationVendor Then
                    ShowMenu(menuorigin)
                Else
                    menuorigin.Enabled = False
                End If
            End If
        Else
            menuorigin.Enabled = False
        End If
    End Sub
    Public ReadOnly Property DroitAccesConsultationVendor() As Boolean
        Get
            Return Me.m_DroitAccesConsultationVendor
        End Get
    End Property
    Public ReadOnly Property DroitAccesConsultationStore() As Boolean
        Get
            Return Me.m_DroitAccesConsultationStore
        End Get
    End Property
End Class
End Namespace
