' Start page shown as a child of the MDI main window, offering tabbed shortcuts to documents,
' lists, searches and settings. When the form loads, InitDroits reads the Visible state of the
' parent's menu items and copies it onto the matching links, pictures and panels. It then removes
' each tab page whose sections all ended up hidden, and AfficheIcones decorates two pictures. The
' click handlers open forms either through methods of the MDI parent (m_MDI or the cast MdiParent)
' or by creating child forms parented to it. MdiParent must already hold an MDI instance before
' Load, since most steps cast it.
Imports SPM_Core.Module1
Imports TalvoVia

Partial Public Class FRM_StartPage
    Inherits System.Windows.Forms.Form

#Region "Methods"

#Region "InitDroits"

    ''' <summary>
    ''' Applies the user's rights to the page: each shortcut's Enabled and Visible follow the
    ''' Visible flag of the parent menu item for the same function, so a new shortcut needs its menu
    ''' item paired here. Sections run in a fixed order, and the later tab-removal tests read the
    ''' Visible state left by earlier sections, so reordering regions can change which tabs survive.
    ''' CType(MdiParent, MDI) throws when the parent is not an MDI, and any member access fails when
    ''' MdiParent is Nothing.
    ''' </summary>
    Private Sub InitDroits()

        TAB_REPAIR.Visible = True ' by default, if TAB_REPAIR is visible (or not) rights on repair are visible (or not)
        ' The other tabs also start visible; they are hidden only by the TabPages.Remove calls
        ' below, which drop a page from TAB_MENU, and never by setting these flags back to False.
        TAB_ACCOUNTING.Visible = True
        TAB_STOCK.Visible = True
        TAB_THIRD.Visible = True
        TAB_PARAMETERS.Visible = True
        TAB_PURCHASE.Visible = True

#Region "AccountingMenu"
        ' The vendor invoice and vendor credit note panels share one right, the vendor invoice
        ' list menu item, so both appear or vanish together.
        Dim bVisible As Boolean = CType(MdiParent, MDI).MNU_Acc_Liste_VENDORINVOICE.Visible
        PNL_VENDORINVOICE.Enabled = bVisible
        PNL_VENDORINVOICE.Visible = bVisible
        PNL_VENDORCN.Enabled = bVisible
        PNL_VENDORCN.Visible = bVisible
        ' Likewise, the customer invoice and customer credit note panels both follow the customer
        ' invoice list menu item.
        bVisible = CType(MdiParent, MDI).MNU_Acc_Liste_CustomerInvoice.Visible
        PNL_CUSTOMERINVOICE.Enabled = bVisible
        PNL_CUSTOMERINVOICE.Visible = bVisible
        PNL_CUSTOMERCN.Enabled = bVisible
        PNL_CUSTOMERCN.Visible = bVisible
        ' The accounting tab goes only when both rights are off; with vendor invoices allowed and
        ' customer invoices denied, the tab stays and shows just the two vendor panels. The page
        ' is looked up by its Name key.
        If Not CType(MdiParent, MDI).MNU_Acc_Liste_CustomerInvoice.Visible AndAlso Not CType(MdiParent, MDI).MNU_Acc_Liste_VENDORINVOICE.Visible Then
            TAB_MENU.TabPages.Remove(TAB_MENU.TabPages("TAB_ACCOUNTING"))
        End If

#End Region

#Region "ThirdMenu"

        ' The third-party links read their rights through m_MDI instead of casting MdiParent.
        LNK_NEW_CUSTOMER.Enabled = m_MDI.MNU_NEW_CUSTOMER.Visible
        LNK_NEW_CUSTOMER.Visible = m_MDI.MNU_NEW_CUSTOMER.Visible

        ' The two "open" links follow context-menu items (ctx_open_customer, ctx_open_vendor)
        ' rather than main-menu items.
        LNK_OPEN_CUSTOMER.Enabled = m_MDI.ctx_open_customer.Visible
        LNK_OPEN_CUSTOMER.Visible = m_MDI.ctx_open_customer.Visible

        LNK_OPEN_VENDOR.Enabled = m_MDI.ctx_open_vendor.Visible
        LNK_OPEN_VENDOR.Visible = m_MDI.ctx_open_vendor.Visible

        LNK_NEW_VENDOR.Enabled = m_MDI.MNU_NEW_VENDOR.Visible
        LNK_NEW_VENDOR.Visible = m_MDI.MNU_NEW_VENDOR.Visible

        LNK_NEW_FORWARDING_AGENT.Enabled = m_MDI.MNU_NEW_FORWARDING_AGENT.Visible
        LNK_NEW_FORWARDING_AGENT.Visible = m_MDI.MNU_NEW_FORWARDING_AGENT.Visible

        LNK_NEW_CONTACT.Enabled = m_MDI.MNU_NEW_CONTACT.Visible
        LNK_NEW_CONTACT.Visible = m_MDI.MNU_NEW_CONTACT.Visible


        ' Each list panel mirrors its own menu item, with Enabled and Visible taken from the same
        ' value, so a hidden panel is also disabled.
        PNL_CUSTOMER.Enabled = CType(MdiParent, MDI).MNU_CUSTOMERS.Visible
        PNL_CUSTOMER.Visible = CType(MdiParent, MDI).MNU_CUSTOMERS.Visible

        PNL_VENDOR.Enabled = CType(MdiParent, MDI).MNU_VENDORS.Visible
        PNL_VENDOR.Visible = CType(MdiParent, MDI).MNU_VENDORS.Visible

        PNL_FORWARDINGAGENT.Enabled = CType(MdiParent, MDI).MNU_FORWARDAGENTS.Visible
        PNL_FORWARDINGAGENT.Visible = CType(MdiParent, MDI).MNU_FORWARDAGENTS.Visible


        PNL_CONTACT.Enabled = CType(MdiParent, MDI).MNU_CONTACTS.Visible
        PNL_CONTACT.Visible = CType(MdiParent, MDI).MNU_CONTACTS.Visible

        PNL_COMPANYSITE.Enabled = CType(MdiParent, MDI).MNU_SITES.Visible
        PNL_COMPANYSITE.Visible = CType(MdiParent, MDI).MNU_SITES.Visible

        PNL_STORE.Enabled = CType(MdiParent, MDI).MNU_STORES.Visible
        PNL_STORE.Visible = CType(MdiParent, MDI).MNU_STORES.Visible

        ' The third-party tab is dropped only when all six panels read as hidden; the "new" and
        ' "open" links above play no part in this test.
        If Not PNL_CUSTOMER.Visible AndAlso Not PNL_VENDOR.Visible AndAlso Not PNL_FORWARDINGAGENT.Visible AndAlso Not PNL_CONTACT.Visible AndAlso Not PNL_COMPANYSITE.Visible AndAlso Not PNL_STORE.Visible Then
            TAB_MENU.TabPages.Remove(TAB_MENU.TabPages("TAB_THIRD"))
        End If
#End Region

#Region "StockMenu"
        PNL_PN.Enabled = CType(MdiParent, MDI).MNU_PN.Visible
        PNL_PN.Visible = CType(MdiParent, MDI).MNU_PN.Visible

        PNL_BINMANAGER.Enabled = CType(MdiParent, MDI).mnu_binNumberManagement.Visible
        PNL_BINMANAGER.Visible = CType(MdiParent, MDI).mnu_binNumberManagement.Visible

        PNL_STOCKINVENTORY.Enabled = CType(MdiParent, MDI).MNU_INVENTORY.Visible
        PNL_STOCKINVENTORY.Visible = CType(MdiParent, MDI).MNU_INVENTORY.Visible

        PNL_STOCKANALYSIS.Enabled = CType(MdiParent, MDI).MNU_STOCKANALYSIS.Visible
        PNL_STOCKANALYSIS.Visible = CType(MdiParent, MDI).MNU_STOCKANALYSIS.Visible

        PNL_ILS.Enabled = CType(MdiParent, MDI).MNU_PN_PUBLICATION_LIST.Visible
        PNL_ILS.Visible = CType(MdiParent, MDI).MNU_PN_PUBLICATION_LIST.Visible

        ' Same rule for stock: with only MNU_INVENTORY visible, PNL_STOCKINVENTORY is shown and
        ' the tab is kept, while all five panels hidden removes the stock tab.
        If Not PNL_PN.Visible AndAlso Not PNL_BINMANAGER.Visible AndAlso Not PNL_STOCKINVENTORY.Visible AndAlso Not PNL_STOCKANALYSIS.Visible AndAlso Not PNL_ILS.Visible Then
            TAB_MENU.TabPages.Remove(TAB_MENU.TabPages("TAB_STOCK"))
        End If
#End Region

#Region "ParametersMenu"
        ' Each parameter panel follows its own menu item: general data, personal data and users.
        PNL_GENERALDATA.Enabled = CType(MdiParent, MDI).mnu_generaldata.Visible
        PNL_GENERALDATA.Visible = CType(MdiParent, MDI).mnu_generaldata.Visible
        PNL_PERSONNALDATA.Enabled = CType(MdiParent, MDI).MNU_PERSONNAL_DATA.Visible
        PNL_PERSONNALDATA.Visible = CType(MdiParent, MDI).MNU_PERSONNAL_DATA.Visible
        PNL_USERS.Enabled = CType(MdiParent, MDI).MNU_USER.Visible
        PNL_USERS.Visible = CType(MdiParent, MDI).MNU_USER.Visible

        ' The parameters tab is removed only when none of its three panels is visible.
        If Not PNL_GENERALDATA.Visible AndAlso Not PNL_PERSONNALDATA.Visible AndAlso Not PNL_USERS.Visible Then
            TAB_MENU.TabPages.Remove(TAB_MENU.TabPages("TAB_PARAMETERS"))
        End If
#End Region

#Region "QuotationMenu"

        ' Each purchase-side action reuses bVisible so that the link and its picture get the same
        ' Enabled and Visible value; link and icon always appear or vanish as a pair.
        bVisible = CType(MdiParent, MDI).MNU_NewQuotation.Visible
        LNK_QTN_NEW.Enabled = bVisible
        LNK_QTN_NEW.Visible = bVisible
        PCT_QTN_NEW.Enabled = bVisible
        PCT_QTN_NEW.Visible = bVisible

        bVisible = CType(MdiParent, MDI).MNU_OpenQuotation.Visible
        LNK_QTN_CONSULT.Enabled = bVisible
        LNK_QTN_CONSULT.Visible = bVisible
        PCT_QTN_CONSULT.Enabled = bVisible
        PCT_QTN_CONSULT.Visible = bVisible

        bVisible = CType(MdiParent, MDI).MNU_ListQuotation.Visible
        LNK_QTN_LIST.Enabled = bVisible
        LNK_QTN_LIST.Visible = bVisible
        PCT_QTN_LIST.Enabled = bVisible
        PCT_QTN_LIST.Visible = bVisible

        ' The section header, picture and GroupBox1 are hidden when the list link is not visible
        ' and the new and consult links are disabled. Because each link's two flags came from one
        ' value, this is the case where all three quotation menu items are hidden. Nothing here
        ' sets them back to visible.
        If LNK_QTN_LIST.Visible = False AndAlso LNK_QTN_NEW.Enabled = False AndAlso LNK_QTN_CONSULT.Enabled = False Then
            LBL_QUOTATION.Visible = False
            PCT_QUOTATION.Visible = False
            GroupBox1.Visible = False
        End If
#End Region

#Region "RequisitionMenu"
        ' Requisitions follow the quotation pattern, with the new, open and list rights each
        ' driving one link and picture pair.
        bVisible = CType(MdiParent, MDI).MNU_NewReq.Visible
        LNK_REQUISITION_NEW.Enabled = bVisible
        LNK_REQUISITION_NEW.Visible = bVisible
        PCT_REQUISITION_NEW.Enabled = bVisible
        PCT_REQUISITION_NEW.Visible = bVisible


        bVisible = CType(MdiParent, MDI).MNU_OpenReq.Visible
        LNK_REQUISITION_CONSULT.Enabled = bVisible
        LNK_REQUISITION_CONSULT.Visible = bVisible
        PCT_REQUISITION_CONSULT.Enabled = bVisible
        PCT_REQUISITION_CONSULT.Visible = bVisible

        bVisible = CType(MdiParent, MDI).MNU_ListReq.Visible
        LNK_REQUISITION_LIST.Enabled = bVisible
        LNK_REQUISITION_LIST.Visible = bVisible
        PCT_REQUISITION_LIST.Enabled = bVisible
        PCT_REQUISITION_LIST.Visible = bVisible

        ' Same three-way test, hiding the requisition label, picture and GroupBox2.
        If LNK_REQUISITION_LIST.Visible = False AndAlso LNK_REQUISITION_NEW.Enabled = False AndAlso LNK_REQUISITION_CONSULT.Enabled = False Then
            LBL_REQUISITION.Visible = False
            PCT_REQUISITION.Visible = False
            GroupBox2.Visible = False
        End If
#End Region

#Region "DeliveryMenu"
        bVisible = CType(MdiParent, MDI).MNU_NewDelivery.Visible
        LNK_DELIVERY_NEW.Enabled = bVisible
        LNK_DELIVERY_NEW.Visible = bVisible
        PCT_DELIVERY_NEW.Enabled = bVisible
        PCT_DELIVERY_NEW.Visible = bVisible


        bVisible = CType(MdiParent, MDI).MNU_OpenDelivery.Visible
        LNK_DELIVERY_CONSULT.Enabled = bVisible
        LNK_DELIVERY_CONSULT.Visible = bVisible
        PCT_DELIVERY_CONSULT.Enabled = bVisible
        PCT_DELIVERY_CONSULT.Visible = bVisible

        bVisible = CType(MdiParent, MDI).MNU_ListDelivery.Visible
        LNK_DELIVERY_LIST.Enabled = bVisible
        LNK_DELIVERY_LIST.Visible = bVisible
        PCT_DELIVERY_LIST.Enabled = bVisible
        PCT_DELIVERY_LIST.Visible = bVisible

        ' The two repair-related delivery panels have no menu item of their own. They follow the
        ' new-delivery right, so a user who may create deliveries sees them whether or not the
        ' open or list rights are granted.
        bVisible = CType(MdiParent, MDI).MNU_NewDelivery.Visible
        PNL_NEW_DELIVERY_FORREPAIR.Enabled = bVisible
        PNL_NEW_DELIVERY_RETURNFROMREPAIR.Enabled = bVisible
        PNL_NEW_DELIVERY_FORREPAIR.Visible = bVisible
        PNL_NEW_DELIVERY_RETURNFROMREPAIR.Visible = bVisible

        ' LBL_DELIVERY, hidden here, is read again later by the repair tab test, so its state
        ' matters beyond this section.
        If LNK_DELIVERY_LIST.Visible = False AndAlso LNK_DELIVERY_NEW.Enabled = False AndAlso LNK_DELIVERY_CONSULT.Enabled = False Then
            LBL_DELIVERY.Visible = False
            PCT_DELIVERY.Visible = False
            GroupBox3.Visible = False
        End If
#End Region

#Region "PurchaseOrderMenu"
        ' Purchase orders follow the same pattern, using the new, open and list PO menu items.
        bVisible = CType(MdiParent, MDI).MNU_NewPO.Visible
        LNK_PO_NEW.Enabled = bVisible
        LNK_PO_NEW.Visible = bVisible
        PCT_PO_NEW.Enabled = bVisible
        PCT_PO_NEW.Visible = bVisible

        bVisible = CType(MdiParent, MDI).MNU_OpenPO.Visible
        LNK_PO_CONSULT.Enabled = bVisible
        LNK_PO_CONSULT.Visible = bVisible
        PCT_PO_CONSULT.Enabled = bVisible
        PCT_PO_CONSULT.Visible = bVisible

        bVisible = CType(MdiParent, MDI).MNU_ListPO.Visible
        LNK_PO_LIST.Enabled = bVisible
        LNK_PO_LIST.Visible = bVisible
        PCT_PO_LIST.Enabled = bVisible
        PCT_PO_LIST.Visible = bVisible

        ' When all three PO rights are off, the PO label, picture and GroupBox5 are hidden.
        If LNK_PO_LIST.Visible = False AndAlso LNK_PO_NEW.Enabled = False AndAlso LNK_PO_CONSULT.Enabled = False Then
            LBL_PO.Visible = False
            PCT_PO.Visible = False
            GroupBox5.Visible = False
        End If
#End Region

#Region "ReceiptMenu"
        bVisible = CType(MdiParent, MDI).MNU_NewReceipt.Visible
        LNK_RECEIPT_NEW.Enabled = bVisible
        LNK_RECEIPT_NEW.Visible = bVisible
        PCT_RECEIPT_NEW.Enabled = bVisible
        PCT_RECEIPT_NEW.Visible = bVisible

        bVisible = CType(MdiParent, MDI).MNU_OpenReceipt.Visible
        LNK_RECEIPT_CONSULT.Enabled = bVisible
        LNK_RECEIPT_CONSULT.Visible = bVisible
        PCT_RECEIPT_CONSULT.Enabled = bVisible
        PCT_RECEIPT_CONSULT.Visible = bVisible

        bVisible = CType(MdiParent, MDI).MNU_ListReceipt.Visible
        LNK_RECEIPT_LIST.Enabled = bVisible
        LNK_RECEIPT_LIST.Visible = bVisible
        PCT_RECEIPT_LIST.Enabled = bVisible
        PCT_RECEIPT_LIST.Visible = bVisible


        ' As with deliveries, the repair receipt panels follow only the new-receipt right.
        bVisible = CType(MdiParent, MDI).MNU_NewReceipt.Visible
        PNL_NEW_RECEIPT_FORREPAIR.Enabled = bVisible
        PNL_NEW_RECEIPT_RETURNFOROMREPAIR.Enabled = bVisible
        PNL_NEW_RECEIPT_FORREPAIR.Visible = bVisible
        PNL_NEW_RECEIPT_RETURNFOROMREPAIR.Visible = bVisible

        ' LBL_RECEIPT, hidden here, is also one of the inputs to the repair tab removal further
        ' down.
        If LNK_RECEIPT_LIST.Visible = False AndAlso LNK_RECEIPT_NEW.Enabled = False AndAlso LNK_RECEIPT_CONSULT.Enabled = False Then
            LBL_RECEIPT.Visible = False
            PCT_RECEIPT.Visible = False
            GroupBox6.Visible = False
        End If
#End Region

#Region "RFQMenu"
        ' RFQ links follow MNU_NewRFQ, MNU_OpenRFQ and MNU_ListFRQ, and their section is hidden
        ' with GroupBox4 when all three are off.
        bVisible = CType(MdiParent, MDI).MNU_NewRFQ.Visible
        LNK_RFQ_NEW.Enabled = bVisible
        LNK_RFQ_NEW.Visible = bVisible
        PCT_RFQ_NEW.Enabled = bVisible
        PCT_RFQ_NEW.Visible = bVisible

        bVisible = CType(MdiParent, MDI).MNU_OpenRFQ.Visible
        LNK_RFQ_CONSULT.Enabled = bVisible
        LNK_RFQ_CONSULT.Visible = bVisible
        PCT_RFQ_CONSULT.Enabled = bVisible
        PCT_RFQ_CONSULT.Visible = bVisible

        bVisible = CType(MdiParent, MDI).MNU_ListFRQ.Visible
        LNK_RFQ_LIST.Enabled = bVisible
        LNK_RFQ_LIST.Visible = bVisible
        PCT_RFQ_LIST.Enabled = bVisible
        PCT_RFQ_LIST.Visible = bVisible

        If LNK_RFQ_LIST.Visible = False AndAlso LNK_RFQ_NEW.Enabled = False AndAlso LNK_RFQ_CONSULT.Enabled = False Then
            LBL_RFQ.Visible = False
            PCT_RFQ.Visible = False
            GroupBox4.Visible = False
        End If
#End Region


        ' The purchase tab goes only when all six section labels are hidden, and those labels are
        ' hidden only by the per-section checks above. For example, allowing quotations while
        ' denying the other five sections keeps the tab with one section showing.
        If LBL_RFQ.Visible = False AndAlso LBL_RECEIPT.Visible = False AndAlso LBL_PO.Visible = False AndAlso LBL_REQUISITION.Visible = False AndAlso LBL_QUOTATION.Visible = False AndAlso LBL_DELIVERY.Visible = False Then
            TAB_MENU.TabPages.Remove(TAB_MENU.TabPages("TAB_PURCHASE"))
        End If

#Region "ProductNumberMenu"
        ' Product number links follow the PN new, open and list menu items; no group or tab is
        ' hidden in this section when all three are off.
        bVisible = CType(MdiParent, MDI).MNU_PN_NEW.Visible
        LNK_PN_NEW.Enabled = bVisible
        LNK_PN_NEW.Visible = bVisible
        PCT_PN_NEW.Enabled = bVisible
        PCT_PN_NEW.Visible = bVisible

        bVisible = CType(MdiParent, MDI).MNU_PN_OPEN.Visible
        LNK_PN_CONSULT.Enabled = bVisible
        LNK_PN_CONSULT.Visible = bVisible
        PCT_PN_CONSULT.Enabled = bVisible
        PCT_PN_CONSULT.Visible = bVisible

        bVisible = CType(MdiParent, MDI).MNU_PN_OPEN.Visible
        bVisible = CType(MdiParent, MDI).MNU_PN_LIST.Visible
        LNK_PN_LIST.Enabled = bVisible
        LNK_PN_LIST.Visible = bVisible
        PCT_PN_LIST.Enabled = bVisible
        PCT_PN_LIST.Visible = bVisible

#End Region

#Region "RepairNewMenu"

        ' Repair requisition shortcuts: LinkLabel2/PictureBox4 for new, LinkLabel3/PictureBox2 for
        ' open and LinkLabel1/PictureBox3 for list, matching the click handlers further down.
        bVisible = CType(MdiParent, MDI).mnu_rep_new.Visible
        LinkLabel2.Enabled = bVisible
        LinkLabel2.Visible = bVisible
        PictureBox4.Enabled = bVisible
        PictureBox4.Visible = bVisible

#End Region

#Region "RepairOpenMenu"

        bVisible = CType(MdiParent, MDI).mnu_rep_open.Visible
        LinkLabel3.Enabled = bVisible
        LinkLabel3.Visible = bVisible
        PictureBox2.Enabled = bVisible
        PictureBox2.Visible = bVisible

#End Region

#Region "RepairListMenu"

        bVisible = CType(MdiParent, MDI).mnu_rep_list.Visible
        LinkLabel1.Enabled = bVisible
        LinkLabel1.Visible = bVisible
        PictureBox3.Enabled = bVisible
        PictureBox3.Visible = bVisible

#End Region

        ' PanelRepair is set both ways, so it is visible whenever at least one of the three
        ' requisition links is.
        If LinkLabel2.Visible = False AndAlso LinkLabel3.Visible = False AndAlso LinkLabel1.Visible = False Then
            PanelRepair.Visible = False
        Else
            PanelRepair.Visible = True
        End If


#Region "RepairOrderNewMenu"
        ' The repair order shortcuts read the same three rights (mnu_rep_new, mnu_rep_open,
        ' mnu_rep_list) as the requisition shortcuts, so each order link takes the same value as
        ' its requisition counterpart.
        bVisible = CType(MdiParent, MDI).mnu_rep_new.Visible
        LinkLabel5.Enabled = bVisible
        LinkLabel5.Visible = bVisible
        PictureBox8.Enabled = bVisible
        PictureBox8.Visible = bVisible

#End Region

#Region "RepairOrderOpenMenu"
        bVisible = CType(MdiParent, MDI).mnu_rep_open.Visible
        LinkLabel6.Enabled = bVisible
        LinkLabel6.Visible = bVisible
        PictureBox6.Enabled = bVisible
        PictureBox6.Visible = bVisible

#End Region

#Region "RepairOrderListMenu"
        bVisible = CType(MdiParent, MDI).mnu_rep_list.Visible
        LinkLabel4.Enabled = bVisible
        LinkLabel4.Visible = bVisible
        PictureBox7.Enabled = bVisible
        PictureBox7.Visible = bVisible

#End Region

        ' Panel4 is only ever hidden here, never forced visible, so when any repair order link is
        ' allowed it keeps the visibility it was given at design time.
        If LinkLabel5.Visible = False AndAlso LinkLabel6.Visible = False AndAlso LinkLabel4.Visible = False Then
            Panel4.Visible = False
        End If

        ' The repair tab is removed only when all four inputs read hidden: the two repair panels
        ' plus the receipt and delivery labels from the purchase sections. For example, if repair
        ' rights are denied but receipts can be listed, LBL_RECEIPT stays visible and the tab is
        ' kept.
        If Panel4.Visible = False AndAlso LBL_RECEIPT.Visible = False AndAlso PanelRepair.Visible = False AndAlso LBL_DELIVERY.Visible = False Then
            TAB_MENU.TabPages.Remove(TAB_MENU.TabPages("TAB_REPAIR"))
        End If

        ' Separately from the test above, a hidden top-level repair menu removes the page, this
        ' time by reference to TAB_REPAIR rather than by name.
        bVisible = CType(MdiParent, MDI).mnu_rep.Visible
        If bVisible = False Then
            TAB_MENU.TabPages.Remove(TAB_REPAIR)
        End If

    End Sub
#End Region

    ''' <summary>
    ''' Opens bin number management as a non-modal child of the same MDI window; each click creates
    ''' another instance.
    ''' </summary>
    Private Sub PCT_BINMANAGER_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PCT_BINMANAGER.Click
        Dim frm As FRM_BinNumberManagement
        frm = New FRM_BinNumberManagement
        frm.MdiParent = Me.MdiParent
        frm.Show()
    End Sub

    ''' <summary>
    ''' Inventory opens through the ShowWin entry point rather than by constructing a form here.
    ''' </summary>
    Private Sub PCT_StockInventory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PCT_StockInventory.Click
        frm_inventory_new.ShowWin()
    End Sub

    ''' <summary>
    ''' The publication form is created per click and attached to this page's MDI parent before it
    ''' is shown.
    ''' </summary>
    Private Sub PCT_Sotck_ILS_PartsBase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PCT_Sotck_ILS_PartsBase.Click
        Dim frm As FRM_Publication
        frm = New FRM_Publication
        frm.MdiParent = Me.MdiParent
        frm.Show()
    End Sub

    ''' <summary>
    ''' A new repair requisition is created through the generic CDocMDI.create helper; PictureBox4
    ''' does the same.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        CDocMDI.create(Of FRM_RepairReq)()
    End Sub
    ''' <summary>
    ''' Opens the parent's document picker for repair requisitions in modification mode, with no
    ''' document preselected.
    ''' </summary>
    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        CType(MdiParent, MDI).OpenFRM_OpenDoc(TypeDocument.RepairReq, ModeOuverture.Modification, Nothing)
    End Sub

    ''' <summary>
    ''' Lists repair requisitions through the parent's generic list opener with extended multi-row
    ''' selection; PictureBox3 instead builds FRM_DocListe directly.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        m_MDI.OpenFRM_List(TypeDocument.RepairReq, False, FarPoint.Win.Spread.OperationMode.ExtendedSelect, True, Nothing, True, -1)
    End Sub

    ''' <summary>
    ''' The repair order handlers mirror the requisition ones, with FRM_RepairOrder and
    ''' TypeDocument.RepairOrder.
    ''' </summary>
    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        CDocMDI.create(Of FRM_RepairOrder)()
    End Sub

    Private Sub LinkLabel6_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked
        CType(MdiParent, MDI).OpenFRM_OpenDoc(TypeDocument.RepairOrder, ModeOuverture.Modification, Nothing)
    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        m_MDI.OpenFRM_List(TypeDocument.RepairOrder, False, FarPoint.Win.Spread.OperationMode.ExtendedSelect, True, Nothing, True, -1)
    End Sub

#Region "ProductNumber"
    ''' <summary>
    ''' Each "new" third-party link calls CreateNew on its form class, so this page keeps no
    ''' reference to the created form.
    ''' </summary>
    Private Sub LNK_NEW_CUSTOMER_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LNK_NEW_CUSTOMER.LinkClicked
        FRM_CUSTOMER.CreateNew()
    End Sub
    Private Sub LNK_NEW_VENDOR_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LNK_NEW_VENDOR.LinkClicked
        FRM_VENDOR.CreateNew()
    End Sub
    Private Sub LNK_NEW_FORWARDING_AGENT_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LNK_NEW_FORWARDING_AGENT.LinkClicked
        FRM_ForwardAgent.CreateNew()
    End Sub
    Private Sub LNK_NEW_CONTACT_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LNK_NEW_CONTACT.LinkClicked
        FRM_Contact.CreateNew()
    End Sub
#End Region

#Region "DELIVERY"
    ''' <summary>
    ''' Creates a delivery through the parent and switches it to the repair requisition type.
    ''' DirectCast throws if CreateNewDocument returns anything other than an FRM_DELIVERY.
    ''' </summary>
    Private Sub LNK_NEW_DELIVERY_RETURNFROMREPAIR_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LNK_NEW_DELIVERY_RETURNFROMREPAIR.LinkClicked
        Dim frm As FRM_DELIVERY = DirectCast(m_MDI.CreateNewDocument(TypeDocument.Delivery), FRM_DELIVERY)
        frm.ChangeDeliveryType(DeliveryType.RepairRequisition)
    End Sub
    ''' <summary>
    ''' The picture reuses the link handler and passes Nothing for sender and args, which that
    ''' handler never reads.
    ''' </summary>
    Private Sub PictureBox10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        LNK_NEW_DELIVERY_RETURNFROMREPAIR_LinkClicked(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' The "for repair" delivery is created the same way but switched to DeliveryType.RepairOrder.
    ''' </summary>
    Private Sub LNK_NEW_DELIVERY_FORREPAIR_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LNK_NEW_DELIVERY_FORREPAIR.LinkClicked

        Dim frm As FRM_DELIVERY = DirectCast(m_MDI.CreateNewDocument(TypeDocument.Delivery), FRM_DELIVERY)
        frm.ChangeDeliveryType(DeliveryType.RepairOrder)
    End Sub
    Private Sub PictureBox14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox14.Click
        LNK_NEW_DELIVERY_FORREPAIR_LinkClicked(Nothing, Nothing)
    End Sub
#End Region

#Region "RECEIPT"
    ''' <summary>
    ''' Receipt counterpart: a new receipt switched to ReceiptType.RepairReq, with the same
    ''' DirectCast requirement on CreateNewDocument's result.
    ''' </summary>
    Private Sub LNK_NEW_RECEIPT_FORREPAIR_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LNK_NEW_RECEIPT_FORREPAIR.LinkClicked
        Dim frm As FRM_RECEIPT = DirectCast(m_MDI.CreateNewDocument(TypeDocument.Receipt), FRM_RECEIPT)
        frm.ChangeReceiptType(ReceiptType.RepairReq)
    End Sub
    ''' <summary>
    ''' Builds the same repair requisition receipt as LNK_NEW_RECEIPT_FORREPAIR, repeating the code
    ''' rather than calling that handler.
    ''' </summary>
    Private Sub PictureBox15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frm As FRM_RECEIPT = DirectCast(m_MDI.CreateNewDocument(TypeDocument.Receipt), FRM_RECEIPT)
        frm.ChangeReceiptType(ReceiptType.RepairReq)
    End Sub
    ''' <summary>
    ''' The return-from-repair receipt link uses ReceiptType.RepairOrder.
    ''' </summary>
    Private Sub LNK_NEW_RECEIPT_RETURNFOROMREPAIR_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LNK_NEW_RECEIPT_RETURNFOROMREPAIR.LinkClicked
        Dim frm As FRM_RECEIPT = DirectCast(m_MDI.CreateNewDocument(TypeDocument.Receipt), FRM_RECEIPT)
        frm.ChangeReceiptType(ReceiptType.RepairOrder)
    End Sub
    ''' <summary>
    ''' The picture repeats the RepairOrder receipt creation instead of delegating to the link
    ''' handler.
    ''' </summary>
    Private Sub PictureBox16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox16.Click
        Dim frm As FRM_RECEIPT = DirectCast(m_MDI.CreateNewDocument(TypeDocument.Receipt), FRM_RECEIPT)
        frm.ChangeReceiptType(ReceiptType.RepairOrder)
    End Sub
#End Region

    ''' <summary>
    ''' The picture shortcuts below duplicate the matching link actions for repair requisitions and
    ''' orders.
    ''' </summary>
    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        CDocMDI.create(Of FRM_RepairReq)()
    End Sub

    Private Sub PictureBox2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        CType(MdiParent, MDI).OpenFRM_OpenDoc(TypeDocument.RepairReq, ModeOuverture.Modification, Nothing)
    End Sub

    ''' <summary>
    ''' Builds the list form directly and shows it only when open returns True; when it returns
    ''' False, nothing is shown.
    ''' </summary>
    Private Sub PictureBox3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        Dim frm As FRM_DocListe = New FRM_DocListe(FRM_DocListe.ETypeNewList.RepairRequisition, FRM_DocListe.EModeListe.Standard)
        frm.MdiParent = m_MDI
        If frm.open Then frm.Show()
    End Sub

    ''' <summary>
    ''' Repair order picture shortcuts follow the same three paths: create via CDocMDI, open via the
    ''' document picker, and list via FRM_DocListe.
    ''' </summary>
    Private Sub PictureBox8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        CDocMDI.create(Of FRM_RepairOrder)()
    End Sub

    Private Sub PictureBox6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        CType(MdiParent, MDI).OpenFRM_OpenDoc(TypeDocument.RepairOrder, ModeOuverture.Modification, Nothing)
    End Sub

    ''' <summary>
    ''' Same open-then-show rule, for the repair order list.
    ''' </summary>
    Private Sub PictureBox7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        Dim frm As FRM_DocListe = New FRM_DocListe(FRM_DocListe.ETypeNewList.RepairOrder, FRM_DocListe.EModeListe.Standard)
        frm.MdiParent = m_MDI
        If frm.open Then frm.Show()
    End Sub

    ''' <summary>
    ''' Stock analysis gets a fresh instance per click, parented to m_MDI.
    ''' </summary>
    Private Sub PCT_StockAnalysis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PCT_StockAnalysis.Click
        Dim frm As New frm_stockAnalysis
        frm.MdiParent = m_MDI
        frm.Show()
    End Sub

    ''' <summary>
    ''' Credit note pictures delegate to their link handlers, which do not use the Nothing
    ''' arguments.
    ''' </summary>
    Private Sub PCT_CUSTOMERCN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PCT_CUSTOMERCN.Click
        LNK_CUSTOMERCN_LinkClicked(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Vendor credit notes open in the generic list with the same options as the other list
    ''' shortcuts.
    ''' </summary>
    Private Sub LNK_VENDORCN_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LNK_VENDORCN.LinkClicked
        CType(MdiParent, MDI).OpenFRM_List(TypeDocument.VENDORCN, False, FarPoint.Win.Spread.OperationMode.ExtendedSelect, True, Nothing, True, -1)
    End Sub

    ''' <summary>
    ''' Customer credit notes use TypeDocument.customerCreditNotes with the same list options.
    ''' </summary>
    Private Sub LNK_CUSTOMERCN_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LNK_CUSTOMERCN.LinkClicked
        CType(MdiParent, MDI).OpenFRM_List(TypeDocument.customerCreditNotes, False, FarPoint.Win.Spread.OperationMode.ExtendedSelect, True, Nothing, True, -1)
    End Sub

    Private Sub PCT_VENDORCN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PCT_VENDORCN.Click
        LNK_VENDORCN_LinkClicked(Nothing, Nothing)
    End Sub

    Private Sub PictureBox1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

    End Sub

    'Ajout icone
    Private Sub AfficheIcones()
        ' Passes PCT_GENERALDATA and PCT_PN to AjouteIcones; no other picture on the page goes
        ' through it.
        AjouteIcones(PCT_GENERALDATA)
        AjouteIcones(PCT_PN)
    End Sub
    ''' <summary>
    ''' Rights are applied before icons are added. Both run once per Load, so later changes to menu
    ''' visibility are not reflected until the page is loaded again.
    ''' </summary>
    Private Sub FRM_StartPage_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitDroits()
        AfficheIcones()
    End Sub
    'Ajout de lancement des recherches de tiers et paramêtre sur le lancement du formulaire
    Private Sub LNK_OPEN_CUSTOMER_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LNK_OPEN_CUSTOMER.LinkClicked
        ' The customer search runs as a modal dialog owned by m_MDI, and Using disposes it once
        ' ShowDialog returns.
        Using OpenCustomer As New frm_openTiers(frm_openTiers.eSearchMode.customer, True)
        'Canevas de la fenetre (voir frm_openTiers.designer.vb)
        OpenCustomer.ShowDialog(m_MDI)
        'Lance la fenetre avec son parent MDi
        End Using
    End Sub

    Private Sub LNK_OPEN_VENDOR_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LNK_OPEN_VENDOR.LinkClicked
        ' The vendor search uses the same modal pattern, only with eSearchMode.vendor, even though
        ' the variable keeps the customer name.
        Using OpenCustomer As New frm_openTiers(frm_openTiers.eSearchMode.vendor, True)
        OpenCustomer.ShowDialog(m_MDI)
        End Using
    End Sub

    ''' <summary>
    ''' Order preparation opens as a new non-modal MDI child on each click.
    ''' </summary>
    Private Sub PCT_ORDER_PREPARATION_Click(sender As Object, e As EventArgs) Handles PCT_ORDER_PREPARATION.Click
        Dim frm As New frm_orderPreparation
        frm.MdiParent = m_MDI
        frm.Show()
    End Sub

#End Region


    ''' <summary>
    ''' Builds the controls.
    ''' </summary>
    Public Sub New()
        ' InitializeComponent creates the designer controls, which must exist before Load so that
        ' InitDroits can reach every link, panel and tab it touches.
        MyBase.New()
        InitializeComponent()

    End Sub

End Class
