' Handles the "various" tab of the personal data form and builds the two tree views used by the
' colour tab. When the tab is selected, the user's various preferences are fetched through
' webPersonnalData.getVariousPref, each row's NOM key is replaced by its localized text, and the
' table is bound to FPS_PREFVARIOUS_Sheet1. TRV_SPREAD lists the grids grouped by business object,
' with each leaf tagged by a string key, and TRV_COLOR holds three tagged roots. The shared
' ChargementEnCours flag stops the grid's CellChanged and EditModeOn handlers from reacting while
' the tab is loading. User edits can update the timer settings at once and set ChangementDivers,
' and a slider editor gets a tooltip that shows its value in milliseconds for the length of the
' edit session.
Imports SPM_Core.OutilsSpreadsheetG
Imports SPM_Core.FRM_ExportData.ModeExportEnum
Imports VB = Microsoft.VisualBasic

Partial Public Class FRM_PersonnalData
    Inherits System.Windows.Forms.Form

#Region "Variable propre à l'onglet Divers"
#End Region ' variable propre à l'onglet Divers

    ''' <summary>
    ''' Instructions exécutées lorsque l'onglet est activé
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TAB_PERSONNAL_DATA_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles TAB_PERSONNAL_DATA.SelectedIndexChanged
        'Onglet actuellement sélectionné
        Dim nomOnglet As String = TAB_PERSONNAL_DATA.SelectedTab.Name
        ' Row index for the translation loop below; it is declared at method level although only
        ' that loop uses it.
        Dim ligne As Integer

        'Onglet divers
        If nomOnglet = "TAB_MISC" Then
            ' Raised before the grid is filled so that any CellChanged or EditModeOn event fired
            ' while DataSource is assigned is ignored, rather than being taken as a user edit that
            ' would set ChangementDivers or overwrite K_TIMER_WAIT and K_TIMER_FILTER.
            ChargementEnCours = True
            'Attente
            DebutAttente()

            ' Only the fetch and the binding are guarded. After an error the dialog is shown, and
            ' execution still continues to AfficheInfosDivers, FinAttente and the flag reset, so
            ' the wait state is always ended.
            Try
                'Récupération des préférences
                Dim DS As DataSet = webPersonnalData.getVariousPref(User.IDUser)
                ' Each NOM cell holds a resource key and is overwritten with ressource.GetString
                ' of that key. For example, a row whose NOM is the key for the wait timer displays
                ' its localized label. CellChanged later matches labels against
                ' ressource.GetString results, not raw keys. An empty table skips the loop. A
                ' missing Tables(0) throws, and the catch block handles it.
                For ligne = 0 To DS.Tables(0).Rows.Count - 1
                    DS.Tables(0).Rows(ligne)("NOM") = ressource.GetString(DS.Tables(0).Rows(ligne)("NOM"))
                Next

                ' Commits the label replacements so the rows are Unchanged again. Row-state checks
                ' such as GetChanges then do not treat the translated labels as pending user
                ' edits.
                DS.AcceptChanges()
                ' The grid shows the table itself, so cell edits write into these DataRows.
                FPS_PREFVARIOUS_Sheet1.DataSource = DS.Tables(0)
            Catch ex As Exception
                ' Builds the error dialog from a localized message, the exception's message and
                ' stack trace joined by a carriage return, a localized title, and the Error icon.
                Dim fen As FRM_Erreur = New FRM_Erreur(ressource.GetString("Error_GettingPersonnalData"),
                                                    ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_PersonnalData"), FRM_Erreur.MessageErreurIcone.Error)
                ' ShowDialog blocks until the user closes the dialog, so loading resumes only
                ' afterwards.
                fen.ShowDialog()
                ' A form shown with ShowDialog is hidden, not disposed, when it closes, so it is
                ' released here explicitly.
                fen.Dispose()

            End Try
            'Affichage des infos
            AfficheInfosDivers()

            'Fin attente
            FinAttente(False)
            ' Reset only after the grid and the info display are done, so the grid handlers react
            ' to user edits again from here on.
            ChargementEnCours = False
        End If
    End Sub

#Region "Onglet couleurs"
    ''' <summary>
    ''' Permet d'initialiser la première vue du treeview contenant le nom des composants graphiques et 
    ''' les objets dont on souhaite personnaliser les couleurs
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitArbreSpread()
        'grille client 
        Dim trn As New TreeNode(ressource.GetString("Node_Customer"))

        ' Leaves carry a Tag string that names one specific grid. Group nodes such as trn get no
        ' Tag, so their Tag stays Nothing. The display text comes from ressource, and the same key
        ' (Node_Contact, Node_ForwardAgent, and others) is reused under several groups, so only
        ' Tag tells leaves apart.
        Dim trn1 As New TreeNode(ressource.GetString("Node_InvoicingAddress"))
        trn1.Tag = "CUSTOMER_INVOICING_ADDRESS"

        Dim trn2 As New TreeNode(ressource.GetString("Node_DeliveryAddress"))
        trn2.Tag = "CUSTOMER_DELIVERY_ADDRESS"

        Dim trn3 As New TreeNode(ressource.GetString("Node_Contact"))
        trn3.Tag = "CUSTOMER_CONTACT"

        Dim trn4 As New TreeNode(ressource.GetString("Node_ForwardAgent"))
        trn4.Tag = "CUSTOMER_FORWARDAGENT"

        Dim trn5 As New TreeNode(ressource.GetString("Node_Quotation"))
        trn5.Tag = "CUSTOMER_QUOTATION"

        Dim trn6 As New TreeNode(ressource.GetString("Node_Requisition"))
        trn6.Tag = "CUSTOMER_REQUISITION"

        'Grille client Reparation
        Dim trn7 As New TreeNode(ressource.GetString("Node_RepairQuotation"))
        trn7.Tag = "CUSTOMER_REPAIRQUOT"

        Dim trn8 As New TreeNode(ressource.GetString("Node_RepairRequisition"))
        trn8.Tag = "CUSTOMER_REPAIRREQ"

        Dim trn9 As New TreeNode(ressource.GetString("Node_Invoice"))
        trn9.Tag = "CUSTOMER_INVOICE"

        ' The children appear in the order they are added here, so this sequence fixes the
        ' on-screen order under the customer node.
        trn.Nodes.Add(trn1)
        trn.Nodes.Add(trn2)
        trn.Nodes.Add(trn3)
        trn.Nodes.Add(trn4)
        trn.Nodes.Add(trn5)
        trn.Nodes.Add(trn6)
        trn.Nodes.Add(trn7)
        trn.Nodes.Add(trn8)
        trn.Nodes.Add(trn9)

        ' First root of TRV_SPREAD. Roots keep their Add order, so customer comes first and
        ' customer invoice comes last.
        TRV_SPREAD.Nodes.Add(trn)

        ' Vendor group. Unlike the customer group, each child is attached right after it is
        ' created.
        Dim trn11 As New TreeNode(ressource.GetString("Node_Vendor"))
        Dim trn12 As New TreeNode(ressource.GetString("Node_SiteAddress"))
        trn12.Tag = "VENDOR_SITE_ADDRESS"
        trn11.Nodes.Add(trn12)


        ' Tags carry the group prefix, so VENDOR_CONTACT stays distinct from CUSTOMER_CONTACT
        ' although both nodes show the same Node_Contact text.
        Dim trn14 As New TreeNode(ressource.GetString("Node_Contact"))
        trn14.Tag = "VENDOR_CONTACT"
        trn11.Nodes.Add(trn14)

        Dim trn15 As New TreeNode(ressource.GetString("Node_ForwardAgent"))
        trn15.Tag = "VENDOR_FORWARDAGENT"
        trn11.Nodes.Add(trn15)

        Dim trn21 As New TreeNode(ressource.GetString("Node_DistributorFor"))
        trn21.Tag = "VENDOR_DISTRIBUTORFOR"
        trn11.Nodes.Add(trn21)

        Dim trn27 As New TreeNode(ressource.GetString("Node_RepresentedBy"))
        trn27.Tag = "VENDOR_REPRESENTEDBY"
        trn11.Nodes.Add(trn27)

        Dim trn22 As New TreeNode(ressource.GetString("Node_Certification"))
        trn22.Tag = "VENDOR_CERTIFICATION"
        trn11.Nodes.Add(trn22)

        Dim trn29 As New TreeNode(ressource.GetString("Node_RFQ"))
        trn29.Tag = "VENDOR_RFQ"
        trn11.Nodes.Add(trn29)

        Dim trn26 As New TreeNode(ressource.GetString("Node_PriceList"))
        trn26.Tag = "VENDOR_PRICELIST"
        trn11.Nodes.Add(trn26)

        Dim trn29bis As New TreeNode(ressource.GetString("Node_RepairPriceList"))
        trn29bis.Tag = "VENDOR_REPAIRPRICELIST"
        trn11.Nodes.Add(trn29bis)

        Dim trn25 As New TreeNode(ressource.GetString("Node_PO"))
        trn25.Tag = "VENDOR_PO"
        trn11.Nodes.Add(trn25)

        Dim trn24 As New TreeNode(ressource.GetString("Node_Invoice"))
        trn24.Tag = "VENDOR_INVOICE"
        trn11.Nodes.Add(trn24)


        TRV_SPREAD.Nodes.Add(trn11)


        ' Forward agent group with two leaves, site and contact. The site leaf's tag is
        ' FORWARDAGENT_SITE, not a _SITE_ADDRESS form.
        Dim trn30 As New TreeNode(ressource.GetString("Node_ForwardAgent"))

        Dim trn36 As New TreeNode(ressource.GetString("Node_SiteAddress"))
        trn36.Tag = "FORWARDAGENT_SITE"
        trn30.Nodes.Add(trn36)

        Dim trn35 As New TreeNode(ressource.GetString("Node_Contact"))
        trn35.Tag = "FORWARDAGENT_CONTACT"
        trn30.Nodes.Add(trn35)

        TRV_SPREAD.Nodes.Add(trn30)

        ' Site group with five leaves: invoicing address, delivery address, contact, store and
        ' import licence.
        Dim trn16 As New TreeNode(ressource.GetString("Node_Site"))

        Dim trn111 As New TreeNode(ressource.GetString("Node_InvoicingAddress"))
        trn111.Tag = "SITE_INVOICING_ADDRESS"
        trn16.Nodes.Add(trn111)

        Dim trn31 As New TreeNode(ressource.GetString("Node_DeliveryAddress"))
        trn31.Tag = "SITE_DELIVERY_ADDRESS"
        trn16.Nodes.Add(trn31)

        Dim trn32 As New TreeNode(ressource.GetString("Node_Contact"))
        trn32.Tag = "SITE_CONTACT"
        trn16.Nodes.Add(trn32)

        Dim trn33 As New TreeNode(ressource.GetString("Node_Store"))
        trn33.Tag = "SITE_STORE"
        trn16.Nodes.Add(trn33)

        Dim trn34 As New TreeNode(ressource.GetString("Node_ImportLicence"))
        trn34.Tag = "SITE_IMPORTLICENCE"
        trn16.Nodes.Add(trn34)

        TRV_SPREAD.Nodes.Add(trn16)

        ' Store group, which has a single contact leaf.
        Dim trn17 As New TreeNode(ressource.GetString("Node_Store"))
        Dim trn37 As New TreeNode(ressource.GetString("Node_Contact"))
        trn37.Tag = "STORE_CONTACT"
        trn17.Nodes.Add(trn37)

        TRV_SPREAD.Nodes.Add(trn17)

        ' List group, with one leaf per list grid. The location leaf shows Node_Location text but
        ' is tagged LIST_EMPTYLOCATION, so the tag is what identifies it.
        Dim trn2_13 As New TreeNode(ressource.GetString("Node_List"))

        Dim treenodeListeCust As New TreeNode(ressource.GetString("Node_Customer"))
        treenodeListeCust.Tag = "LIST_CUSTOMER"
        trn2_13.Nodes.Add(treenodeListeCust)

        Dim treenodeListeVend As New TreeNode(ressource.GetString("Node_Vendor"))
        treenodeListeVend.Tag = "LIST_VENDOR"
        trn2_13.Nodes.Add(treenodeListeVend)

        Dim treenodeListeFA As New TreeNode(ressource.GetString("Node_ForwardAgent"))
        treenodeListeFA.Tag = "LIST_FORWARDAGENT"
        trn2_13.Nodes.Add(treenodeListeFA)

        Dim treenodeListeSites As New TreeNode(ressource.GetString("Node_Site"))
        treenodeListeSites.Tag = "LIST_SITE"
        trn2_13.Nodes.Add(treenodeListeSites)

        Dim treenodeListeStore As New TreeNode(ressource.GetString("Node_Store"))
        treenodeListeStore.Tag = "LIST_STORE"
        trn2_13.Nodes.Add(treenodeListeStore)

        Dim treenodeListeContact As New TreeNode(ressource.GetString("Node_Contact"))
        treenodeListeContact.Tag = "LIST_CONTACT"
        trn2_13.Nodes.Add(treenodeListeContact)

        Dim treenodeListePN As New TreeNode(ressource.GetString("Node_PartNumber"))
        treenodeListePN.Tag = "LIST_PN"
        trn2_13.Nodes.Add(treenodeListePN)

        Dim treenodeListeQuot As New TreeNode(ressource.GetString("Node_Quotation"))
        treenodeListeQuot.Tag = "LIST_QUOTATION"
        trn2_13.Nodes.Add(treenodeListeQuot)

        Dim treenodeListeRFQ As New TreeNode(ressource.GetString("Node_RFQ"))
        treenodeListeRFQ.Tag = "LIST_RFQ"
        trn2_13.Nodes.Add(treenodeListeRFQ)

        Dim treenodeListeReq As New TreeNode(ressource.GetString("Node_Requisition"))
        treenodeListeReq.Tag = "LIST_REQUISITION"
        trn2_13.Nodes.Add(treenodeListeReq)

        Dim treenodeListePO As New TreeNode(ressource.GetString("Node_PO"))
        treenodeListePO.Tag = "LIST_PO"
        trn2_13.Nodes.Add(treenodeListePO)

        Dim treenodeListeLocation As New TreeNode(ressource.GetString("Node_Location"))
        treenodeListeLocation.Tag = "LIST_EMPTYLOCATION"
        trn2_13.Nodes.Add(treenodeListeLocation)

        Dim treenodeListeReceipt As New TreeNode(ressource.GetString("Node_Receipt"))
        treenodeListeReceipt.Tag = "LIST_RECEIPT"
        trn2_13.Nodes.Add(treenodeListeReceipt)

        Dim treenodeListeDelivery As New TreeNode(ressource.GetString("Node_Delivery"))
        treenodeListeDelivery.Tag = "LIST_DELIVERY"
        trn2_13.Nodes.Add(treenodeListeDelivery)

        Dim treenodeListeRepairQuot As New TreeNode(ressource.GetString("Node_RepairQuotation"))
        treenodeListeRepairQuot.Tag = "LIST_REPAIRQUOTATION"
        trn2_13.Nodes.Add(treenodeListeRepairQuot)

        Dim treenodeListeRepairReq As New TreeNode(ressource.GetString("Node_RepairRequisition"))
        treenodeListeRepairReq.Tag = "LIST_REPAIRREQUISITION"
        trn2_13.Nodes.Add(treenodeListeRepairReq)

        Dim treenodeListeVendInv As New TreeNode(ressource.GetString("Node_VendorInvoice"))
        treenodeListeVendInv.Tag = "LIST_VENDORINVOICE"
        trn2_13.Nodes.Add(treenodeListeVendInv)

        Dim treenodeListeCustInv As New TreeNode(ressource.GetString("Node_CustomerInvoice"))
        treenodeListeCustInv.Tag = "LIST_CUSTOMERINVOICE"
        trn2_13.Nodes.Add(treenodeListeCustInv)

        TRV_SPREAD.Nodes.Add(trn2_13)

        ' Part number group. Its last two children are attached after the group is already in the
        ' tree.
        Dim trn18 As New TreeNode(ressource.GetString("Node_PartNumber"))

        Dim trn50 As New TreeNode(ressource.GetString("Node_Alternate"))
        trn50.Tag = "PN_ALTERNATE"
        trn18.Nodes.Add(trn50)

        Dim trn51 As New TreeNode(ressource.GetString("Node_AlternateDetails"))
        trn51.Tag = "PN_ALTERNATEDETAILS"
        trn18.Nodes.Add(trn51)

        Dim trn47 As New TreeNode(ressource.GetString("Node_Kit"))
        trn47.Tag = "PN_KIT"
        trn18.Nodes.Add(trn47)

        Dim trn53 As New TreeNode(ressource.GetString("Node_Quotation"))
        trn53.Tag = "PN_QUOTATION"
        trn18.Nodes.Add(trn53)

        Dim trn52 As New TreeNode(ressource.GetString("Node_CustOrder"))
        trn52.Tag = "PN_CUSTORDERS"
        trn18.Nodes.Add(trn52)

        Dim trn54 As New TreeNode(ressource.GetString("Node_RFQ"))
        trn54.Tag = "PN_RFQ"
        trn18.Nodes.Add(trn54)


        Dim trn55 As New TreeNode(ressource.GetString("Node_Store"))
        trn55.Tag = "PN_STORES"
        trn18.Nodes.Add(trn55)

        Dim trn56 As New TreeNode(ressource.GetString("Node_StoreDetails"))
        trn56.Tag = "PN_STOREDETAILS"
        trn18.Nodes.Add(trn56)

        Dim trn57 As New TreeNode(ressource.GetString("Node_UOM"))
        trn57.Tag = "PN_UOM"
        trn18.Nodes.Add(trn57)

        Dim trn58 As New TreeNode(ressource.GetString("Node_Vendor"))
        trn58.Tag = "PN_VENDORS"
        trn18.Nodes.Add(trn58)

        ' trn18 joins TRV_SPREAD here, before the customer and vendor invoice leaves below are
        ' added. Nodes added to an already attached TreeNode still show under it, after
        ' PN_VENDORS.
        TRV_SPREAD.Nodes.Add(trn18)


        Dim treenodeCustInv As New TreeNode(ressource.GetString("Node_CustomerInvoice"))
        treenodeCustInv.Tag = "PN_CUSTOMERINVOICE"
        trn18.Nodes.Add(treenodeCustInv)

        Dim treenodeVendInv As New TreeNode(ressource.GetString("Node_VendorInvoice"))
        treenodeVendInv.Tag = "PN_VENDORINVOICE"
        trn18.Nodes.Add(treenodeVendInv)

        ' Quotation group. It has two leaves plus a nested sub-group, which gives three levels:
        ' Quotation, then the part number infos node, then the leaves.
        Dim trn4_30 As New TreeNode(ressource.GetString("Node_Quotation"))

        Dim trn40 As New TreeNode(ressource.GetString("Node_PartNumber"))
        trn40.Tag = "QUOTATION_PN"
        trn4_30.Nodes.Add(trn40)

        Dim trn411 As New TreeNode(ressource.GetString("Node_Contact"))
        trn411.Tag = "QUOTATION_CONTACT"
        trn4_30.Nodes.Add(trn411)

        ' Intermediate group with no Tag. Its six leaves use the QUOTINFOS_ prefix.
        Dim trn8_39 As New TreeNode(ressource.GetString("Node_InfosPNQuot"))

        Dim trn49 As New TreeNode(ressource.GetString("Node_Stock"))
        trn49.Tag = "QUOTINFOS_STOCK"
        trn8_39.Nodes.Add(trn49)

        Dim treenodeStoreVendorQuot As New TreeNode(ressource.GetString("Node_Vendor"))
        treenodeStoreVendorQuot.Tag = "QUOTINFOS_VENDOR"
        trn8_39.Nodes.Add(treenodeStoreVendorQuot)


        Dim trn54Infos As New TreeNode(ressource.GetString("Node_RFQ"))
        trn54Infos.Tag = "QUOTINFOS_RFQ"
        trn8_39.Nodes.Add(trn54Infos)

        Dim trn52Infos As New TreeNode(ressource.GetString("Node_PO"))
        trn52Infos.Tag = "QUOTINFOS_PO"
        trn8_39.Nodes.Add(trn52Infos)

        Dim trn53Infos As New TreeNode(ressource.GetString("Node_Quotation"))
        trn53Infos.Tag = "QUOTINFOS_QUOT"
        trn8_39.Nodes.Add(trn53Infos)

        Dim trn6_55 As New TreeNode(ressource.GetString("Node_Requisition"))
        trn6_55.Tag = "QUOTINFOS_REQ"
        trn8_39.Nodes.Add(trn6_55)

        ' The nested group is attached last, so it is listed after the part number and contact
        ' leaves.
        trn4_30.Nodes.Add(trn8_39)
        TRV_SPREAD.Nodes.Add(trn4_30)

        ' RFQ group with part number and contact leaves.
        Dim trnRFQ As New TreeNode(ressource.GetString("Node_RFQ"))

        Dim trnRFQ_PN As New TreeNode(ressource.GetString("Node_PartNumber"))
        trnRFQ_PN.Tag = "RFQ_PN"
        trnRFQ.Nodes.Add(trnRFQ_PN)

        Dim trnRFQ_Contact As New TreeNode(ressource.GetString("Node_Contact"))
        trnRFQ_Contact.Tag = "RFQ_CONTACT"
        trnRFQ.Nodes.Add(trnRFQ_Contact)

        TRV_SPREAD.Nodes.Add(trnRFQ)


        ' Requisition group with five leaves and a nested infos group that is added last.
        Dim trn5_35 As New TreeNode(ressource.GetString("Node_Requisition"))

        Dim trn46_34 As New TreeNode(ressource.GetString("Node_PartNumber"))
        trn46_34.Tag = "REQUISITION_PN"
        trn5_35.Nodes.Add(trn46_34)

        Dim trn41_34 As New TreeNode(ressource.GetString("Node_Contact"))
        trn41_34.Tag = "REQUISITION_CONTACT"
        trn5_35.Nodes.Add(trn41_34)

        Dim treenodeReqDeliver As New TreeNode(ressource.GetString("Node_Delivery"))
        treenodeReqDeliver.Tag = "REQUISITION_DELIVERY"
        trn5_35.Nodes.Add(treenodeReqDeliver)

        Dim treenodeReqPO As New TreeNode(ressource.GetString("Node_PO"))
        treenodeReqPO.Tag = "REQUISITION_PO"
        trn5_35.Nodes.Add(treenodeReqPO)

        Dim treenodeReqCustInvoice As New TreeNode(ressource.GetString("Node_CustomerInvoice"))
        treenodeReqCustInvoice.Tag = "REQUISITION_INVOICE"
        trn5_35.Nodes.Add(treenodeReqCustInvoice)


        ' Mirrors the quotation infos group: the same six resource texts in the same order, tagged
        ' with the REQINFOS_ prefix.
        Dim trn7_38 As New TreeNode(ressource.GetString("Node_InfosPNReq"))

        Dim trn_3_55 As New TreeNode(ressource.GetString("Node_Stock"))
        trn_3_55.Tag = "REQINFOS_STOCK"
        trn7_38.Nodes.Add(trn_3_55)

        Dim treenodeStoreVendorReq As New TreeNode(ressource.GetString("Node_Vendor"))
        treenodeStoreVendorReq.Tag = "REQINFOS_VENDOR"
        trn7_38.Nodes.Add(treenodeStoreVendorReq)


        Dim trn54InfReq As New TreeNode(ressource.GetString("Node_RFQ"))
        trn54InfReq.Tag = "REQINFOS_RFQ"
        trn7_38.Nodes.Add(trn54InfReq)

        Dim trn52InfReq As New TreeNode(ressource.GetString("Node_PO"))
        trn52InfReq.Tag = "REQINFOS_PO"
        trn7_38.Nodes.Add(trn52InfReq)

        Dim trn53InfReq As New TreeNode(ressource.GetString("Node_Quotation"))
        trn53InfReq.Tag = "REQINFOS_QUOT"
        trn7_38.Nodes.Add(trn53InfReq)

        Dim trn6InfReq As New TreeNode(ressource.GetString("Node_Requisition"))
        trn6InfReq.Tag = "REQINFOS_REQ"
        trn7_38.Nodes.Add(trn6InfReq)

        ' The infos sub-group is attached before the requisition root is added to the tree.
        trn5_35.Nodes.Add(trn7_38)
        TRV_SPREAD.Nodes.Add(trn5_35)

        ' Purchase order group with five leaves and a nested infos group.
        Dim treenodePO As New TreeNode(ressource.GetString("Node_PO"))

        Dim treenodePOPartNumber As New TreeNode(ressource.GetString("Node_PartNumber"))
        treenodePOPartNumber.Tag = "PO_PN"
        treenodePO.Nodes.Add(treenodePOPartNumber)

        Dim treenodePOContact As New TreeNode(ressource.GetString("Node_Contact"))
        treenodePOContact.Tag = "PO_CONTACT"
        treenodePO.Nodes.Add(treenodePOContact)

        Dim treenodePOReceipt As New TreeNode(ressource.GetString("Node_Receipt"))
        treenodePOReceipt.Tag = "PO_RECEIPT"
        treenodePO.Nodes.Add(treenodePOReceipt)

        Dim treenodePOReq As New TreeNode(ressource.GetString("Node_Requisition"))
        treenodePOReq.Tag = "PO_REQUISITION"
        treenodePO.Nodes.Add(treenodePOReq)

        Dim treenodePOInv As New TreeNode(ressource.GetString("Node_VendorInvoice"))
        treenodePOInv.Tag = "PO_INVOICE"
        treenodePO.Nodes.Add(treenodePOInv)

        ' PO infos sub-group, untagged, with three leaves: price list, RFQ and PO.
        Dim treenodePOInfos As New TreeNode(ressource.GetString("Node_InfosPNPO"))

        Dim treenodePriceListPO As New TreeNode(ressource.GetString("Node_PriceList"))
        treenodePriceListPO.Tag = "POINFOS_PRICELIST"
        treenodePOInfos.Nodes.Add(treenodePriceListPO)


        Dim treenodeRFQPO As New TreeNode(ressource.GetString("Node_RFQ"))
        treenodeRFQPO.Tag = "POINFOS_RFQ"
        treenodePOInfos.Nodes.Add(treenodeRFQPO)

        Dim treenodePOPO As New TreeNode(ressource.GetString("Node_PO"))
        treenodePOPO.Tag = "POINFOS_PO"
        treenodePOInfos.Nodes.Add(treenodePOPO)

        treenodePO.Nodes.Add(treenodePOInfos)
        TRV_SPREAD.Nodes.Add(treenodePO)


        ' Receipt group with part number and package leaves.
        Dim treenodeReceipt As New TreeNode(ressource.GetString("Node_Receipt"))

        Dim treenodeReceiptPartNumber As New TreeNode(ressource.GetString("Node_PartNumber"))
        treenodeReceiptPartNumber.Tag = "RECEIPT_PN"
        treenodeReceipt.Nodes.Add(treenodeReceiptPartNumber)

        Dim treenodeReceiptPackage As New TreeNode(ressource.GetString("Node_Package"))
        treenodeReceiptPackage.Tag = "RECEIPT_PACKAGE"
        treenodeReceipt.Nodes.Add(treenodeReceiptPackage)

        TRV_SPREAD.Nodes.Add(treenodeReceipt)

        ' Delivery group, built the same way as the receipt group but with DELIVERY_ tags.
        Dim treenodeDeliver As New TreeNode(ressource.GetString("Node_Delivery"))

        Dim treenodeDeliverPartNumber As New TreeNode(ressource.GetString("Node_PartNumber"))
        treenodeDeliverPartNumber.Tag = "DELIVERY_PN"
        treenodeDeliver.Nodes.Add(treenodeDeliverPartNumber)

        Dim treenodeDeliverPackage As New TreeNode(ressource.GetString("Node_Package"))
        treenodeDeliverPackage.Tag = "DELIVERY_PACKAGE"
        treenodeDeliver.Nodes.Add(treenodeDeliverPackage)

        TRV_SPREAD.Nodes.Add(treenodeDeliver)


        'Ajout des menus réparation
        Dim treenodeRepairQuot As New TreeNode(ressource.GetString("Node_RepairQuotation"))

        ' Repair quotation group. The component leaf shows Node_Component text but is tagged
        ' REPAIRQUOTATION_KIT.
        Dim treenodeRepairQuotPartNumber As New TreeNode(ressource.GetString("Node_PartNumber"))
        treenodeRepairQuotPartNumber.Tag = "REPAIRQUOTATION_PN"
        treenodeRepairQuot.Nodes.Add(treenodeRepairQuotPartNumber)

        Dim treenodeRepairQuotSetPN As New TreeNode(ressource.GetString("Node_Component"))
        treenodeRepairQuotSetPN.Tag = "REPAIRQUOTATION_KIT"
        treenodeRepairQuot.Nodes.Add(treenodeRepairQuotSetPN)

        Dim treenodeContactRepairQuot As New TreeNode(ressource.GetString("Node_Contact"))
        treenodeContactRepairQuot.Tag = "REPAIRQUOTATION_CONTACT"
        treenodeRepairQuot.Nodes.Add(treenodeContactRepairQuot)

        ' Repair quotation infos sub-group, holding only a vendor leaf tagged
        ' REPAIRQUOTINFOS_VENDOR.
        Dim treenodeInfosPNRepairQuot As New TreeNode(ressource.GetString("Node_InfosPNRepairQuot"))

        Dim treenodeVendorRepairQuot As New TreeNode(ressource.GetString("Node_Vendor"))
        treenodeVendorRepairQuot.Tag = "REPAIRQUOTINFOS_VENDOR"
        treenodeInfosPNRepairQuot.Nodes.Add(treenodeVendorRepairQuot)

        treenodeRepairQuot.Nodes.Add(treenodeInfosPNRepairQuot)
        TRV_SPREAD.Nodes.Add(treenodeRepairQuot)

        ' Repair requisition group, with the same layout as the repair quotation group.
        Dim treenodeRepairReq As New TreeNode(ressource.GetString("Node_RepairRequisition"))

        Dim treenodeRepairReqPartNumber As New TreeNode(ressource.GetString("Node_PartNumber"))
        treenodeRepairReqPartNumber.Tag = "REPAIRREQUISITION_PN"
        treenodeRepairReq.Nodes.Add(treenodeRepairReqPartNumber)

        Dim treenodeRepairReqSetPN As New TreeNode(ressource.GetString("Node_Component"))
        treenodeRepairReqSetPN.Tag = "REPAIRREQUISITION_KIT"
        treenodeRepairReq.Nodes.Add(treenodeRepairReqSetPN)

        Dim treenodeContactRepairReq As New TreeNode(ressource.GetString("Node_Contact"))
        treenodeContactRepairReq.Tag = "REPAIRREQUISITION_CONTACT"
        treenodeRepairReq.Nodes.Add(treenodeContactRepairReq)

        ' Its vendor leaf is tagged REPAIRREQUISITIONINFOS_VENDOR, which is longer than the
        ' REPAIRQUOTINFOS_ form used above.
        Dim treenodeInfosPNRepairReq As New TreeNode(ressource.GetString("Node_InfosPNRepairRequisition"))

        Dim treenodeVendorRepairReq As New TreeNode(ressource.GetString("Node_Vendor"))
        treenodeVendorRepairReq.Tag = "REPAIRREQUISITIONINFOS_VENDOR"
        treenodeInfosPNRepairReq.Nodes.Add(treenodeVendorRepairReq)

        treenodeRepairReq.Nodes.Add(treenodeInfosPNRepairReq)
        TRV_SPREAD.Nodes.Add(treenodeRepairReq)
        'Fin ajout des menus réparation

        Dim trn19 As New TreeNode(ressource.GetString("Node_Stock"))

        ' Stock group with infos and details leaves.
        Dim trn48 As New TreeNode(ressource.GetString("Node_StockInfos"))
        trn48.Tag = "STOCK_INFOS"
        trn19.Nodes.Add(trn48)

        Dim trn471 As New TreeNode(ressource.GetString("Node_StockDetails"))
        trn471.Tag = "STOCK_DETAILS"
        trn19.Nodes.Add(trn471)

        TRV_SPREAD.Nodes.Add(trn19)

        ' Vendor invoice group with part number, cost and payment leaves.
        Dim trn2_7 As New TreeNode(ressource.GetString("Node_VendorInvoice"))

        Dim trn310 As New TreeNode(ressource.GetString("Node_PartNumber"))
        trn310.Tag = "VENDORINVOICE_PN"
        trn2_7.Nodes.Add(trn310)

        Dim trn36bis As New TreeNode(ressource.GetString("Node_Cost"))
        trn36bis.Tag = "VENDORINVOICE_COSTS"
        trn2_7.Nodes.Add(trn36bis)

        Dim trn37bis As New TreeNode(ressource.GetString("Node_Payment"))
        trn37bis.Tag = "VENDORINVOICE_PAYMENT"
        trn2_7.Nodes.Add(trn37bis)

        TRV_SPREAD.Nodes.Add(trn2_7)

        ' Customer invoice group, built the same way as the vendor invoice group with
        ' CUSTOMERINVOICE_ tags.
        Dim trn3_7 As New TreeNode(ressource.GetString("Node_CustomerInvoice"))

        Dim trnInv As New TreeNode(ressource.GetString("Node_PartNumber"))
        trnInv.Tag = "CUSTOMERINVOICE_PN"
        trn3_7.Nodes.Add(trnInv)

        Dim trnCost As New TreeNode(ressource.GetString("Node_Cost"))
        trnCost.Tag = "CUSTOMERINVOICE_COSTS"
        trn3_7.Nodes.Add(trnCost)

        Dim trnPaym As New TreeNode(ressource.GetString("Node_Payment"))
        trnPaym.Tag = "CUSTOMERINVOICE_PAYMENT"
        trn3_7.Nodes.Add(trnPaym)

        ' Eighteenth and last root. The method only appends and never clears, so a second call
        ' would add a second copy of every root.
        TRV_SPREAD.Nodes.Add(trn3_7)
    End Sub

    ''' <summary>
    ''' Builds TRV_COLOR as three flat roots with no children. Unlike TRV_SPREAD, every node here
    ''' has a Tag: SPREAD, MENU or FORM. Like InitArbreSpread, it only appends.
    ''' </summary>
    Private Sub InitArbreCouleur()

        'Grille
        Dim treenodeGrille As New TreeNode(ressource.GetString("Node_Grid"))
        ' The grid root is tagged SPREAD, which is the key for grid colours.
        treenodeGrille.Tag = "SPREAD"
        TRV_COLOR.Nodes.Add(treenodeGrille)

        'Menu
        Dim treenodeMenuGen As New TreeNode(ressource.GetString("Node_Menu"))
        ' The menu root is tagged MENU.
        treenodeMenuGen.Tag = "MENU"
        TRV_COLOR.Nodes.Add(treenodeMenuGen)

        'Formulaire
        Dim treenodeForm As New TreeNode(ressource.GetString("Node_Form"))
        ' The form root is tagged FORM and is added last, so it is listed third.
        treenodeForm.Tag = "FORM"
        TRV_COLOR.Nodes.Add(treenodeForm)

    End Sub


#End Region


#Region "Variables propres pour l'onglet divers"
    ''' <summary>
    ''' Reacts to user edits in the preferences grid and is skipped while ChargementEnCours is set.
    ''' It reads the parameter label in the changed row and compares it with localized strings. Only
    ''' the wait timer and filter timer labels update a setting directly. Any other row only marks
    ''' the tab as changed.
    ''' </summary>
    Private Sub FPS_PREFVARIOUS_Sheet1_CellChanged(sender As System.Object, e As FarPoint.Win.Spread.SheetViewEventArgs) Handles FPS_PREFVARIOUS_Sheet1.CellChanged

        If Not ChargementEnCours Then
            ' The label is read from the parameter column of the edited row, not from the edited
            ' cell. Editing the value column of the wait timer row therefore still matches the
            ' wait timer case.
            Dim libelle As Object = FPS_PREFVARIOUS_Sheet1.Cells(e.Row, FPS_COL_PERSONNALDATA_VARIOUS_PARAM).Value

            Select Case libelle
                ' The comparison uses ressource.GetString at run time, so the match relies on the
                ' same resources that produced the grid labels during loading.
                Case ressource.GetString("Params_TimerWait")
                    ' The new value comes from the changed cell and is written to the timer setting
                    ' at once, before any save.
                    K_TIMER_WAIT = FPS_PREFVARIOUS_Sheet1.Cells(e.Row, e.Column).Value

                ' The filter timer is handled like the wait timer: the edited cell's value is
                ' written to K_TIMER_FILTER straight away.
                Case ressource.GetString("Params_TimerFilter")
                    K_TIMER_FILTER = FPS_PREFVARIOUS_Sheet1.Cells(e.Row, e.Column).Value

            End Select

            'Changement dans l'onglet divers
            ChangementDivers = True
        End If

    End Sub
    ''' <summary>
    ''' Runs when a cell enters edit mode outside loading. Only a slider editor gets a tooltip.
    ''' Other editing controls leave slider and tt untouched.
    ''' </summary>
    Private Sub FPS_PREFVARIOUS_EditModeOn(sender As System.Object, e As System.EventArgs) Handles FPS_PREFVARIOUS.EditModeOn
        If Not ChargementEnCours Then
            If TypeOf FPS_PREFVARIOUS.EditingControl Is FarPoint.Win.FpSlider Then
                ' slider is bound by a Handles clause, so assigning the editing control here
                ' attaches slider_ValueChanged to this particular slider instance.
                slider = DirectCast(FPS_PREFVARIOUS.EditingControl, FarPoint.Win.FpSlider)
                ' A new ToolTip is created for each edit session, and EditModeOff disposes it.
                tt = New ToolTip()
                ' Shows the slider's starting value with a " ms" suffix. For example, a value of
                ' 500 displays "500 ms".
                tt.SetToolTip(slider, slider.Value.ToString() & " ms")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Ends the edit session by disposing the tooltip, which removes it from the slider. This runs
    ''' whether or not ChargementEnCours is set.
    ''' </summary>
    Private Sub FPS_PREFVARIOUS_EditModeOff(sender As System.Object, e As System.EventArgs) Handles FPS_PREFVARIOUS.EditModeOff
        If tt IsNot Nothing Then
            tt.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Fires while the user moves the slider and keeps the tooltip text in step with its value.
    ''' </summary>
    Private Sub slider_ValueChanged(sender As System.Object, e As System.EventArgs) Handles slider.ValueChanged
        ' If control is not nothing then we add or modify the text of the tooltip
        if tt isnot nothing then
            ' Replaces the tooltip text in the same format as EditModeOn. Dragging to 1200, for
            ' example, shows "1200 ms".
            tt.SetToolTip(slider, slider.Value.ToString() & " ms")
        end if

    End Sub
#End Region

End Class
