Imports System.Windows.Forms
Imports System.Drawing
Imports System
Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports SPM.dao
Imports System.Drawing.Printing
Imports System.Windows.Forms.DataGridView
Imports FarPoint
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports SPM.Search


Partial Public Class FRM_Liste
    Inherits System.Windows.Forms.Form

#Region "DECLARATION DES VARIABLES"

#End Region

#Region "COMMANDES"
#Region "Menu"

    ''' <summary>
    ''' Opens the detail window for the sheet's active row. TypeDeListe is either a Liste,
    ''' dispatched on its TypeListe value, or one of the specialised list classes tested in the
    ''' ElseIf chain. Any other object does nothing. Every branch reads the id from the active row
    ''' and opens the form in Modif mode. In selection mode, forms that open are recorded in
    ''' FenetresEnfants.
    ''' </summary>
    Private Sub CTXMNU_VIEW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_VIEW.Click
        ' The TypeOf tests run in order and only the first match runs. A class placed after a type
        ' it also matches (a subclass of Liste, for example) would never reach its own branch.
        If TypeOf TypeDeListe Is Liste Then
            ' TypeDeListe is declared As Object, so TypeListe is resolved by late binding at run
            ' time. An object without that member fails here, not at compile time.
            Select Case TypeDeListe.TypeListe
                ' Select Case compares TypeListe against each Case value in order and runs only
                ' the first match. There is no Case Else, so a TypeListe value not listed here
                ' leaves the Select without creating any form, even though TypeDeListe passed the
                ' Liste test.
                Case TypeListe.ListeClient
                    ' FRM_CUSTOMER is built with its parameterless constructor and set up through
                    ' properties. Open is called last, so mode, id and MDI parent are already set
                    ' when it runs. Every property-driven branch below follows this order: Mode,
                    ' id, MdiParent, then FenetreParent in selection mode.
                    Dim frmClient As New FRM_CUSTOMER
                    ' Modif is the only ModeOuverture value this handler passes, in every branch,
                    ' whether through Mode, ModeOuverture or a constructor argument.
                    frmClient.Mode = ModeOuverture.Modif
                    ' The cell Value is an Object and is converted implicitly to the property's
                    ' type. A value that cannot be converted throws InvalidCastException before
                    ' any window is shown.
                    frmClient.IDTiers = FPS_LISTE_Sheet1.Cells.Item(FPS_LISTE_Sheet1.ActiveRowIndex, Constantes.FPS_COL_LISTECLIENT_IDTIERS).Value
                    ' Taking the MDI parent from this list places the detail window in the same
                    ' container. If this list has no MDI parent, the detail window is top-level.
                    frmClient.MdiParent = Me.MdiParent
                    ' In selection mode the child is kept only when Open returns True. Outside
                    ' selection mode the result of Open is ignored and nothing is tracked.
                    If Me.ModeSelection Then
                        ' FenetreParent is assigned before Open, so it is already set while Open
                        ' runs.
                        frmClient.FenetreParent = Me
                        ' open in lower case calls the same Open method as the call in the Else
                        ' branch, because Visual Basic names are not case-sensitive. Here its
                        ' return value is tested as a Boolean.
                        If frmClient.open Then
                            ' FenetresEnfants is filled by every tracked branch in this handler,
                            ' so it can hold forms of several different types opened from the same
                            ' list.
                            FenetresEnfants.Add(frmClient)
                        End If
                    Else
                        frmClient.Open()
                    End If

                ' Contacts get no id property on the form. The branch builds a CContact holding
                ' both the contact id and the owning third-party id, then passes it to the
                ' FRM_Contact constructor along with the mode and caption.
                Case TypeListe.ListeContact
                    Dim Ctc As New TalvoVia.Third.CContact
                    ' Both ids are read from the same active row, so the contact id and the
                    ' third-party id always belong to one grid line.
                    Ctc.IDContact = FPS_LISTE_Sheet1.Cells.Item(FPS_LISTE_Sheet1.ActiveRowIndex, Constantes.FPS_COL_LISTECONTACT_IDCONTACT).Value
                    Ctc.IDTiers = FPS_LISTE_Sheet1.Cells.Item(FPS_LISTE_Sheet1.ActiveRowIndex, Constantes.FPS_COL_LISTECONTACT_IDTIERS).Value
                    ' The caption passed to FRM_Contact joins the code and third-party columns
                    ' with " - ". For example, code C12 and third party Depot Nord give "C12 -
                    ' Depot Nord".
                    Dim frmContact As New FRM_Contact(ModeOuverture.Modif, Ctc, -1, FPS_LISTE_Sheet1.Cells.Item(FPS_LISTE_Sheet1.ActiveRowIndex, Constantes.FPS_COL_LISTECONTACT_CODE).Value & " - " & FPS_LISTE_Sheet1.Cells.Item(FPS_LISTE_Sheet1.ActiveRowIndex, Constantes.FPS_COL_LISTECONTACT_TIERS).Value, True)
                    ' FRM_Contact receives its mode and data through the constructor, so no Mode
                    ' assignment follows. Only the MDI parent is set before the usual
                    ' selection-mode handling.
                    frmContact.MdiParent = Me.MdiParent
                    If Me.ModeSelection Then
                        frmContact.FenetreParent = Me
                        If frmContact.open Then
                            FenetresEnfants.Add(frmContact)
                        End If
                    Else
                        frmContact.Open()
                    End If
                ' Depots are opened by third-party id, through the same IDTiers property the
                ' client, vendor, site and forwarding-agent forms use. Each branch reads it from
                ' its own list's column constant.
                Case TypeListe.ListeDepot
                    Dim frmDepot As New FRM_Store
                    frmDepot.Mode = ModeOuverture.Modif
                    frmDepot.IDTiers = FPS_LISTE_Sheet1.Cells.Item(FPS_LISTE_Sheet1.ActiveRowIndex, Constantes.FPS_COL_LISTEDEPOT_IDTIERS).Value
                    frmDepot.MdiParent = Me.MdiParent
                    If Me.ModeSelection Then
                        frmDepot.FenetreParent = Me
                        If frmDepot.open Then
                            FenetresEnfants.Add(frmDepot)
                        End If
                    Else
                        frmDepot.Open()
                    End If
                ' ListeFournisseur here and the ListeDistributeurDe and ListeDistribuePar classes
                ' below all open FRM_VENDOR from FPS_COL_LISTEFOUR_IDTIERS. Moving that column in
                ' any of these lists changes which vendor opens.
                Case TypeListe.ListeFournisseur
                    Dim FRMVendor As New FRM_VENDOR
                    FRMVendor.Mode = ModeOuverture.Modif
                    FRMVendor.IDTiers = FPS_LISTE_Sheet1.Cells.Item(FPS_LISTE_Sheet1.ActiveRowIndex, Constantes.FPS_COL_LISTEFOUR_IDTIERS).Value
                    FRMVendor.MdiParent = Me.MdiParent
                    If Me.ModeSelection Then
                        FRMVendor.FenetreParent = Me
                        If FRMVendor.open Then
                            FenetresEnfants.Add(FRMVendor)
                        End If
                    Else
                        FRMVendor.Open()
                    End If
                ' Part-number forms take IDPN from FPS_COL_LISTEPN_IDREF. The same column is read
                ' for ListePNKit, ListePNInterchange, ListeInterchangePN and
                ' ListeInterchangePNAndObsoletes, so all of these grids must keep the reference id
                ' at that position.
                Case TypeListe.ListePN
                    Dim frmPN As New FRM_PN
                    frmPN.Mode = ModeOuverture.Modif
                    frmPN.IDPN = FPS_LISTE_Sheet1.Cells.Item(FPS_LISTE_Sheet1.ActiveRowIndex, Constantes.FPS_COL_LISTEPN_IDREF).Value
                    frmPN.MdiParent = Me.MdiParent
                    If Me.ModeSelection Then
                        frmPN.FenetreParent = Me
                        If frmPN.open Then
                            FenetresEnfants.Add(frmPN)
                        End If
                    Else
                        frmPN.Open()
                    End If
                ' This TypeListe value opens the same FRM_PN from the same column as ListePN. The
                ' separate TypeOf ListePNKit test further down applies when the list object itself
                ' is of that class.
                Case TypeListe.ListePNKit
                    ' frmPN can be declared again because each Case block has its own scope. The
                    ' variable from the ListePN Case is not visible here and does not clash.
                    Dim frmPN As New FRM_PN
                    frmPN.Mode = ModeOuverture.Modif
                    frmPN.IDPN = FPS_LISTE_Sheet1.Cells.Item(FPS_LISTE_Sheet1.ActiveRowIndex, Constantes.FPS_COL_LISTEPN_IDREF).Value
                    frmPN.MdiParent = Me.MdiParent
                    If Me.ModeSelection Then
                        frmPN.FenetreParent = Me
                        If frmPN.open Then
                            FenetresEnfants.Add(frmPN)
                        End If
                    Else
                        frmPN.Open()
                    End If
                ' Quotations take their id through IDQuotation, read from the quotation-specific
                ' column constant. The rest follows the tracked pattern.
                Case TypeListe.ListeQuotation
                    Dim frmQtn As New FRM_QUOTATION
                    frmQtn.Mode = ModeOuverture.Modif
                    frmQtn.IDQuotation = FPS_LISTE_Sheet1.Cells.Item(FPS_LISTE_Sheet1.ActiveRowIndex, Constantes.FPS_COL_LISTEQUOTATION_IDQUOTATION).Value
                    frmQtn.MdiParent = Me.MdiParent
                    If Me.ModeSelection Then
                        frmQtn.FenetreParent = Me
                        If frmQtn.open Then
                            FenetresEnfants.Add(frmQtn)
                        End If
                    Else
                        frmQtn.Open()
                    End If
                ' ListeRequisition, ListeRequisitionExpedition and the ListeRequisitionFacture
                ' class all read FPS_COL_LISTEREQUISITION_IDREQUISITION and open FRM_REQUISITION,
                ' so those grids share one id position.
                Case TypeListe.ListeRequisition
                    Dim FRMRequisition As New FRM_REQUISITION
                    FRMRequisition.Mode = ModeOuverture.Modif
                    FRMRequisition.IDRequisition = FPS_LISTE_Sheet1.Cells.Item(FPS_LISTE_Sheet1.ActiveRowIndex, Constantes.FPS_COL_LISTEREQUISITION_IDREQUISITION).Value
                    FRMRequisition.MdiParent = Me.MdiParent
                    If Me.ModeSelection Then
                        FRMRequisition.FenetreParent = Me
                        If FRMRequisition.open Then
                            FenetresEnfants.Add(FRMRequisition)
                        End If
                    Else
                        FRMRequisition.Open()
                    End If
                Case TypeListe.ListeWO
                    ' The variable is named FRMRequisition, but the form created here is
                    ' FRM_KitBuilderBak, not FRM_REQUISITION. The name can be reused because this
                    ' Case block has its own scope.
                    Dim FRMRequisition As New FRM_KitBuilderBak
                    FRMRequisition.ModeOuverture = ModeOuverture.Modif
                    ' The work order id is read from column 0 rather than from a named column
                    ' constant, so moving the id column in this list changes what gets opened.
                    ' This form also takes its mode through ModeOuverture instead of Mode.
                    FRMRequisition.idWo = FPS_LISTE_Sheet1.Cells.Item(FPS_LISTE_Sheet1.ActiveRowIndex, 0).Value
                    ' Apart from its mode and id properties, this form goes through the same
                    ' MdiParent, FenetreParent and open sequence as the other tracked branches. In
                    ' selection mode it lands in FenetresEnfants like any other child.
                    FRMRequisition.MdiParent = Me.MdiParent
                    If Me.ModeSelection Then
                        FRMRequisition.FenetreParent = Me
                        If FRMRequisition.open Then
                            FenetresEnfants.Add(FRMRequisition)
                        End If
                    Else
                        FRMRequisition.Open()
                    End If
                ' This shipping requisition list opens the same FRM_REQUISITION, reading the id
                ' from the same column constant as ListeRequisition.
                Case TypeListe.ListeRequisitionExpedition
                    Dim FRMRequisition As New FRM_REQUISITION
                    FRMRequisition.Mode = ModeOuverture.Modif
                    FRMRequisition.IDRequisition = FPS_LISTE_Sheet1.Cells.Item(FPS_LISTE_Sheet1.ActiveRowIndex, Constantes.FPS_COL_LISTEREQUISITION_IDREQUISITION).Value
                    FRMRequisition.MdiParent = Me.MdiParent
                    If Me.ModeSelection Then
                        FRMRequisition.FenetreParent = Me
                        If FRMRequisition.open Then
                            FenetresEnfants.Add(FRMRequisition)
                        End If
                    Else
                        FRMRequisition.Open()
                    End If
                ' RFQs use IDRFQ, read from the RFQ column constant. Otherwise the steps match the
                ' quotation branch.
                Case TypeListe.ListeRFQ
                    Dim FRMRfq As New FRM_RFQ
                    FRMRfq.Mode = ModeOuverture.Modif
                    FRMRfq.IDRFQ = FPS_LISTE_Sheet1.Cells.Item(FPS_LISTE_Sheet1.ActiveRowIndex, Constantes.FPS_COL_LISTERFQ_IDRFQ).Value
                    FRMRfq.MdiParent = Me.MdiParent
                    If Me.ModeSelection Then
                        FRMRfq.FenetreParent = Me
                        If FRMRfq.open Then
                            FenetresEnfants.Add(FRMRfq)
                        End If
                    Else
                        FRMRfq.Open()
                    End If
                ' Sites are identified by IDTiers, like clients and depots, but read from
                ' FPS_COL_LISTESITE_IDTIERS. The site grid's id position is independent of the
                ' others.
                Case TypeListe.ListeSite
                    Dim FRMSite As New FRM_Site
                    FRMSite.Mode = ModeOuverture.Modif
                    FRMSite.IDTiers = FPS_LISTE_Sheet1.Cells.Item(FPS_LISTE_Sheet1.ActiveRowIndex, Constantes.FPS_COL_LISTESITE_IDTIERS).Value
                    FRMSite.MdiParent = Me.MdiParent
                    If Me.ModeSelection Then
                        FRMSite.FenetreParent = Me
                        If FRMSite.open Then
                            FenetresEnfants.Add(FRMSite)
                        End If
                    Else
                        FRMSite.Open()
                    End If
                ' ListeTransitaire and the ListeTransitairesTiers class further down both open
                ' FRM_ForwardAgent from FPS_COL_LISTETRANS_IDTIERS.
                Case TypeListe.ListeTransitaire
                    Dim FRMFA As New FRM_ForwardAgent
                    FRMFA.Mode = ModeOuverture.Modif
                    FRMFA.IDTiers = FPS_LISTE_Sheet1.Cells.Item(FPS_LISTE_Sheet1.ActiveRowIndex, Constantes.FPS_COL_LISTETRANS_IDTIERS).Value
                    FRMFA.MdiParent = Me.MdiParent
                    If Me.ModeSelection Then
                        FRMFA.FenetreParent = Me
                        If FRMFA.open Then
                            FenetresEnfants.Add(FRMFA)
                        End If
                    Else
                        FRMFA.Open()
                    End If
                Case TypeListe.ListePO
                    ' The inter-site cell is converted to Boolean first. A Nothing value becomes
                    ' False, while text that cannot be read as a Boolean throws
                    ' InvalidCastException before the id is even read.
                    Dim interSite As Boolean = FPS_LISTE_Sheet1.Cells.Item(FPS_LISTE_Sheet1.ActiveRowIndex, Constantes.FPS_COL_LISTEPO_INTERSITE).Value
                    ' The Integer conversion happens at this assignment, so a bad id fails before
                    ' FRM_PO is constructed.
                    Dim IDPO As Integer = FPS_LISTE_Sheet1.Cells.Item(FPS_LISTE_Sheet1.ActiveRowIndex, Constantes.FPS_COL_LISTEPO_IDPO).Value

                    ' FRM_PO takes mode and id as constructor arguments, so no Mode or id property
                    ' is set afterwards. A Nothing id cell would give IDPO = 0, because Visual
                    ' Basic converts Nothing to zero for numeric types. FRM_PO would then receive
                    ' 0.
                    Dim FRMPO As New FRM_PO(ModeOuverture.Modif, IDPO)
                    FRMPO.MdiParent = Me.MdiParent
                    If Me.ModeSelection Then
                        FRMPO.FenetreParent = Me
                        If FRMPO.open Then
                            FenetresEnfants.Add(FRMPO)
                        End If
                    Else
                        FRMPO.Open()
                    End If
                ' Reception POs open the same FRM_PO from the same FPS_COL_LISTEPO_IDPO column as
                ' ListePO, but this branch does not read the inter-site cell.
                Case TypeListe.ListePOReception
                    ' The raw cell value goes straight to the FRM_PO constructor, so the
                    ' conversion follows that parameter's type here. The ListePO branch converts
                    ' to Integer first.
                    Dim FRMPO As New FRM_PO(ModeOuverture.Modif, FPS_LISTE_Sheet1.Cells.Item(FPS_LISTE_Sheet1.ActiveRowIndex, Constantes.FPS_COL_LISTEPO_IDPO).Value)
                    FRMPO.MdiParent = Me.MdiParent
                    If Me.ModeSelection Then
                        FRMPO.FenetreParent = Me
                        If FRMPO.open Then
                            FenetresEnfants.Add(FRMPO)
                        End If
                    Else
                        FRMPO.Open()
                    End If
                ' Receipts take IDReception from the receipt column constant and follow the
                ' tracked pattern.
                Case TypeListe.ListeReception
                    Dim FRMReceipt As New FRM_RECEIPT
                    FRMReceipt.Mode = ModeOuverture.Modif
                    FRMReceipt.IDReception = FPS_LISTE_Sheet1.Cells.Item(FPS_LISTE_Sheet1.ActiveRowIndex, Constantes.FPS_COL_LISTERECEIPT_IDRECEIPT).Value
                    FRMReceipt.MdiParent = Me.MdiParent
                    If Me.ModeSelection Then
                        FRMReceipt.FenetreParent = Me
                        If FRMReceipt.open Then
                            FenetresEnfants.Add(FRMReceipt)
                        End If
                    Else
                        FRMReceipt.Open()
                    End If
                ' Deliveries are the last tracked Case. All four Cases after this one open their
                ' form directly, whatever ModeSelection holds.
                Case TypeListe.ListeExpedition
                    Dim FRMDel As New FRM_DELIVERY
                    FRMDel.Mode = ModeOuverture.Modif
                    FRMDel.IDExpedition = FPS_LISTE_Sheet1.Cells.Item(FPS_LISTE_Sheet1.ActiveRowIndex, Constantes.FPS_COL_LISTEDELIVERY_IDDELIVERY).Value
                    FRMDel.MdiParent = Me.MdiParent
                    If Me.ModeSelection Then
                        FRMDel.FenetreParent = Me
                        If FRMDel.open Then
                            FenetresEnfants.Add(FRMDel)
                        End If
                    Else
                        FRMDel.Open()
                    End If
                ' Vendor invoices, customer invoices and both kinds of credit note are always
                ' opened directly. Even in selection mode they get no FenetreParent and are never
                ' added to FenetresEnfants.
                Case TypeListe.ListeFactureFournisseur
                    ' The invoice forms still get the list's MDI parent, so they open in the same
                    ' container as the tracked forms. Only the FenetreParent link and the
                    ' FenetresEnfants entry are left out.
                    Dim frmPFacture As New FRM_VendorInvoice
                    frmPFacture.Mode = ModeOuverture.Modif
                    frmPFacture.IDFacture = FPS_LISTE_Sheet1.Cells.Item(FPS_LISTE_Sheet1.ActiveRowIndex, Constantes.FPS_COL_LISTEVENDORINVOICE_IDINVOICE).Value
                    frmPFacture.MdiParent = Me.MdiParent
                    frmPFacture.Open()
                Case TypeListe.ListeFactureClient
                    Dim frmCInvoice As New frm_customerInvoice
                    frmCInvoice.Mode = ModeOuverture.Modif
                    frmCInvoice.IDFacture = FPS_LISTE_Sheet1.Cells.Item(FPS_LISTE_Sheet1.ActiveRowIndex, Constantes.FPS_COL_LISTECUSTOMERINVOICE_IDINVOICE).Value
                    frmCInvoice.MdiParent = Me.MdiParent
                    frmCInvoice.Open()
                Case TypeListe.ListeCreditNoteFournisseur
                    ' Credit notes reuse the invoice forms, built with True instead of the
                    ' parameterless constructor. The id comes from the credit-note column
                    ' constant, not the invoice one.
                    Dim frmPFacture As New FRM_VendorInvoice(True)
                    frmPFacture.Mode = ModeOuverture.Modif
                    frmPFacture.IDFacture = FPS_LISTE_Sheet1.Cells.Item(FPS_LISTE_Sheet1.ActiveRowIndex, Constantes.FPS_COL_LISTECREDITNOTEFOURNISSEUR_IDINVOICE).Value
                    frmPFacture.MdiParent = Me.MdiParent
                    frmPFacture.Open()
                ' Customer credit notes mirror the vendor credit-note branch. They use the
                ' customer invoice form constructed with True and take the id from
                ' FPS_COL_LISTECREDITNOTECLIENT_IDINVOICE.
                Case TypeListe.ListeCreditNoteClient
                    Dim frmCInvoice As New frm_customerInvoice(True)
                    frmCInvoice.Mode = ModeOuverture.Modif
                    frmCInvoice.IDFacture = FPS_LISTE_Sheet1.Cells.Item(FPS_LISTE_Sheet1.ActiveRowIndex, Constantes.FPS_COL_LISTECREDITNOTECLIENT_IDINVOICE).Value
                    frmCInvoice.MdiParent = Me.MdiParent
                    frmCInvoice.Open()
            End Select
        ElseIf TypeOf TypeDeListe Is ListePOEnAttente Then
            ' Every ElseIf from here on runs only when TypeDeListe is not a Liste. Pending POs
            ' repeat the ListePO steps exactly: the same two column constants, the same Boolean
            ' and Integer conversions, and the same FRM_PO constructor.
            Dim interSite As Boolean = FPS_LISTE_Sheet1.Cells.Item(FPS_LISTE_Sheet1.ActiveRowIndex, Constantes.FPS_COL_LISTEPO_INTERSITE).Value
            Dim IDPO As Integer = FPS_LISTE_Sheet1.Cells.Item(FPS_LISTE_Sheet1.ActiveRowIndex, Constantes.FPS_COL_LISTEPO_IDPO).Value
            Dim FRMPO As New FRM_PO(ModeOuverture.Modif, IDPO)
            FRMPO.MdiParent = Me.MdiParent
            If Me.ModeSelection Then
                FRMPO.FenetreParent = Me
                If FRMPO.open Then
                    FenetresEnfants.Add(FRMPO)
                End If
            Else
                FRMPO.Open()
            End If
        ElseIf TypeOf TypeDeListe Is ListeContactTiers Then
            ' The contact-by-third-party list reads the same four contact columns as the
            ' ListeContact case, including the caption built from code and third party. Its grid
            ' must therefore place those columns at the same positions.
            Dim Ctc As New TalvoVia.Third.CContact
            Ctc.IDContact = FPS_LISTE_Sheet1.Cells.Item(FPS_LISTE_Sheet1.ActiveRowIndex, Constantes.FPS_COL_LISTECONTACT_IDCONTACT).Value
            Ctc.IDTiers = FPS_LISTE_Sheet1.Cells.Item(FPS_LISTE_Sheet1.ActiveRowIndex, Constantes.FPS_COL_LISTECONTACT_IDTIERS).Value
            Dim frmContact As New FRM_Contact(ModeOuverture.Modif, Ctc, -1, FPS_LISTE_Sheet1.Cells.Item(FPS_LISTE_Sheet1.ActiveRowIndex, Constantes.FPS_COL_LISTECONTACT_CODE).Value & " - " & FPS_LISTE_Sheet1.Cells.Item(FPS_LISTE_Sheet1.ActiveRowIndex, Constantes.FPS_COL_LISTECONTACT_TIERS).Value, True)
            frmContact.MdiParent = Me.MdiParent
            If Me.ModeSelection Then
                frmContact.FenetreParent = Me
                If frmContact.open Then
                    FenetresEnfants.Add(frmContact)
                End If
            Else
                frmContact.Open()
            End If
        ElseIf TypeOf TypeDeListe Is ListeTransitairesTiers Then
            ' The forwarding-agent class reaches the same form and column as the ListeTransitaire
            ' case.
            Dim FRMFA As New FRM_ForwardAgent
            FRMFA.Mode = ModeOuverture.Modif
            FRMFA.IDTiers = FPS_LISTE_Sheet1.Cells.Item(FPS_LISTE_Sheet1.ActiveRowIndex, Constantes.FPS_COL_LISTETRANS_IDTIERS).Value
            FRMFA.MdiParent = Me.MdiParent
            If Me.ModeSelection Then
                FRMFA.FenetreParent = Me
                If FRMFA.open Then
                    FenetresEnfants.Add(FRMFA)
                End If
            Else
                FRMFA.Open()
            End If
        ElseIf TypeOf TypeDeListe Is ListeDepotSite Then
            ' ListeDepotSite, ListeDepotPN and ListeDepotReception each open FRM_Store from
            ' FPS_COL_LISTEDEPOT_IDTIERS, the same column as the ListeDepot case. A change to that
            ' constant affects all four.
            Dim frmDepot As New FRM_Store
            frmDepot.Mode = ModeOuverture.Modif
            frmDepot.IDTiers = FPS_LISTE_Sheet1.Cells.Item(FPS_LISTE_Sheet1.ActiveRowIndex, Constantes.FPS_COL_LISTEDEPOT_IDTIERS).Value
            frmDepot.MdiParent = Me.MdiParent
            If Me.ModeSelection Then
                frmDepot.FenetreParent = Me
                If frmDepot.open Then
                    FenetresEnfants.Add(frmDepot)
                End If
            Else
                frmDepot.Open()
            End If
        ElseIf TypeOf TypeDeListe Is ListePNInterchange Then
            ' Interchangeable part lists open the part itself by reference id, not an interchange
            ' record, through the same FRM_PN and IDPN as the ListePN case.
            Dim frmPN As New FRM_PN
            frmPN.Mode = ModeOuverture.Modif
            frmPN.IDPN = FPS_LISTE_Sheet1.Cells.Item(FPS_LISTE_Sheet1.ActiveRowIndex, Constantes.FPS_COL_LISTEPN_IDREF).Value
            frmPN.MdiParent = Me.MdiParent
            If Me.ModeSelection Then
                frmPN.FenetreParent = Me
                If frmPN.open Then
                    FenetresEnfants.Add(frmPN)
                End If
            Else
                frmPN.Open()
            End If
        ElseIf TypeOf TypeDeListe Is ListePNKit Then
            ' This branch runs only for a ListePNKit object that is not also a Liste, because the
            ' Liste test comes first. It behaves exactly like the TypeListe.ListePNKit Case.
            Dim frmPN As New FRM_PN
            frmPN.Mode = ModeOuverture.Modif
            frmPN.IDPN = FPS_LISTE_Sheet1.Cells.Item(FPS_LISTE_Sheet1.ActiveRowIndex, Constantes.FPS_COL_LISTEPN_IDREF).Value
            frmPN.MdiParent = Me.MdiParent
            If Me.ModeSelection Then
                frmPN.FenetreParent = Me
                If frmPN.open Then
                    FenetresEnfants.Add(frmPN)
                End If
            Else
                frmPN.Open()
            End If
        ElseIf TypeOf TypeDeListe Is ListeDepotPN Then
            Dim frmDepot As New FRM_Store
            frmDepot.Mode = ModeOuverture.Modif
            frmDepot.IDTiers = FPS_LISTE_Sheet1.Cells.Item(FPS_LISTE_Sheet1.ActiveRowIndex, Constantes.FPS_COL_LISTEDEPOT_IDTIERS).Value
            frmDepot.MdiParent = Me.MdiParent
            If Me.ModeSelection Then
                frmDepot.FenetreParent = Me
                If frmDepot.open Then
                    FenetresEnfants.Add(frmDepot)
                End If
            Else
                frmDepot.Open()
            End If
        ElseIf TypeOf TypeDeListe Is ListeDistributeurDe Then
            ' A distributor list opens the vendor form for the active row's third-party id,
            ' reading FPS_COL_LISTEFOUR_IDTIERS.
            Dim frmFournisseur As New FRM_VENDOR
            frmFournisseur.Mode = ModeOuverture.Modif
            frmFournisseur.IDTiers = FPS_LISTE_Sheet1.Cells.Item(FPS_LISTE_Sheet1.ActiveRowIndex, Constantes.FPS_COL_LISTEFOUR_IDTIERS).Value
            frmFournisseur.MdiParent = Me.MdiParent
            If Me.ModeSelection Then
                frmFournisseur.FenetreParent = Me
                If frmFournisseur.open Then
                    FenetresEnfants.Add(frmFournisseur)
                End If
            Else
                frmFournisseur.Open()
            End If
        ElseIf TypeOf TypeDeListe Is ListeDistribuePar Then
            ' ListeDistribuePar is tested separately from ListeDistributeurDe, but both branches
            ' run identical steps with the same column and form.
            Dim frmFournisseur As New FRM_VENDOR
            frmFournisseur.Mode = ModeOuverture.Modif
            frmFournisseur.IDTiers = FPS_LISTE_Sheet1.Cells.Item(FPS_LISTE_Sheet1.ActiveRowIndex, Constantes.FPS_COL_LISTEFOUR_IDTIERS).Value
            frmFournisseur.MdiParent = Me.MdiParent
            If Me.ModeSelection Then
                frmFournisseur.FenetreParent = Me
                If frmFournisseur.open Then
                    FenetresEnfants.Add(frmFournisseur)
                End If
            Else
                frmFournisseur.Open()
            End If
        ElseIf TypeOf TypeDeListe Is ListeDepotReception Then
            Dim frmDepot As New FRM_Store
            frmDepot.Mode = ModeOuverture.Modif
            frmDepot.IDTiers = FPS_LISTE_Sheet1.Cells.Item(FPS_LISTE_Sheet1.ActiveRowIndex, Constantes.FPS_COL_LISTEDEPOT_IDTIERS).Value
            frmDepot.MdiParent = Me.MdiParent
            If Me.ModeSelection Then
                frmDepot.FenetreParent = Me
                If frmDepot.open Then
                    FenetresEnfants.Add(frmDepot)
                End If
            Else
                frmDepot.Open()
            End If
        ElseIf TypeOf TypeDeListe Is ListeInterchangePN OrElse TypeOf TypeDeListe Is ListeInterchangePNAndObsoletes Then
            ' OrElse stops at the first TypeOf that succeeds. Either class leads to the same
            ' FRM_PN branch, so the obsolete-inclusive list opens parts the same way.
            Dim frmPN As New FRM_PN
            frmPN.Mode = ModeOuverture.Modif
            frmPN.IDPN = FPS_LISTE_Sheet1.Cells.Item(FPS_LISTE_Sheet1.ActiveRowIndex, Constantes.FPS_COL_LISTEPN_IDREF).Value
            frmPN.MdiParent = Me.MdiParent
            If Me.ModeSelection Then
                frmPN.FenetreParent = Me
                If frmPN.open Then
                    FenetresEnfants.Add(frmPN)
                End If
            Else
                frmPN.Open()
            End If
        ElseIf TypeOf TypeDeListe Is ListePOFacture Then
            ' Invoiced POs use the same inter-site and id reads and the same FRM_PO constructor as
            ' ListePO and ListePOEnAttente. Like those, a failing conversion throws before the
            ' form is created.
            Dim interSite As Boolean = FPS_LISTE_Sheet1.Cells.Item(FPS_LISTE_Sheet1.ActiveRowIndex, Constantes.FPS_COL_LISTEPO_INTERSITE).Value
            Dim IDPO As Integer = FPS_LISTE_Sheet1.Cells.Item(FPS_LISTE_Sheet1.ActiveRowIndex, Constantes.FPS_COL_LISTEPO_IDPO).Value
            Dim FRMPO As New FRM_PO(ModeOuverture.Modif, IDPO)
            FRMPO.MdiParent = Me.MdiParent
            If Me.ModeSelection Then
                FRMPO.FenetreParent = Me
                If FRMPO.open Then
                    FenetresEnfants.Add(FRMPO)
                End If
            Else
                FRMPO.Open()
            End If
        ElseIf TypeOf TypeDeListe Is ListeRequisitionFacture Then
            ' The invoiced requisition list is the last class tested. It opens FRM_REQUISITION by
            ' the shared requisition id column and tracks the child in selection mode.
            Dim FRMRequisition As New FRM_REQUISITION
            FRMRequisition.Mode = ModeOuverture.Modif
            FRMRequisition.IDRequisition = FPS_LISTE_Sheet1.Cells.Item(FPS_LISTE_Sheet1.ActiveRowIndex, Constantes.FPS_COL_LISTEREQUISITION_IDREQUISITION).Value
            FRMRequisition.MdiParent = Me.MdiParent
            If Me.ModeSelection Then
                FRMRequisition.FenetreParent = Me
                If FRMRequisition.open Then
                    FenetresEnfants.Add(FRMRequisition)
                End If
            Else
                FRMRequisition.Open()
            End If
        End If

    End Sub
#End Region

#End Region

End Class
