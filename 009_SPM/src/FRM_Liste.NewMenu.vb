' Opens an empty creation form from the list window's New context-menu command, choosing the form
' from the kind of list being shown. TypeDeListe is tested first as a Liste, whose TypeListe value
' picks a Case, and then against a chain of other list types in which the first matching type
' wins. Most branches subscribe this list's FRM_Closing to the new form's Closing event, and every
' FRM_PO branch also subscribes FRM_Closed to Closed. When ModeSelection is on, most forms also
' get this list as FenetreParent and are added to FenetresEnfants, the collection this list keeps
' of its child windows.
Imports SPM_Core.Module1

Imports System.Data.SqlClient
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread
Imports TalvoVia.Third
Imports DRADEREX_Wizard.MdiChildFrame
Imports System.Deployment.Application
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win
Imports System.ComponentModel


Partial Public Class FRM_Liste
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The branch depends only on TypeDeListe, and no row or cell of the grid is read, so each form
    ''' opened here starts empty. If TypeDeListe is Nothing, every TypeOf test is False and the
    ''' click does nothing. The same is true for a list type, or a TypeListe value, that has no
    ''' branch below.
    ''' </summary>
    Private Sub CTXMNU_NEW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_NEW.Click
        'Nouvelle fenetre Client
        If TypeOf TypeDeListe Is Liste Then
            ' A TypeListe value with no Case here reaches End Select without opening a form and
            ' without any message to the user.
            Select Case TypeDeListe.TypeListe
                Case FRM_Liste.TypeListe.ListeClient
                    ' CreateNew builds the customer form. Unlike the branches built with New, this
                    ' method never calls Show and never sets MdiParent on this form, so how it is
                    ' displayed and parented is left to CreateNew.
                    Dim oFRM_Client As FRM_CUSTOMER = FRM_CUSTOMER.CreateNew()
                    ' The Closing subscription is attached before the form is linked as a child,
                    ' so this list is notified when the form closes whether or not selection mode
                    ' is on.
                    AddHandler oFRM_Client.Closing, AddressOf Me.FRM_Closing
                    ' Only in selection mode is the form tied back to this list, through
                    ' FenetreParent and FenetresEnfants. Otherwise the Closing handler is its only
                    ' link to this list.
                    If ModeSelection Then
                        oFRM_Client.FenetreParent = Me
                        FenetresEnfants.Add(oFRM_Client)
                    End If
                Case FRM_Liste.TypeListe.ListeDescription
                    ' The FRM_GeneralData branches attach no Closing handler, set no FenetreParent
                    ' and never touch FenetresEnfants, even in selection mode. The local variable
                    ' is the only reference held here.
                    Dim oFRM_Description As FRM_GeneralData
                    oFRM_Description = New FRM_GeneralData()
                    ' The editor is configured entirely through CreateGeneralData. It receives the
                    ' same title resource twice, an empty string, 50, the Libelle return kind and
                    ' the Description parameter kind. It also gets the duplicate-entry and
                    ' save-failure messages, the two description column constants and this list's
                    ' own sheet FPS_LISTE_Sheet1. It is the only general-data editor that passes
                    ' CharacterCasing.Upper.
                    oFRM_Description.CreateGeneralData(ressource.GetString("Title_Description"), ressource.GetString("Title_Description"), _
                                                      "", 50, FRM_Input.TypeDeRetour.Libelle, RSGeneralData.TypeParametre.Description, _
                                                      ressource.GetString("Error_ExistingDescription"), _
                                                      ressource.GetString("Error_SavingDescription"), Constantes.FPS_COL_DESCRIPTION_IDDESCRIPTION, Constantes.FPS_COL_DESCRIPTION_DESCRIPTION, , , FPS_LISTE_Sheet1, CharacterCasing.Upper)
                ' This case and the general-data cases after it follow the description pattern.
                ' They differ only in their resource keys, their TypeParametre value and their
                ' pair of column constants, and they pass CharacterCasing.Normal.
                Case FRM_Liste.TypeListe.ListeMilSpec
                    Dim oFRM_MilSpec As FRM_GeneralData
                    oFRM_MilSpec = New FRM_GeneralData()
                    oFRM_MilSpec.CreateGeneralData(ressource.GetString("Title_MilSpec"), ressource.GetString("Title_MilSpec"), _
                                                      "", 50, FRM_Input.TypeDeRetour.Libelle, RSGeneralData.TypeParametre.MilSpec, _
                                                      ressource.GetString("Error_ExistingMilSpec"), _
                                                      ressource.GetString("Error_SavingMilSpec"), Constantes.FPS_COL_LISTEMILSPEC_IDMILSPEC, Constantes.FPS_COL_LISTEMILSPEC_MILSPEC, , , FPS_LISTE_Sheet1, CharacterCasing.Normal)
                ' The NATO editor uses the NATOSpec resource keys and parameter kind, while the
                ' enum case is named OTAN.
                Case FRM_Liste.TypeListe.ListeOTANSpec
                    Dim oFRM_OTANSpec As FRM_GeneralData
                    oFRM_OTANSpec = New FRM_GeneralData()
                    oFRM_OTANSpec.CreateGeneralData(ressource.GetString("Title_NATOSpec"), ressource.GetString("Title_NATOSpec"), _
                                                      "", 50, FRM_Input.TypeDeRetour.Libelle, RSGeneralData.TypeParametre.NATOSpec, _
                                                      ressource.GetString("Error_ExistingNATOSpec"), _
                                                      ressource.GetString("Error_SavingNATOSpec"), Constantes.FPS_COL_LISTENATOSPEC_IDNATOSPEC, Constantes.FPS_COL_LISTENATOSPEC_NATOSPEC, , , FPS_LISTE_Sheet1, CharacterCasing.Normal)

                ' The other-spec editor uses the OtherSpec parameter kind, while the enum case is
                ' named AutreSpec.
                Case FRM_Liste.TypeListe.ListeAutreSpec
                    Dim oFRM_AutreSpec As FRM_GeneralData
                    oFRM_AutreSpec = New FRM_GeneralData()
                    oFRM_AutreSpec.CreateGeneralData(ressource.GetString("Title_OtherSpec"), ressource.GetString("Title_OtherSpec"), _
                                                      "", 50, FRM_Input.TypeDeRetour.Libelle, RSGeneralData.TypeParametre.OtherSpec, _
                                                      ressource.GetString("Error_ExistingOtherSpec"), _
                                                      ressource.GetString("Error_SavingOtherSpec"), Constantes.FPS_COL_LISTEOTHERSPEC_IDOTHERSPEC, Constantes.FPS_COL_LISTEOTHERSPEC_OTHERSPEC, , , FPS_LISTE_Sheet1, CharacterCasing.Normal)

                Case FRM_Liste.TypeListe.ListeDocumentation
                    Dim oFRM_Documentation As FRM_GeneralData
                    oFRM_Documentation = New FRM_GeneralData()
                    oFRM_Documentation.CreateGeneralData(ressource.GetString("Title_Documentation"), ressource.GetString("Title_Documentation"), _
                                                      "", 50, FRM_Input.TypeDeRetour.Libelle, RSGeneralData.TypeParametre.Documentation, _
                                                      ressource.GetString("Error_ExistingDocumentation"), _
                                                      ressource.GetString("Error_SavingDocumentation"), Constantes.FPS_COL_LISTEDOCUMENTATION_IDDOCUMENTATION, Constantes.FPS_COL_LISTEDOCUMENTATION_DOCUMENTATION, , , FPS_LISTE_Sheet1, CharacterCasing.Normal)
                ' The tariff-heading editor maps to the CustomTariffHeading parameter kind and
                ' column constants.
                Case FRM_Liste.TypeListe.ListeTitreTarif
                    Dim oFRM_TitreTarif As FRM_GeneralData
                    oFRM_TitreTarif = New FRM_GeneralData()
                    oFRM_TitreTarif.CreateGeneralData(ressource.GetString("Title_CustomTariffHeading"), ressource.GetString("Title_CustomTariffHeading"), _
                                                      "", 50, FRM_Input.TypeDeRetour.Libelle, RSGeneralData.TypeParametre.CustomTariffHeading, _
                                                      ressource.GetString("Error_ExistingCustomTariffHeading"), _
                                                      ressource.GetString("Error_SavingCustomTariffHeading"), Constantes.FPS_COL_LISTECUSTOMTARIFFHEADING_IDCUSTOMTARIFFHEADING, Constantes.FPS_COL_LISTECUSTOMTARIFFHEADING_CUSTOMTARIFFHEADING, , , FPS_LISTE_Sheet1, CharacterCasing.Normal)
                Case FRM_Liste.TypeListe.ListeLicenceImport
                    Dim oFRM_LicenceImport As FRM_GeneralData
                    oFRM_LicenceImport = New FRM_GeneralData()
                    oFRM_LicenceImport.CreateGeneralData(ressource.GetString("Title_ImportLicence"), ressource.GetString("Title_ImportLicence"), _
                                                      "", 50, FRM_Input.TypeDeRetour.Libelle, RSGeneralData.TypeParametre.ImportLicence, _
                                                      ressource.GetString("Error_ExistingImportLicence"), _
                                                      ressource.GetString("Error_SavingImportLicence"), Constantes.FPS_COL_LISTEIMPORTLICENCE_IDIMPORTLICENCE, Constantes.FPS_COL_LISTEIMPORTLICENCE_IMPORTLICENCE, , , FPS_LISTE_Sheet1, CharacterCasing.Normal)
                ' The UOM editor passes the UOMPN parameter kind and the LISTEUOMPN column
                ' constants, whose text column is named LIBELLE.
                Case FRM_Liste.TypeListe.ListeUOM
                    Dim oFRM_UOM As FRM_GeneralData
                    oFRM_UOM = New FRM_GeneralData()
                    oFRM_UOM.CreateGeneralData(ressource.GetString("Title_UOM"), ressource.GetString("Title_UOM"), _
                                                      "", 50, FRM_Input.TypeDeRetour.Libelle, RSGeneralData.TypeParametre.UOMPN, _
                    ressource.GetString("Error_ExistingUOM"), _
                    ressource.GetString("Error_SavingUOM"), Constantes.FPS_COL_LISTEUOMPN_IDUOM, Constantes.FPS_COL_LISTEUOMPN_LIBELLE, , , FPS_LISTE_Sheet1, CharacterCasing.Normal)
                ' The ATA editor uses the ATAChapter resource keys but the ATA parameter kind, and
                ' LIBELLE as its text column constant.
                Case FRM_Liste.TypeListe.ListeATA
                    Dim oFRM_ATA As FRM_GeneralData
                    oFRM_ATA = New FRM_GeneralData()
                    oFRM_ATA.CreateGeneralData(ressource.GetString("Title_ATAChapter"), ressource.GetString("Title_ATAChapter"), _
                                                      "", 50, FRM_Input.TypeDeRetour.Libelle, RSGeneralData.TypeParametre.ATA, _
                                                      ressource.GetString("Error_ExistingATAChapter"), _
                                                      ressource.GetString("Error_SavingATAChapter"), Constantes.FPS_COL_LISTEATA_IDATA, Constantes.FPS_COL_LISTEATA_LIBELLE, , , FPS_LISTE_Sheet1, CharacterCasing.Normal)
                ' The contact form is created through CreateNew in the same way as the customer
                ' form, so Show and MdiParent are not handled in this method.
                Case FRM_Liste.TypeListe.ListeContact
                    Dim oFRM_Contact As FRM_Contact = FRM_Contact.CreateNew()
                    AddHandler oFRM_Contact.Closing, AddressOf Me.FRM_Closing
                    If ModeSelection Then
                        oFRM_Contact.FenetreParent = Me
                        FenetresEnfants.Add(oFRM_Contact)
                    End If
                ' Forms built with New get Creation mode and a zero identifier before Show.
                ' MdiParent is copied from this list, so the new form is placed under the same MDI
                ' container as the list.
                Case FRM_Liste.TypeListe.ListeDepot
                    Dim oFRM_Store As New FRM_Store()
                    oFRM_Store.Mode = TypeModeFenetre.Creation
                    oFRM_Store.IDTiers = 0
                    oFRM_Store.MdiParent = Me.MdiParent
                    AddHandler oFRM_Store.Closing, AddressOf Me.FRM_Closing
                    ' In selection mode, FenetreParent is assigned before Show and the form is
                    ' added to FenetresEnfants after Show. Outside selection mode the form is only
                    ' shown.
                    If ModeSelection Then
                        oFRM_Store.FenetreParent = Me
                        oFRM_Store.Show()
                        FenetresEnfants.Add(oFRM_Store)
                    Else
                        oFRM_Store.Show()
                    End If
                ' Vendors go through FRM_VENDOR.CreateNew here. The ListeDistributeurDe and
                ' ListeDistribuePar branches further down build FRM_VENDOR with New instead.
                Case FRM_Liste.TypeListe.ListeFournisseur
                    Dim oFRM_Fournisseur As FRM_VENDOR = FRM_VENDOR.CreateNew()
                    AddHandler oFRM_Fournisseur.Closing, AddressOf Me.FRM_Closing
                    If ModeSelection Then
                        oFRM_Fournisseur.FenetreParent = Me
                        FenetresEnfants.Add(oFRM_Fournisseur)
                    End If
                ' The ListePN and ListePNKit cases are identical. Both open a blank FRM_PN in
                ' Creation mode, and nothing set here marks the new part as a kit.
                Case FRM_Liste.TypeListe.ListePN
                    Dim oFRM_PN As New FRM_PN()
                    oFRM_PN.Mode = TypeModeFenetre.Creation
                    oFRM_PN.IDPN = 0
                    oFRM_PN.MdiParent = Me.MdiParent
                    AddHandler oFRM_PN.Closing, AddressOf Me.FRM_Closing
                    If ModeSelection Then
                        oFRM_PN.FenetreParent = Me
                        oFRM_PN.Show()
                        FenetresEnfants.Add(oFRM_PN)
                    Else
                        oFRM_PN.Show()
                    End If
                Case FRM_Liste.TypeListe.ListePNKit
                    Dim oFRM_PN As New FRM_PN()
                    oFRM_PN.Mode = TypeModeFenetre.Creation
                    oFRM_PN.IDPN = 0
                    oFRM_PN.MdiParent = Me.MdiParent
                    AddHandler oFRM_PN.Closing, AddressOf Me.FRM_Closing
                    If ModeSelection Then
                        oFRM_PN.FenetreParent = Me
                        oFRM_PN.Show()
                        FenetresEnfants.Add(oFRM_PN)
                    Else
                        oFRM_PN.Show()
                    End If
                ' The quotation form follows the New pattern, with IDQuotation set to 0 in
                ' Creation mode.
                Case FRM_Liste.TypeListe.ListeQuotation
                    Dim oFRM_Quotation As New FRM_QUOTATION()
                    oFRM_Quotation.Mode = TypeModeFenetre.Creation
                    oFRM_Quotation.IDQuotation = 0
                    oFRM_Quotation.MdiParent = Me.MdiParent
                    AddHandler oFRM_Quotation.Closing, AddressOf Me.FRM_Closing
                    If ModeSelection Then
                        oFRM_Quotation.FenetreParent = Me
                        oFRM_Quotation.Show()
                        FenetresEnfants.Add(oFRM_Quotation)
                    Else
                        oFRM_Quotation.Show()
                    End If
                ' The requisition form uses IDRequisition, and the ListeRequisitionExpedition case
                ' below repeats exactly the same setup.
                Case FRM_Liste.TypeListe.ListeRequisition
                    Dim oFRM_Requisition As New FRM_REQUISITION()
                    oFRM_Requisition.Mode = TypeModeFenetre.Creation
                    oFRM_Requisition.IDRequisition = 0
                    oFRM_Requisition.MdiParent = Me.MdiParent
                    AddHandler oFRM_Requisition.Closing, AddressOf Me.FRM_Closing
                    If ModeSelection Then
                        oFRM_Requisition.FenetreParent = Me
                        oFRM_Requisition.Show()
                        FenetresEnfants.Add(oFRM_Requisition)
                    Else
                        oFRM_Requisition.Show()
                    End If
                ' The work-order list opens FRM_KitBuilderBak, which is configured through
                ' ModeOuverture and idWo rather than Mode and an ID property. The variable name is
                ' reused from the requisition cases, but it holds the kit-builder form.
                Case FRM_Liste.TypeListe.ListeWO
                    Dim oFRM_Requisition As New FRM_KitBuilderBak()
                    oFRM_Requisition.ModeOuverture = TypeModeFenetre.Creation
                    oFRM_Requisition.idWo = 0
                    oFRM_Requisition.MdiParent = Me.MdiParent
                    AddHandler oFRM_Requisition.Closing, AddressOf Me.FRM_Closing
                    If ModeSelection Then
                        oFRM_Requisition.FenetreParent = Me
                        oFRM_Requisition.Show()
                        FenetresEnfants.Add(oFRM_Requisition)
                    Else
                        oFRM_Requisition.Show()
                    End If
                ' This opens the same blank FRM_REQUISITION as ListeRequisition. No property
                ' specific to this list is set.
                Case FRM_Liste.TypeListe.ListeRequisitionExpedition
                    Dim oFRM_Requisition As New FRM_REQUISITION()
                    oFRM_Requisition.Mode = TypeModeFenetre.Creation
                    oFRM_Requisition.IDRequisition = 0
                    oFRM_Requisition.MdiParent = Me.MdiParent
                    AddHandler oFRM_Requisition.Closing, AddressOf Me.FRM_Closing
                    If ModeSelection Then
                        oFRM_Requisition.FenetreParent = Me
                        oFRM_Requisition.Show()
                        FenetresEnfants.Add(oFRM_Requisition)
                    Else
                        oFRM_Requisition.Show()
                    End If
                ' FRM_PO receives its mode and identifier through the constructor, using
                ' SPM_Core.Module1.ModeOuverture rather than TypeModeFenetre. FRM_PO is the only
                ' form in this method that also subscribes FRM_Closed, to its Closed event.
                Case FRM_Liste.TypeListe.ListePO
                    Dim oFRM_PO As New FRM_PO(SPM_Core.Module1.ModeOuverture.Creation, 0)
                    oFRM_PO.MdiParent = Me.MdiParent
                    AddHandler oFRM_PO.Closing, AddressOf Me.FRM_Closing
                    AddHandler oFRM_PO.Closed, AddressOf Me.FRM_Closed
                    If ModeSelection Then
                        oFRM_PO.FenetreParent = Me
                        oFRM_PO.Show()
                        FenetresEnfants.Add(oFRM_PO)
                    Else
                        oFRM_PO.Show()
                    End If
                ' The PO reception list opens the same creation-mode FRM_PO as ListePO, with both
                ' the Closing and Closed subscriptions.
                Case FRM_Liste.TypeListe.ListePOReception
                    Dim oFRM_POReception As New FRM_PO(SPM_Core.Module1.ModeOuverture.Creation, 0)
                    oFRM_POReception.MdiParent = Me.MdiParent
                    AddHandler oFRM_POReception.Closing, AddressOf Me.FRM_Closing
                    AddHandler oFRM_POReception.Closed, AddressOf Me.FRM_Closed
                    If ModeSelection Then
                        oFRM_POReception.FenetreParent = Me
                        oFRM_POReception.Show()
                        FenetresEnfants.Add(oFRM_POReception)
                    Else
                        oFRM_POReception.Show()
                    End If
                ' The RFQ form follows the New pattern, with IDRFQ set to 0 before Show.
                Case FRM_Liste.TypeListe.ListeRFQ
                    Dim oFRM_RFQ As New FRM_RFQ()
                    oFRM_RFQ.Mode = TypeModeFenetre.Creation
                    oFRM_RFQ.IDRFQ = 0
                    oFRM_RFQ.MdiParent = Me.MdiParent
                    AddHandler oFRM_RFQ.Closing, AddressOf Me.FRM_Closing
                    If ModeSelection Then
                        oFRM_RFQ.FenetreParent = Me
                        oFRM_RFQ.Show()
                        FenetresEnfants.Add(oFRM_RFQ)
                    Else
                        oFRM_RFQ.Show()
                    End If
                ' The site form, like the store form, takes its zero identifier through IDTiers.
                Case FRM_Liste.TypeListe.ListeSite
                    Dim oFRM_Site As New FRM_Site()
                    oFRM_Site.Mode = TypeModeFenetre.Creation
                    oFRM_Site.IDTiers = 0
                    oFRM_Site.MdiParent = Me.MdiParent
                    AddHandler oFRM_Site.Closing, AddressOf Me.FRM_Closing
                    If ModeSelection Then
                        oFRM_Site.FenetreParent = Me
                        oFRM_Site.Show()
                        FenetresEnfants.Add(oFRM_Site)
                    Else
                        oFRM_Site.Show()
                    End If
                ' Forwarding agents go through FRM_ForwardAgent.CreateNew here, so Show and
                ' MdiParent are not handled in this method. The ListeTransitairesTiers branch
                ' below builds the same form with New.
                Case FRM_Liste.TypeListe.ListeTransitaire
                    Dim oFRM_Fournisseur As FRM_ForwardAgent = FRM_ForwardAgent.CreateNew()
                    AddHandler oFRM_Fournisseur.Closing, AddressOf Me.FRM_Closing
                    If ModeSelection Then
                        oFRM_Fournisseur.FenetreParent = Me
                        FenetresEnfants.Add(oFRM_Fournisseur)
                    End If
                ' The receipt form follows the New pattern, with IDReception set to 0.
                Case FRM_Liste.TypeListe.ListeReception
                    Dim oFRM_Reception As New FRM_RECEIPT()
                    oFRM_Reception.Mode = TypeModeFenetre.Creation
                    oFRM_Reception.IDReception = 0
                    oFRM_Reception.MdiParent = Me.MdiParent
                    AddHandler oFRM_Reception.Closing, AddressOf Me.FRM_Closing
                    If ModeSelection Then
                        oFRM_Reception.FenetreParent = Me
                        oFRM_Reception.Show()
                        FenetresEnfants.Add(oFRM_Reception)
                    Else
                        oFRM_Reception.Show()
                    End If
                ' The delivery form follows the New pattern, with IDExpedition set to 0.
                Case FRM_Liste.TypeListe.ListeExpedition
                    Dim oFRM_Expedition As New FRM_DELIVERY()
                    oFRM_Expedition.Mode = TypeModeFenetre.Creation
                    oFRM_Expedition.IDExpedition = 0
                    oFRM_Expedition.MdiParent = Me.MdiParent
                    AddHandler oFRM_Expedition.Closing, AddressOf Me.FRM_Closing
                    If ModeSelection Then
                        oFRM_Expedition.FenetreParent = Me
                        oFRM_Expedition.Show()
                        FenetresEnfants.Add(oFRM_Expedition)
                    Else
                        oFRM_Expedition.Show()
                    End If
                ' The invoice and credit-note cases never check ModeSelection. The form gets no
                ' FenetreParent and is not added to FenetresEnfants, so the Closing subscription
                ' is its only link to this list.
                Case FRM_Liste.TypeListe.ListeFactureFournisseur
                    'Nouvelle fenetre Facture Fournisseur
                    Dim oFrm_VendorInvoice As New FRM_VendorInvoice()
                    oFrm_VendorInvoice.Mode = TypeModeFenetre.Creation
                    oFrm_VendorInvoice.IDFacture = 0
                    oFrm_VendorInvoice.MdiParent = Me.MdiParent
                    AddHandler oFrm_VendorInvoice.Closing, AddressOf Me.FRM_Closing
                    oFrm_VendorInvoice.Show()
                Case FRM_Liste.TypeListe.ListeFactureClient
                    Dim oFrm_customerInvoice As New frm_customerInvoice()
                    ' The customer invoice form takes its mode from
                    ' SPM_Core.Module1.ModeOuverture, not from TypeModeFenetre as the vendor
                    ' invoice form does.
                    oFrm_customerInvoice.Mode = SPM_Core.Module1.ModeOuverture.Creation
                    oFrm_customerInvoice.IDFacture = 0
                    oFrm_customerInvoice.MdiParent = Me.MdiParent
                    AddHandler oFrm_customerInvoice.Closing, AddressOf Me.FRM_Closing
                    oFrm_customerInvoice.Show()
                ' Supplier credit notes open the same blank FRM_VendorInvoice as supplier
                ' invoices, and nothing set here tells the two apart.
                Case FRM_Liste.TypeListe.ListeCreditNoteFournisseur
                    'Nouvelle fenetre Facture Fournisseur
                    Dim oFrm_VendorInvoice As New FRM_VendorInvoice()
                    oFrm_VendorInvoice.Mode = TypeModeFenetre.Creation
                    oFrm_VendorInvoice.IDFacture = 0
                    oFrm_VendorInvoice.MdiParent = Me.MdiParent
                    AddHandler oFrm_VendorInvoice.Closing, AddressOf Me.FRM_Closing
                    oFrm_VendorInvoice.Show()
                Case FRM_Liste.TypeListe.ListeCreditNoteClient
                    ' Customer credit notes use frm_customerInvoice with the same settings as the
                    ' customer-invoice case, under a variable named for the vendor form.
                    Dim oFrm_VendorInvoice As New frm_customerInvoice()
                    oFrm_VendorInvoice.Mode = SPM_Core.Module1.ModeOuverture.Creation
                    oFrm_VendorInvoice.IDFacture = 0
                    oFrm_VendorInvoice.MdiParent = Me.MdiParent
                    AddHandler oFrm_VendorInvoice.Closing, AddressOf Me.FRM_Closing
                    oFrm_VendorInvoice.Show()
            End Select
        ElseIf TypeOf TypeDeListe Is ListePOEnAttente Then
            ' This branch matches when the list is a ListePOEnAttente rather than a Liste. It runs
            ' the same FRM_PO creation flow as the ListePO case, including the Closed
            ' subscription.
            Dim oFrm_PO As New FRM_PO(SPM_Core.Module1.ModeOuverture.Creation, 0)
            oFrm_PO.MdiParent = Me.MdiParent
            AddHandler oFrm_PO.Closing, AddressOf Me.FRM_Closing
            AddHandler oFrm_PO.Closed, AddressOf Me.FRM_Closed
            If ModeSelection Then
                oFrm_PO.FenetreParent = Me
                oFrm_PO.Show()
                FenetresEnfants.Add(oFrm_PO)
            Else
                oFrm_PO.Show()
            End If
        ElseIf TypeOf TypeDeListe Is ListeContactTiers Then
            ' A CContact with IDContact 0 is built and passed, with Creation mode, to the
            ' FRM_Contact constructor. This differs from the ListeContact case, which uses
            ' CreateNew, because here MdiParent and Show are handled in this method.
            Dim ofrm_ThirdContact As CContact = New CContact()
            ofrm_ThirdContact.IDContact = 0

            Dim oFRM_Contact As FRM_Contact = New FRM_Contact(SPM_Core.Module1.ModeOuverture.Creation, ofrm_ThirdContact)
            oFRM_Contact.MdiParent = Me.MdiParent
            AddHandler oFRM_Contact.Closing, AddressOf Me.FRM_Closing
            If ModeSelection Then
                oFRM_Contact.FenetreParent = Me
                oFRM_Contact.Show()
                FenetresEnfants.Add(oFRM_Contact)
            Else
                oFRM_Contact.Show()
            End If
        ElseIf TypeOf TypeDeListe Is ListeTransitairesTiers Then
            ' Third-party forwarding agents are built with New, with Mode, IDTiers and MdiParent
            ' set explicitly, in contrast to the CreateNew call in the ListeTransitaire case.
            Dim oFRM_Fournisseur As New FRM_ForwardAgent()
            oFRM_Fournisseur.Mode = TypeModeFenetre.Creation
            oFRM_Fournisseur.IDTiers = 0
            oFRM_Fournisseur.MdiParent = Me.MdiParent
            AddHandler oFRM_Fournisseur.Closing, AddressOf Me.FRM_Closing
            If ModeSelection Then
                oFRM_Fournisseur.FenetreParent = Me
                oFRM_Fournisseur.Show()
                FenetresEnfants.Add(oFRM_Fournisseur)
            Else
                oFRM_Fournisseur.Show()
            End If
        ElseIf TypeOf TypeDeListe Is ListeDepotSite Then
            ' ListeDepotSite, ListeDepotPN and ListeDepotReception each open the same blank
            ' FRM_Store as the ListeDepot case. Nothing from the current list is passed to the new
            ' form.
            Dim oFRM_Store As New FRM_Store()
            oFRM_Store.Mode = TypeModeFenetre.Creation
            oFRM_Store.IDTiers = 0
            oFRM_Store.MdiParent = Me.MdiParent
            AddHandler oFRM_Store.Closing, AddressOf Me.FRM_Closing
            If ModeSelection Then
                oFRM_Store.FenetreParent = Me
                oFRM_Store.Show()
                FenetresEnfants.Add(oFRM_Store)
            Else
                oFRM_Store.Show()
            End If
        ElseIf TypeOf TypeDeListe Is ListePNInterchange Then
            ' The interchange and kit list types all open the same blank FRM_PN used by the
            ' ListePN case.
            Dim oFRM_PN As New FRM_PN()
            oFRM_PN.Mode = TypeModeFenetre.Creation
            oFRM_PN.IDPN = 0
            oFRM_PN.MdiParent = Me.MdiParent
            AddHandler oFRM_PN.Closing, AddressOf Me.FRM_Closing
            If ModeSelection Then
                oFRM_PN.FenetreParent = Me
                oFRM_PN.Show()
                FenetresEnfants.Add(oFRM_PN)
            Else
                oFRM_PN.Show()
            End If
        ElseIf TypeOf TypeDeListe Is ListePNKit Then
            ' ListePNKit is tested here as a type, separately from the TypeListe.ListePNKit enum
            ' case inside the Liste branch. Both paths produce the same form.
            Dim oFRM_PN As New FRM_PN()
            oFRM_PN.Mode = TypeModeFenetre.Creation
            oFRM_PN.IDPN = 0
            oFRM_PN.MdiParent = Me.MdiParent
            AddHandler oFRM_PN.Closing, AddressOf Me.FRM_Closing
            If ModeSelection Then
                oFRM_PN.FenetreParent = Me
                oFRM_PN.Show()
                FenetresEnfants.Add(oFRM_PN)
            Else
                oFRM_PN.Show()
            End If
        ElseIf TypeOf TypeDeListe Is ListeDepotPN Then
            Dim oFRM_Store As New FRM_Store()
            oFRM_Store.Mode = TypeModeFenetre.Creation
            oFRM_Store.IDTiers = 0
            oFRM_Store.MdiParent = Me.MdiParent
            AddHandler oFRM_Store.Closing, AddressOf Me.FRM_Closing
            If ModeSelection Then
                oFRM_Store.FenetreParent = Me
                oFRM_Store.Show()
                FenetresEnfants.Add(oFRM_Store)
            Else
                oFRM_Store.Show()
            End If
        ElseIf TypeOf TypeDeListe Is ListeDistributeurDe Then
            ' The distributor lists set Creation mode and IDTiers 0 on a New FRM_VENDOR
            ' themselves, so MdiParent and Show are handled in this method.
            Dim oFRM_Vendeur As New FRM_VENDOR()
            oFRM_Vendeur.Mode = TypeModeFenetre.Creation
            oFRM_Vendeur.IDTiers = 0
            oFRM_Vendeur.MdiParent = Me.MdiParent
            AddHandler oFRM_Vendeur.Closing, AddressOf Me.FRM_Closing
            If ModeSelection Then
                oFRM_Vendeur.FenetreParent = Me
                oFRM_Vendeur.Show()
                FenetresEnfants.Add(oFRM_Vendeur)
            Else
                oFRM_Vendeur.Show()
            End If
        ElseIf TypeOf TypeDeListe Is ListeDistribuePar Then
            ' This branch is identical to ListeDistributeurDe.
            Dim oFRM_Vendeur As New FRM_VENDOR()
            oFRM_Vendeur.Mode = TypeModeFenetre.Creation
            oFRM_Vendeur.IDTiers = 0
            oFRM_Vendeur.MdiParent = Me.MdiParent
            AddHandler oFRM_Vendeur.Closing, AddressOf Me.FRM_Closing
            If ModeSelection Then
                oFRM_Vendeur.FenetreParent = Me
                oFRM_Vendeur.Show()
                FenetresEnfants.Add(oFRM_Vendeur)
            Else
                oFRM_Vendeur.Show()
            End If
        ElseIf TypeOf TypeDeListe Is ListeDepotReception Then
            Dim oFRM_Store As New FRM_Store()
            oFRM_Store.Mode = TypeModeFenetre.Creation
            oFRM_Store.IDTiers = 0
            oFRM_Store.MdiParent = Me.MdiParent
            AddHandler oFRM_Store.Closing, AddressOf Me.FRM_Closing
            If ModeSelection Then
                oFRM_Store.FenetreParent = Me
                oFRM_Store.Show()
                FenetresEnfants.Add(oFRM_Store)
            Else
                oFRM_Store.Show()
            End If
        ElseIf TypeOf (TypeDeListe) Is ListeInterchangePN OrElse TypeOf (TypeDeListe) Is ListeInterchangePNAndObsoletes Then
            Dim oFRM_PN As New FRM_PN()
            oFRM_PN.Mode = TypeModeFenetre.Creation
            oFRM_PN.IDPN = 0
            oFRM_PN.MdiParent = Me.MdiParent
            AddHandler oFRM_PN.Closing, AddressOf Me.FRM_Closing
            If ModeSelection Then
                oFRM_PN.FenetreParent = Me
                oFRM_PN.Show()
                FenetresEnfants.Add(oFRM_PN)
            Else
                oFRM_PN.Show()
            End If
        ElseIf TypeOf TypeDeListe Is ListePOFacture Then
            ' For the PO invoice list, FRM_PO is opened in Creation mode with identifier 0, and
            ' FRM_Closed is again attached to Closed.
            Dim oFRM_PO As New FRM_PO(SPM_Core.Module1.ModeOuverture.Creation, 0)
            oFRM_PO.MdiParent = Me.MdiParent
            AddHandler oFRM_PO.Closing, AddressOf Me.FRM_Closing
            AddHandler oFRM_PO.Closed, AddressOf Me.FRM_Closed
            If ModeSelection Then
                oFRM_PO.FenetreParent = Me
                oFRM_PO.Show()
                FenetresEnfants.Add(oFRM_PO)
            Else
                oFRM_PO.Show()
            End If
        ElseIf TypeOf TypeDeListe Is ListeRequisitionFacture Then
            ' This is the last type tested. Any other TypeDeListe type leaves the If without
            ' opening a form.
            Dim oFRM_Requisition As New FRM_REQUISITION()
            oFRM_Requisition.Mode = TypeModeFenetre.Creation
            oFRM_Requisition.IDRequisition = 0
            oFRM_Requisition.MdiParent = Me.MdiParent
            AddHandler oFRM_Requisition.Closing, AddressOf Me.FRM_Closing
            If ModeSelection Then
                oFRM_Requisition.FenetreParent = Me
                oFRM_Requisition.Show()
                FenetresEnfants.Add(oFRM_Requisition)
            Else
                oFRM_Requisition.Show()
            End If
        End If
    End Sub

End Class
