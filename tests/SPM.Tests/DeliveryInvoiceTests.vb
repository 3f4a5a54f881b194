Imports System.Data.SqlClient
Imports Xunit

''' <summary>
''' Delivery, packing list and invoices through the server objects as their windows call
''' them, signed in as admin, against the SQL Server stand-in: a requisition of two reserved lines
''' (PN-A 3, PN-B 2) taken from stock, and a purchase order received into stock.
''' </summary>
<Collection("Database")>
Public Class DeliveryInvoiceTests
    Implements IDisposable

    ''' <summary>
    ''' The shared database fixture; Execute opens a new connection from it for every statement.
    ''' </summary>
    Private ReadOnly m_db As SqlServerFixture

    Public Sub New(ByVal db As SqlServerFixture)
        m_db = db
        ' Resources and parameters are set up, URLSERVER is set to DEV and read again, and
        ' services are created; the admin sign-in must succeed before any data is written.
        SPM.Module1.InitRessources()
        SPM.Module1.LitParametres()
        SPM.Module1.m_SPMRegistryKey.SetValue("URLSERVER", "DEV")
        SPM.Module1.LitParametres()
        SPM.Module1.CreeServices()
        Assert.True(SPM.Module1.Connecte("admin", "admin"))
        For Each requete In {"DELETE FROM FACTURE WHERE IDFACTURE IN (SELECT IDFACTURE FROM LGNFACTURE WHERE IDLGN IN (9401, 9402, 9403))",
                         "DELETE FROM LGNFACTURE WHERE IDLGN IN (9401, 9402, 9403)", "DELETE FROM ES WHERE IDLGNE IN (9401, 9402)", "DELETE FROM LGNS WHERE IDLGNS IN (9401, 9402)",
                         "DELETE FROM LGNEXPCLIENT WHERE IDEXP = 9401", "DELETE FROM EXP WHERE IDEXP = 9401",
                         "DELETE FROM RESESTOCK WHERE IDCMDCLIENT = 9401", "DELETE FROM ELIGIBILITE WHERE IDLGNCMDCLIENT IN (9401, 9402)",
                         "DELETE FROM LGNCMDCLIENT WHERE IDCMDCLIENT = 9401", "DELETE FROM INFOSCMDCLIENT WHERE IDCMDCLIENT = 9401",
                         "DELETE FROM CMDCLIENT WHERE IDCMDCLIENT = 9401", "DELETE FROM LGNE WHERE IDRECE IN (9401, 9402)",
                         "DELETE FROM RECE WHERE IDRECE IN (9401, 9402)", "DELETE FROM LGNCMDFOUR WHERE IDCMDFOUR = 9401",
                         "DELETE FROM CMDFOUR WHERE IDCMDFOUR = 9401", "DELETE FROM REF WHERE IDREF IN (9401, 9402)",
                         "DELETE FROM DESCRIPTION WHERE IDDESCRIPTION IN (9401, 9402)",
                         "INSERT INTO DESCRIPTION (IDDESCRIPTION, LIBELLE) VALUES (9401, 'Pump')",
                         "INSERT INTO DESCRIPTION (IDDESCRIPTION, LIBELLE) VALUES (9402, 'Valve')",
                         "INSERT INTO REF (IDREF, PN, IDDESCRIPTION, IDUOMBASE, SERIALISE) VALUES (9401, 'PN-A', 9401, 1, 0)",
                         "INSERT INTO REF (IDREF, PN, IDDESCRIPTION, IDUOMBASE, SERIALISE) VALUES (9402, 'PN-B', 9402, 1, 0)",
                         "INSERT INTO RECE (IDRECE, DATERECE, NUMDOC, IDSITE, SUPPLIERCOC) VALUES (9401, getdate(), 'RF-9401', 1, '')",
                         "INSERT INTO LGNE (IDLGNE, IDREF, IDRECE, IDDEPOT, QTEUOMBASE, QTE, IDUOM, IDCOND, SELECTION, DISCREPANCY, PRIX, IDDEVISE, RANG) VALUES (9401, 9401, 9401, 2, 10, 10, 1, 1, 1, 0, 50, 1, 1)",
                         "INSERT INTO LGNE (IDLGNE, IDREF, IDRECE, IDDEPOT, QTEUOMBASE, QTE, IDUOM, IDCOND, SELECTION, DISCREPANCY, PRIX, IDDEVISE, RANG) VALUES (9402, 9402, 9401, 2, 10, 10, 1, 1, 1, 0, 20, 1, 2)",
                         "INSERT INTO CMDCLIENT (IDCMDCLIENT, IDCLIENT, NUMDOC, DATECMD, IDSTATUT, IDSITE, IDCRITICITE, REFCLIENT, IDTYPE, IDDEVISE, IDTVA, IDDELAISPAIEMENT, IDMODEPAIEMENT, PARTIEL) VALUES (9401, 3, 'REQ-9401', getdate(), 14, 1, 1, 'CREF1', 1, 1, 1, 1, 1, 0)",
                         "INSERT INTO INFOSCMDCLIENT (IDINFOSCMDCLIENT, IDCMDCLIENT, LNOMSITE, LADRESSE1, LADRESSE2, LADRESSE3, LZC, LVILLE, LETAT, LIDPAYS, LTEL, LFAX, LMAIL) VALUES (9401, 9401, 'Customer one', '1 Quay st', '', '', '31000', 'Toulouse', '', '1', '', '', '')",
                         "INSERT INTO LGNCMDCLIENT (IDLGNCMDCLIENT, IDCMDCLIENT, QTE, IDREF, IDUOMV, SELECTION, PRIXUNITV, PRIXREMISE, IDDEVISEV, IDCOND, RANG, ITEM, DROPSHIPMENT, EXCHANGERATEDATE) VALUES (9401, 9401, 3, 9401, 1, 1, 100, 100, 1, 1, 1, 1, 0, getdate())",
                         "INSERT INTO LGNCMDCLIENT (IDLGNCMDCLIENT, IDCMDCLIENT, QTE, IDREF, IDUOMV, SELECTION, PRIXUNITV, PRIXREMISE, IDDEVISEV, IDCOND, RANG, ITEM, DROPSHIPMENT, EXCHANGERATEDATE) VALUES (9402, 9401, 2, 9402, 1, 1, 40, 40, 1, 1, 2, 2, 0, getdate())",
                         "INSERT INTO RESESTOCK (IDLGNE, IDLGNCMDCLIENT, QTEUOMBASE, RANG, IDCMDCLIENT) VALUES (9401, 9401, 3, 1, 9401)",
                         "INSERT INTO RESESTOCK (IDLGNE, IDLGNCMDCLIENT, QTEUOMBASE, RANG, IDCMDCLIENT) VALUES (9402, 9402, 2, 2, 9401)",
                         "INSERT INTO CMDFOUR (IDCMDFOUR, IDFOUR, IDSTATUT, NUMDOC, IDSITE, IDCRITICITE, DATECMD, DROPSHIPMENT, IDTYPE, IDDEVISE, IDTVA) VALUES (9401, 4, 36, 'PO-9401', 1, 1, getdate(), 0, 1, 1, 1)",
                         "INSERT INTO LGNCMDFOUR (IDLGNCMDFOUR, IDCMDFOUR, SELECTION, IDREF, QTE, IDUOM, IDCOND, RANG, IDDEVISE, PRIXUNIT) VALUES (9401, 9401, 1, 9401, 4, 1, 1, 1, 1, 25)",
                         "INSERT INTO RECE (IDRECE, DATERECE, NUMDOC, IDCMDFOUR, IDSITE, SUPPLIERCOC) VALUES (9402, getdate(), 'RF-9402', 9401, 1, '')",
                         "INSERT INTO LGNE (IDLGNE, IDREF, IDRECE, IDDEPOT, QTEUOMBASE, QTE, IDUOM, IDCOND, SELECTION, DISCREPANCY, PRIX, IDDEVISE, RANG, IDLGNCMDFOUR) VALUES (9403, 9401, 9402, 2, 4, 4, 1, 1, 1, 0, 25, 1, 1, 9401)"}
            Execute(requete)
        Next
    End Sub

    ''' <summary>
    ''' Nothing to release: the constructor deletes and recreates the test rows before each test, so
    ''' no cleanup is done here.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub

    ''' <summary>
    ''' A single helper serves both statements and queries, since ExecuteScalar runs either; for
    ''' statements the result is ignored.
    ''' </summary>
    Private Function Execute(ByVal requete As String) As Object
        Using cn As New SqlConnection(m_db.ConnectionString)
            cn.Open()
            Dim cmd As New SqlCommand(requete, cn)
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>The requisition delivered as FRM_DELIVERY ships it: both lines selected, 2 of each.</summary>
    Private Sub Livre()
        ' Shipment 9401 (DN-9401) for requisition 9401 on site 1.
        Execute("INSERT INTO EXP (IDEXP, DATEEXP, NUMDOC, IDCMDCLIENT, IDSITE, IDTYPES) VALUES (9401, getdate(), 'DN-9401', 9401, 1, 1)")
        For Each i In {9401, 9402}
            ' For each i: out line i of 2 units of ref i at rank i − 9400 (for i = 9402, 2 PN-B at
            ' rank 2); ES links it to stock line i, and LGNEXPCLIENT links it to requisition line
            ' i within shipment 9401.
            Execute("INSERT INTO LGNS (IDLGNS, QTEUOMBASE, QTE, IDUOM, IDREF, SELECTION, RANG) VALUES (" & i & ", 2, 2, 1, " & i & ", 1, " & (i - 9400) & ")")
            Execute("INSERT INTO ES (IDLGNE, IDLGNS) VALUES (" & i & ", " & i & ")")
            Execute("INSERT INTO LGNEXPCLIENT (IDLGNEXPCLIENT, IDEXP, IDLGNS, IDLGNCMDCLIENT) VALUES (" & i & ", 9401, " & i & ", " & i & ")")
        Next
    End Sub

    <Fact>
    Public Sub TheDeliveryOfARequisitionPicksItAndTakesItsReservedLinesWithPartNumbersAndQuantities()
        ' The requisition picker of FRM_DELIVERY (grid 2108) lists it among the requisitions to deliver.
        Dim Liste As TalvoVia.CListResult = SPM_Core.Module1.rs_Requisition.getListe(PeldeRex.eModeLoading.eForceLoad, Nothing, "and idstatut in (14, 15, 12) ")
        Dim dts As New TalvoVia.dts_listeCmdClient
        Liste.datasetBinary.ReadDataIntoDataSet(dts)
        Assert.Contains(dts.TBL_VLIST_CMDCLIENT.Rows.Cast(Of TalvoVia.dts_listeCmdClient.TBL_VLIST_CMDCLIENTRow), Function(r) r.NUMDOC = "REQ-9401")

        ' CreateDNFromRequisition's lines (DELIVERY_PNRESE, certificates 2134).
        Dim Lignes() As TalvoVia.CLigneDelivery = SPM.Module1.webDelivery.getInfosLignesRese(9401, "DELIVERY_PN", SPM.Module1.User.IDUser)
        Assert.Equal(2, Lignes.Length)
        Assert.Equal({"PN-A", "PN-B"}, Lignes.Select(Function(l) l.PN).ToArray())
        Assert.Equal({3D, 2D}, Lignes.Select(Function(l) l.QteExpediee).ToArray())
        Assert.Equal({9401, 9402}, Lignes.Select(Function(l) l.IDLigneEntree).ToArray())
    End Sub

    ' The Order preparation window (frm_orderPreparation): PN-A also reserved from the received lot, and
    ' both lines made eligible, still count two booked and two eligible lines.
    <Fact>
    Public Sub TheOrderPreparationCountsALineReservedFromTwoLotsOnce()
        Execute("INSERT INTO RESESTOCK (IDLGNE, IDLGNCMDCLIENT, QTEUOMBASE, RANG, IDCMDCLIENT) VALUES (9403, 9401, 1, 3, 9401)")
        SPM_Core.Module1.rs_Requisition.setEligibility(9401, True)
        SPM_Core.Module1.rs_Requisition.setEligibility(9402, True)
        Dim dts As New TalvoVia.dts_orderPreparation
        SPM_Core.Module1.rs_Delivery.getOrderPreparation(1).ReadDataIntoDataSet(dts)
        Dim Commande As DataRow = dts.Tables("TBL_VORDERPREPARATION").Select("IDCMDCLIENT = 9401").Single()
        Assert.Equal({2, 2, 2}, {CInt(Commande("NBITEM")), CInt(Commande("NBITEMBOOKED")), CInt(Commande("NBITEMELIGIBLE"))})
    End Sub

    <Fact>
    Public Sub AReturnToVendorIsSavedAndTakesItsQuantityFromStock()
        ' DN-9409 is deleted first so that a rerun can save it again.
        Execute("DELETE FROM EXP WHERE NUMDOC = 'DN-9409'")
        Dim rtv As New TalvoVia.CDelivery With {.IDTypeSortie = 2, .IDSite = 1, .NumeroBL = "DN-9409", .DateExpedition = Now,
            .Lignes = {New TalvoVia.CLigneDelivery With {.IDLigneEntree = 9402, .IDPN = 9402, .QteExpediee = 2, .IDUOMExpedition = 1, .Selection = True, .Rang = 1}}}
        ' save returns the new id, which must be positive.
        Assert.True(SPM.Module1.webDelivery.save(rtv, rtv.IDNumDoc, SPM.Module1.User.IDUser, Nothing, False) > 0)
        Assert.Equal(8D, CDec(Execute("SELECT QTESTOCKUOMBASE FROM LGNEDISPO WHERE IDLGNE = 9402")))
    End Sub

    ' FRM_REQUISITION saving PN-A set to 0 after 2 of its 3 were delivered: the line keeps the 2 delivered.
    <Fact>
    Public Sub ARequisitionLineSetToZeroAfterAPartWasDeliveredIsSavedAtTheDeliveredQuantity()
        ' Livre delivers 2 of the 3 PN-A ordered.
        Livre()
        Execute("UPDATE CMDCLIENT SET DATERECEPTIONCMD = getdate() WHERE IDCMDCLIENT = 9401")
        Execute("UPDATE EXP SET DATEREADYTOSHIP = getdate() WHERE IDEXP = 9401")
        Execute("UPDATE LGNCMDCLIENT SET IDTIERSORIGINE = 2 WHERE IDLGNCMDCLIENT = 9401")
        Dim req As TalvoVia.CRequisition = SPM.Module1.webRequisition.getGeneralInfos(9401, "REQUISITION_PN", SPM.Module1.User.IDUser)
        ' PN-A is set to 0; the saved quantity must be the 2 already delivered rather than 0.
        req.Lignes.Single(Function(l) l.m_ID = 9401).Qte = 0
        req.ConsigneExp = Nothing
        SPM.Module1.webRequisition.SaveModified(req, req.IDNumDoc, req.InfosStatut.IDStatut, SPM.Module1.User.IDUser)
        Assert.Equal(2D, CDec(Execute("SELECT QTE FROM LGNCMDCLIENT WHERE IDLGNCMDCLIENT = 9401")))
    End Sub

    <Fact>
    Public Sub APackingListOfADeliveryIsCreatedAndOpensWithTheDeliveryAddress()
        Livre()
        ' The packing list is made from shipment 9401 and must get a positive id.
        Dim IDPackingList As Integer = SPM_Core.Module1.rs_Delivery.creerPackingList(9401, SPM.Module1.User.IDUser)
        Assert.True(IDPackingList > 0)
        ' frm_packingList's address control (type PKG) reads the list's address.
        Dim Adresse As New SPM.USR_DeliveryAddress
        ' The address is read through the control, as the packing-list window reads it; the city
        ' comes from the order's delivery info.
        Dim Coord As TalvoVia.DTS_CoordLivraison = Adresse.getCoordFromIDDocument(SPM.FRM_DocListe.ETypeNewList.PKG, IDPackingList)
        Assert.Equal("Toulouse", Coord.TBL_InfoLivraison(0).VILLE)
        ' A new packing list's header starts dated, for its date picker.
        Assert.False(New TalvoVia.CPackingList().PackingList.IsDATEPACKINGNull)
    End Sub

    ' A customer order whose third delivery address line is empty (NULL).
    <Fact>
    Public Sub APackingListOfADeliveryWhoseAddressHasAnEmptyLineIsCreatedWithThatAddress()
        ' The third address line becomes NULL before the shipment and the packing list are made.
        Execute("UPDATE INFOSCMDCLIENT SET LADRESSE3 = NULL WHERE IDCMDCLIENT = 9401")
        Livre()
        Dim IDPackingList As Integer = SPM_Core.Module1.rs_Delivery.creerPackingList(9401, SPM.Module1.User.IDUser)
        Dim Coord As TalvoVia.DTS_CoordLivraison = SPM_Core.Module1.rs_Delivery.getPKGCoordLivraison(IDPackingList)
        ' Convert.ToString turns both DBNull and an empty string into an empty string, so either
        ' form of the empty line passes.
        Assert.Equal({"Toulouse", ""}, {Coord.TBL_InfoLivraison(0).VILLE, Convert.ToString(Coord.TBL_InfoLivraison(0)("ADRESSE3"))})
    End Sub

    ' The receipt line of PN-A is on a vendor invoice, whose line shares its id with the shipped line of PN-A.
    <Fact>
    Public Sub APackingListListsAShippedLineWhoseStockLineIsOnAVendorInvoice()
        Execute("INSERT INTO FACTURE (IDFACTURE, IDTYPEFACTURE, NUMDOC, IDTIERS) VALUES (9401, 2, 'VI-9401', 4)")
        Execute("INSERT INTO LGNFACTURE (IDLGNFACTURE, IDFACTURE, IDLGN, IDREF, QTE) VALUES (9401, 9401, 9401, 9401, 10)")
        Livre()
        Dim IDPackingList As Integer = SPM_Core.Module1.rs_Delivery.creerPackingList(9401, SPM.Module1.User.IDUser)
        Dim Lignes As DataTable = SPM_Core.Module1.rs_Delivery.getPackingListFromID(IDPackingList).Lines.Tables("TBL_VLGNEXPCLIENT_PKG")
        ' Sorting by PN keeps the check independent of row order; exactly the two shipped parts
        ' must be listed.
        Assert.Equal({"PN-A", "PN-B"}, Lignes.Rows.Cast(Of DataRow).Select(Function(l) CStr(l("PN"))).OrderBy(Function(pn) pn).ToArray())
    End Sub

    <Fact>
    Public Sub ACustomerInvoiceOfADeliveryTakesItsLinesAndTheSiteDefaultBank()
        Livre()
        Dim Lignes() As TalvoVia.CLigneInvoice = SPM.Module1.webCustomerInvoice.getInfosLignesCmd(9401, "CUSTOMERINVOICE_PN", SPM.Module1.User.IDUser)
        Assert.Equal(2, Lignes.Length)
        ' Worked: 2 × 100 + 2 × 40 = 280, from the 2 of each delivered, not the 3 PN-A ordered.
        Assert.Equal(280D, Lignes.Sum(Function(l) l.Qte * l.PrixUnitaireRemise))
        Dim Banque As TalvoVia.Third.CSite.CBankAndOutlet = SPM.Module1.webSite.getBankAndAccount(1)
        ' Site 1 must have exactly one default bank and exactly one default account.
        Assert.Equal(1, Banque.Bank.TBL_BANK.Select("DEFAUT = 1").Length)
        Assert.Equal(1, Banque.Account.TBL_BANK_ACCOUNT.Select("DEFAUT = 1").Length)
    End Sub

    <Fact>
    Public Sub AVendorInvoiceOfAReceivedPurchaseOrderTakesItsReceivedLine()
        ' Here 9401 is the purchase order; its single received line gives 4 at the order price of
        ' 25.
        Dim Lignes() As TalvoVia.CLigneInvoice = SPM.Module1.webVendorInvoice.getInfosLignesCmd(9401, "VENDORINVOICE_PN", SPM.Module1.User.IDUser)
        Assert.Equal(1, Lignes.Length)
        Assert.Equal(4D, Lignes(0).Qte)
        Assert.Equal(25D, Lignes(0).PrixUnitaire)
    End Sub

    ' The Credit note button of the delivery's customer invoice (2 PN-A, 2 PN-B at 100 and 40): its window credits
    ' a ticked line with a negative quantity, as its grid and total count it. A ticked line left at 0 is refused;
    ' at -1 the credit note is saved, and reopens with -1, 1 left to invoice and a total of -100.
    <Fact>
    Public Sub ACreditNoteOfACustomerInvoiceIsSavedWithItsNegativeQuantityAndReopensWithIt()
        Livre()
        ' The invoice is built from the delivered lines and saved first, so the credit note can be
        ' opened from it.
        Dim ci As TalvoVia.CCustomerInvoice = InvoiceNumberTests.Facture(New TalvoVia.CCustomerInvoice With {.IDTiers = 3, .Lignes = SPM.Module1.webCustomerInvoice.getInfosLignesCmd(9401, "CUSTOMERINVOICE_PN", SPM.Module1.User.IDUser)}, "BD_CustomerInvoice")
        ci.IDFacture = SPM.Module1.webCustomerInvoice.save(ci, ci.IDNumDoc, SPM.Module1.User.IDUser)
        ' The main MDI window is created and shown because the invoice windows are opened as its
        ' children.
        SPM.Module1.CreeFenetrePrincipale()
        SPM.Module1.m_MDI.Show()
        Dim Ouvre = Function(avoir As Boolean, id As Integer) As SPM.frm_customerInvoice
                        ' Each window opens an existing invoice in Modification mode, and avoir
                        ' chooses the credit-note form; DoEvents lets the window finish loading
                        ' before it is used.
                        Dim f As New SPM.frm_customerInvoice(avoir) With {.Mode = SPM_Core.Module1.ModeOuverture.Modification, .IDFacture = id, .MdiParent = SPM.Module1.m_MDI}
                        f.open()
                        Application.DoEvents()
                        Return f
                    End Function
        ' Yes to the questions (create the credit note, save), OK to the refusal.
        Using Oui As New System.Windows.Forms.Timer With {.Interval = 300}
            ' Every 300 ms, the first button of each modal form open at that moment is clicked,
            ' which answers the dialogs shown while a PerformClick below waits on the same UI
            ' thread.
            AddHandler Oui.Tick, Sub()
                                     For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                         f.Controls.OfType(Of Button)().First().PerformClick()
                                     Next
                                 End Sub
            Oui.Start()
            Try
                ' Clicking the credit-note button on the saved invoice opens the credit note as
                ' the newest invoice child of the main window.
                CType(Membre(Ouvre(False, ci.IDFacture), "BTN_CREDITNOTE"), Button).PerformClick()
                Dim cn As SPM.frm_customerInvoice = SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.frm_customerInvoice)().Last()
                Dim feuille = CType(Membre(cn, "FPS_INVOICE_Sheet1"), FarPoint.Win.Spread.SheetView)
                ' Only the selection cell of the first line is ticked, so its quantity stays at 0.
                Clic(cn, "FPS_INVOICE", 0, SPM.Constantes.FPS_COL_CUSTOMERINVOICE_SELECTION, New FarPoint.Win.FpCheckBox)
                cn.SaveDocument()
                ' The save of a ticked line at 0 is refused, so no invoice has this invoice as its
                ' parent.
                Assert.Equal(0, CInt(Execute("SELECT COUNT(*) FROM FACTURE WHERE IDFACTUREPARENT = " & ci.IDFacture)))
                ' One unit is credited with a negative quantity.
                feuille.Cells(0, SPM.Constantes.FPS_COL_CUSTOMERINVOICE_QTY).Value = -1D
                cn.SaveDocument()
                Assert.Equal(-1D, CDec(Execute("SELECT L.QTE FROM LGNFACTURE L JOIN FACTURE F ON F.IDFACTURE = L.IDFACTURE WHERE L.SELECTIONCREDITNOTE = 1 AND F.IDFACTUREPARENT = " & ci.IDFacture)))

                ' The credit note is closed and opened again by its id, which is found through its
                ' parent link.
                cn.Close()
                Dim reouvert As SPM.frm_customerInvoice = Ouvre(True, CInt(Execute("SELECT IDFACTURE FROM FACTURE WHERE IDFACTUREPARENT = " & ci.IDFacture)))
                feuille = CType(Membre(reouvert, "FPS_INVOICE_Sheet1"), FarPoint.Win.Spread.SheetView)
                ' Worked: quantity −1; remaining 2 invoiced − 1 credited = 1; total −1 × 100 =
                ' −100. Spaces are removed from the shown total before CDec reads it.
                Assert.Equal({-1D, 1D, -100D}, {CDec(feuille.Cells(0, SPM.Constantes.FPS_COL_CUSTOMERINVOICE_QTY).Value), CDec(feuille.Cells(0, SPM.Constantes.FPS_COL_CUSTOMERINVOICE_REMAININGQTY).Value),
                                                CDec(CType(Membre(reouvert, "TBX_TOTALAMOUNT_ET"), TextBox).Text.Replace(" ", ""))})
            Finally
                ' Disposing the main window also disposes the invoice windows opened in it, and
                ' this runs even when an assertion failed.
                SPM.Module1.m_MDI.Dispose()
            End Try
        End Using
    End Sub

    ' The Credit note button of the vendor invoice of the received PO (4 PN-A at 25): as the customer one, its
    ' window credits a ticked line with a negative quantity. At -1 it is saved, and reopens with -1, 3 left to
    ' invoice and a total of -25 (the line is in its base unit, which has no UOMPN row). It is numbered on the
    ' site's vendor credit-note format (CNF-), not the vendor invoice's.
    <Fact>
    Public Sub ACreditNoteOfAVendorInvoiceIsSavedWithItsNegativeQuantityAndReopensWithIt()
        ' Built from the received lines of PO 9401 (4 PN-A at 25) and saved.
        Dim vi As TalvoVia.CVendorInvoice = InvoiceNumberTests.Facture(New TalvoVia.CVendorInvoice With {.IDTiers = 4, .Lignes = SPM.Module1.webVendorInvoice.getInfosLignesCmd(9401, "VENDORINVOICE_PN", SPM.Module1.User.IDUser)}, "BD_VendorInvoice")
        vi.IDFacture = SPM.Module1.webVendorInvoice.save(vi, vi.IDNumDoc, SPM.Module1.User.IDUser)
        SPM.Module1.CreeFenetrePrincipale()
        SPM.Module1.m_MDI.Show()
        Dim Ouvre = Function(avoir As Boolean, id As Integer) As SPM.FRM_VendorInvoice
                        Dim f As New SPM.FRM_VendorInvoice(avoir) With {.Mode = SPM_Core.Module1.ModeOuverture.Modification, .IDFacture = id, .MdiParent = SPM.Module1.m_MDI}
                        f.open()
                        Application.DoEvents()
                        Return f
                    End Function
        ' Yes to the questions (create the credit note, save).
        Using Oui As New System.Windows.Forms.Timer With {.Interval = 300}
            AddHandler Oui.Tick, Sub()
                                     For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                         f.Controls.OfType(Of Button)().First().PerformClick()
                                     Next
                                 End Sub
            Oui.Start()
            Try
                CType(Membre(Ouvre(False, vi.IDFacture), "BTN_CreditNote"), Button).PerformClick()
                Dim cn As SPM.FRM_VendorInvoice = SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.FRM_VendorInvoice)().Last()
                Dim feuille = CType(Membre(cn, "FPS_INVOICE_Sheet1"), FarPoint.Win.Spread.SheetView)
                ' The first line is ticked and its quantity set to −1, and then it is saved once.
                Clic(cn, "FPS_INVOICE", 0, SPM.Constantes.FPS_COL_VENDORINVOICE_SELECTION, New FarPoint.Win.FpCheckBox)
                feuille.Cells(0, SPM.Constantes.FPS_COL_VENDORINVOICE_QTY).Value = -1D
                cn.SaveDocument()
                Assert.Equal(-1D, CDec(Execute("SELECT L.QTE FROM LGNFACTURE L JOIN FACTURE F ON F.IDFACTURE = L.IDFACTURE WHERE L.SELECTIONCREDITNOTE = 1 AND F.IDFACTUREPARENT = " & vi.IDFacture)))
                ' The credit note's number comes from the site's vendor credit-note format, with
                ' prefix CNF-.
                Assert.StartsWith("CNF-", CStr(Execute("SELECT NUMDOC FROM FACTURE WHERE IDFACTUREPARENT = " & vi.IDFacture)))

                cn.Close()
                Dim reouvert As SPM.FRM_VendorInvoice = Ouvre(True, CInt(Execute("SELECT IDFACTURE FROM FACTURE WHERE IDFACTUREPARENT = " & vi.IDFacture)))
                feuille = CType(Membre(reouvert, "FPS_INVOICE_Sheet1"), FarPoint.Win.Spread.SheetView)
                ' Worked: quantity −1; 4 − 1 = 3 left to invoice; total −1 × 25 = −25.
                Assert.Equal({-1D, 3D, -25D}, {CDec(feuille.Cells(0, SPM.Constantes.FPS_COL_VENDORINVOICE_QTY).Value), CDec(feuille.Cells(0, SPM.Constantes.FPS_COL_VENDORINVOICE_REMAININGQTY).Value),
                                               CDec(CType(Membre(reouvert, "TBX_TOTALAMOUNT_ET"), TextBox).Text.Replace(" ", ""))})
            Finally
                SPM.Module1.m_MDI.Dispose()
            End Try
        End Using
    End Sub

    ' A new customer invoice takes the format's next number from its number button, then another invoice moves the
    ' counter on. Closing the changed window and answering Yes fails to save (no customer), so the window stays open
    ' with its number, and the counter is left where it is.
    <Fact>
    Public Sub ANewCustomerInvoiceThatFailsToSaveOnClosingKeepsTheNumberCounter()
        ' Counter type 2 of format 11, read fresh on each call.
        Dim Compteur = Function() CInt(Execute("SELECT VALEUR FROM FORMATTYPECOMPTEUR WHERE IDTYPECOMPTEUR = 2 AND IDFORMAT = 11"))
        Dim avant As Integer = Compteur()
        SPM.Module1.CreeFenetrePrincipale()
        SPM.Module1.m_MDI.Show()
        ' Yes to the question (save before closing), OK to the refusal.
        Using Oui As New System.Windows.Forms.Timer With {.Interval = 300}
            AddHandler Oui.Tick, Sub()
                                     For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                         f.Controls.OfType(Of Button)().First().PerformClick()
                                     Next
                                 End Sub
            Oui.Start()
            Try
                ' A new invoice in Creation mode, with no id yet.
                Dim ci As New SPM.frm_customerInvoice(False) With {.Mode = SPM_Core.Module1.ModeOuverture.Creation, .IDFacture = 0, .MdiParent = SPM.Module1.m_MDI}
                ci.open()
                Application.DoEvents()
                ' The number button opens the format picker as a child window, and its select
                ' button takes the next number.
                CType(Membre(ci, "BTN_NUMBER"), Button).PerformClick()
                CType(Membre(SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.FRM_SelectFormat)().Last(), "BTN_SELECT"), Button).PerformClick()
                ' The counter moves one step on, as another invoice would move it.
                Execute("UPDATE FORMATTYPECOMPTEUR SET VALEUR = " & (avant + 1) & " WHERE IDTYPECOMPTEUR = 2 AND IDFORMAT = 11")
                ' Changing the customer reference marks the window as changed, so closing it asks
                ' whether to save.
                CType(Membre(ci, "TBX_CUSTOMERREF"), TextBox).Text = "CREF2"
                ' Closing answers Yes; the save fails for lack of a customer and OK dismisses the
                ' refusal. The window must stay undisposed, with the counter still at avant + 1,
                ' neither given back nor moved again.
                ci.Close()
                ' Both values are compared as strings so they fit in one assertion.
                Assert.Equal({"False", (avant + 1).ToString()}, {ci.IsDisposed.ToString(), Compteur().ToString()})
            Finally
                SPM.Module1.m_MDI.Dispose()
                ' The counter is put back to the value it had before the test.
                Execute("UPDATE FORMATTYPECOMPTEUR SET VALEUR = " & avant & " WHERE IDTYPECOMPTEUR = 2 AND IDFORMAT = 11")
            End Try
        End Using
    End Sub

    ' The vendor invoice of the received PO with its line (4 PN-A) at a price of 0 and a cost of 100: allocating
    ' the cost finds no line value to share it over, so it is left unallocated and without the allocation mark.
    <Fact>
    Public Sub ACostAllocatedOnAVendorInvoiceWhoseLineHasNoValueIsLeftUnallocated()
        Dim vi As TalvoVia.CVendorInvoice = InvoiceNumberTests.Facture(New TalvoVia.CVendorInvoice With {.IDTiers = 4, .Lignes = SPM.Module1.webVendorInvoice.getInfosLignesCmd(9401, "VENDORINVOICE_PN", SPM.Module1.User.IDUser),
                                                                    .Frais = {New TalvoVia.CFrais With {.IDFrais = 1, .Valeur = 100, .IDDevise = 1}}}, "BD_VendorInvoice")
        ' Worked: 4 × 0 = 0 line value, so the cost of 100 has nothing to be shared over.
        vi.Lignes(0).PrixUnitaire = 0
        vi.IDFacture = SPM.Module1.webVendorInvoice.save(vi, vi.IDNumDoc, SPM.Module1.User.IDUser)
        SPM.Module1.CreeFenetrePrincipale()
        SPM.Module1.m_MDI.Show()
        Try
            Dim f As New SPM.FRM_VendorInvoice(False) With {.Mode = SPM_Core.Module1.ModeOuverture.Modification, .IDFacture = vi.IDFacture, .MdiParent = SPM.Module1.m_MDI}
            f.open()
            Application.DoEvents()
            Dim frais = CType(Membre(f, "FPS_COSTS_Sheet1"), FarPoint.Win.Spread.SheetView)
            ' The first cost row becomes the active and selected row before the menu item runs.
            frais.ActiveRowIndex = 0
            frais.AddSelection(0, -1, 1, -1)
            CType(Membre(f, "CTXMNU_COSTS_ALLOCATE"), MenuItem).PerformClick()
            ' The cost's allocation cell must have no background image, which is the allocation
            ' mark.
            Assert.Null(CType(frais.Cells(0, SPM.Constantes.FPS_COL_VENDORINVOICE_GLOBALCOSTS_ALLOCATION).CellType, FarPoint.Win.Spread.CellType.GeneralCellType).BackgroundImage)
        Finally
            SPM.Module1.m_MDI.Dispose()
            ' The cost rows are removed here as well, since the constructor's deletes do not reach
            ' FRAISFACTURE.
            Execute("DELETE FROM FRAISFACTURE WHERE IDFACTURE = " & vi.IDFacture)
        End Try
    End Sub

    ' The unit of the customer invoice's PN-A line (100 per EA) is changed to a pair of 2 EA, which the part's
    ' units hold as VALEUR 0.5 (1 EA = 0.5 pair, as the part's window writes it): its unit price becomes 200 per pair.
    <Fact>
    Public Sub AnInvoiceLineMovedToALargerUnitTakesAProportionallyLargerUnitPrice()
        Livre()
        Execute("INSERT INTO UOM (IDUOM, LIBELLE, COEF, DEFAUT, UNITEMESURE) VALUES (9401, 'PAIR', 1, 0, '1')")
        ' VALEUR 0.5 of unit 9401 for PN-A: 1 EA = 0.5 pair, with COEFBASE 2 and COEFUOM 1.
        Execute("INSERT INTO UOMPN (VALEUR, IDUOM, IDREF, DIVISIBLE, COEFBASE, COEFUOM) VALUES ('0.5', 9401, 9401, 1, 2, 1)")
        Try
            Dim ci As TalvoVia.CCustomerInvoice = InvoiceNumberTests.Facture(New TalvoVia.CCustomerInvoice With {.IDTiers = 3, .Lignes = SPM.Module1.webCustomerInvoice.getInfosLignesCmd(9401, "CUSTOMERINVOICE_PN", SPM.Module1.User.IDUser)}, "BD_CustomerInvoice")
            ci.IDFacture = SPM.Module1.webCustomerInvoice.save(ci, ci.IDNumDoc, SPM.Module1.User.IDUser)
            SPM.Module1.CreeFenetrePrincipale()
            SPM.Module1.m_MDI.Show()
            Dim f As New SPM.frm_customerInvoice(False) With {.Mode = SPM_Core.Module1.ModeOuverture.Modification, .IDFacture = ci.IDFacture, .MdiParent = SPM.Module1.m_MDI}
            f.open()
            Application.DoEvents()
            Dim feuille = CType(Membre(f, "FPS_INVOICE_Sheet1"), FarPoint.Win.Spread.SheetView)
            ' Before the change, the price is 100 per EA.
            Assert.Equal(100D, CDec(feuille.Cells(0, SPM.Constantes.FPS_COL_CUSTOMERINVOICE_UNITPRICE).Value))
            feuille.Cells(0, SPM.Constantes.FPS_COL_CUSTOMERINVOICE_UOM).Value = 9401
            ' Worked: 100 per EA / 0.5 pair per EA = 200 per pair.
            Assert.Equal(200D, CDec(feuille.Cells(0, SPM.Constantes.FPS_COL_CUSTOMERINVOICE_UNITPRICE).Value))
        Finally
            SPM.Module1.m_MDI.Dispose()
            ' The unit rows are removed in Finally, since the constructor does not delete UOMPN or
            ' UOM rows.
            Execute("DELETE FROM UOMPN WHERE IDREF = 9401")
            Execute("DELETE FROM UOM WHERE IDUOM = 9401")
        End Try
    End Sub

    <Fact>
    Public Sub ThePrintOfADeliveryHoldsItsSiteHeaderCustomerHeaderAndLines()
        ' File > Print > Delivery note reads these tables (grids 2041, 2101, 2201-2204) for the report.
        Livre()
        Dim Donnees As New TalvoVia.DTS_Bordereau_print
        SPM.Module1.webDelivery.getBordereau_Print(9401).ReadDataIntoDataSet(Donnees)
        ' Site 1's outlet code must be HQ.
        Assert.Equal("HQ", Donnees.TBL_VCOORD_OUTLET_FOR_PRINT(0).code)
        Assert.Equal({"Customer one", "Toulouse"}, {Donnees.TBL_VCMDCLIENT_DELIVERYADRESS_PRINT(0).NOM, Donnees.TBL_VCMDCLIENT_DELIVERYADRESS_PRINT(0).VILLE})
        Assert.Equal("DN-9401", Donnees.TBL_VEXP_PRINT(0).NUMDOC)
        ' Lines are sorted by RANG and joined as PN:quantity, with the quantity shown without
        ' decimals.
        Assert.Equal({"PN-A:2", "PN-B:2"}, Donnees.TBL_VLGNS_PRINT.Select("", "RANG").Select(Function(r) r("PN") & ":" & CDec(r("QTE")).ToString("0")).ToArray())
    End Sub

End Class
