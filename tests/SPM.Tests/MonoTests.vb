Imports System.Data.SqlClient
Imports System.Reflection
Imports Xunit

''' <summary>
''' Windows that Mono's Windows Forms stopped where .NET's did not, each opened from its
''' menu in the main window, signed in as admin, against the SQL Server stand-in.
''' </summary>
<Collection("Database")>
Public Class MonoTests
    Implements IDisposable

    Private ReadOnly m_db As SqlServerFixture

    Public Sub New(ByVal db As SqlServerFixture)
        m_db = db
        ' DEV: the server objects in this process, without the exchange-rate warning of the load.
        SPM.Module1.InitRessources()
        SPM.Module1.LitParametres()
        SPM.Module1.m_SPMRegistryKey.SetValue("URLSERVER", "DEV")
        SPM.Module1.LitParametres()
        SPM.Module1.CreeServices()
        Assert.True(SPM.Module1.Connecte("admin", "admin"))
        SPM.Module1.CreeFenetrePrincipale()
        SPM.Module1.m_MDI.Show()
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        SPM.Module1.m_MDI.Dispose()
    End Sub

    ''' <summary>
    ''' Clicks a menu of the main window and returns the window it opened. A message or error box that
    ''' the program shows meanwhile is closed and fails the test.
    ''' </summary>
    Private Shared Function Ouvre(Of T As Form)(ByVal menu As String) As T
        Dim Boites As New List(Of String)
        Using Garde As New System.Windows.Forms.Timer With {.Interval = 500}
            AddHandler Garde.Tick, Sub()
                                       For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                           Boites.Add(f.Text & ": " & String.Join(" / ", f.Controls.Cast(Of Control)().Select(Function(c) c.Text)))
                                           f.Close()
                                       Next
                                   End Sub
            Garde.Start()
            CType(Membre(SPM.Module1.m_MDI, menu), MenuItem).PerformClick()
            Application.DoEvents()
        End Using
        Assert.Empty(Boites)
        Return SPM.Module1.m_MDI.MdiChildren.OfType(Of T)().Last()
    End Function

    <Fact>
    Public Sub TheStoreWindowOpensThoughItsTabPagesHadErrorProviderLines()
        ' Mono puts the error window in the tab page's parent, a TabControl, which refuses it.
        Dim Liste As SPM.FRM_Liste = Ouvre(Of SPM.FRM_Liste)("MNU_STORES")
        CType(Membre(Liste, "CTXMNU_VIEW"), MenuItem).PerformClick()
        Application.DoEvents()
        Assert.Single(SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.FRM_Store)())
    End Sub

    <Fact>
    Public Sub TheStockAnalysisListsTheConditionsAndShowsTheValuesOfItsGrid()
        Using cn As New SqlConnection(m_db.ConnectionString)
            cn.Open()
            Dim cmd As New SqlCommand("INSERT INTO REF (IDREF, PN) VALUES (9001, 'PN-MONO-1'); " &
                "INSERT INTO LGNE (IDLGNE, IDDEPOT, IDREF, SN, QTEUOMBASE, IDCOND) VALUES (9001, 2, 9001, 'SN-MONO-1', 3, 1)", cn)
            cmd.ExecuteNonQuery()
        End Using
        Dim Fenetre As SPM.frm_stockAnalysis = Ouvre(Of SPM.frm_stockAnalysis)("MNU_STOCKANALYSIS")
        ' The condition filter lists the conditions, not the standard data object itself.
        Dim Conditions As ComboBox = CType(Fenetre.Controls.Find("cbx_cond", True)(0), ComboBox)
        Assert.Equal(SPM.Module1.DonneesStandard.Conditions.Rows.Count, Conditions.Items.Count)
        CType(Fenetre.Controls.Find("BTN_EXECUTEREQUEST", True)(0), Button).PerformClick()
        ' The grid's BindingSource gets its source after the grid is bound to it.
        Dim Grille As DataGridView = CType(Fenetre.Controls.Find("grid", True)(0), DataGridView)
        Dim Ligne As DataGridViewRow = Grille.Rows.Cast(Of DataGridViewRow)().Single(Function(r) "PN-MONO-1".Equals(r.Cells("pn").Value))
        Assert.Equal("SN-MONO-1", Ligne.Cells("sn").Value)
    End Sub

    <Fact>
    Public Sub TheRepairOrderSortsItsIncotermsWhereTheirSourceIsSet()
        Dim Fenetre As SPM.FRM_RepairOrder = Ouvre(Of SPM.FRM_RepairOrder)("mnu_rep_newRO")
        Dim Incoterms As BindingSource = CType(Membre(Fenetre, "Bind_Incoterms"), BindingSource)
        Assert.True(Incoterms.IsSorted)
        Assert.Equal(SPM.Module1.DonneesStandard.Incoterms.Rows.Count, Incoterms.Count)
    End Sub

    <Fact>
    Public Sub ANewDeliveryStartsDatedToday()
        ' Its date pickers are given the date itself: Mono parses their Text in their custom format only.
        Dim Fenetre As SPM.FRM_DELIVERY = Ouvre(Of SPM.FRM_DELIVERY)("MNU_NewDelivery")
        Assert.Equal(Date.Today, CType(Fenetre.Controls.Find("DTP_DATE", True)(0), DateTimePicker).Value.Date)
        Assert.Equal(Date.Today, CType(Fenetre.Controls.Find("DTP_CUSTOMSDATE", True)(0), DateTimePicker).Value.Date)
    End Sub

    <Fact>
    Public Sub TheNumberFormatsOpenWithTheirCounterListsFiltered()
        ' The counter list is filtered empty at the load, where Mono's Current throws.
        Dim Fenetre As SPM.frm_numdocManager = Ouvre(Of SPM.frm_numdocManager)("mnu_format")
        Assert.Equal("TBL_FORMATTYPECOMPTEUR", CType(Membre(Fenetre, "Bind_formatTypeCompteur_2"), BindingSource).DataMember)
        Assert.NotEmpty(CType(Fenetre.Controls.Find("cbx_document", True)(0), ComboBox).Items)
    End Sub

    <Fact>
    Public Sub ANewCustomerExchangeBindsItsHeaderWithTheDropShipBoxesUnchecked()
        Dim Fenetre As SPM.FRM_ExcClient = Ouvre(Of SPM.FRM_ExcClient)("mnu_exc_newFlatClient")
        Assert.False(CType(Fenetre.Controls.Find("chk_DSToCustomer", True)(0), CheckBox).Checked)
        Assert.False(CType(Fenetre.Controls.Find("chk_DSToRepairShop", True)(0), CheckBox).Checked)
        ' Its general box's combos list their items: the site is the outlet of the new order.
        Dim Sites As ComboBox = CType(Fenetre.Controls.Find("CBX_SITE", True)(0), ComboBox)
        Assert.NotEmpty(Sites.Items)
        Dim Exc As TalvoVia.CExcClient = CType(Membre(Fenetre, "m_exc"), TalvoVia.CExcClient)
        Assert.Equal(CInt(Sites.SelectedValue), Exc.CMD.IDOUTLET)
    End Sub

    <Fact>
    Public Sub AValueTypedLastInTheSiteWindowIsSavedByFileSave()
        ' File > Save leaves the focus in the box typed last, whose binding Mono writes back only when it is validated.
        Dim Liste As SPM.FRM_Liste = Ouvre(Of SPM.FRM_Liste)("MNU_SITES")
        CType(Membre(Liste, "CTXMNU_VIEW"), MenuItem).PerformClick()
        Application.DoEvents()
        Dim Site As SPM.FRM_Site = SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.FRM_Site)().Last()
        Dim Siret As TextBox = CType(Membre(Site, "tbx_siret"), TextBox)
        Site.ActiveControl = Siret
        Siret.Text = "12345678900011"
        Using Garde As New System.Windows.Forms.Timer With {.Interval = 500}
            AddHandler Garde.Tick, Sub()
                                       For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                           f.Controls.OfType(Of Button)().First().PerformClick()
                                       Next
                                   End Sub
            Garde.Start()
            CType(Membre(SPM.Module1.m_MDI, "MNU_Save"), MenuItem).PerformClick()
        End Using
        Using cn As New SqlConnection(m_db.ConnectionString)
            cn.Open()
            Assert.Equal("12345678900011", New SqlCommand("SELECT SIRET FROM INFOSSITE_PRINT WHERE IDTIERS = 1", cn).ExecuteScalar())
        End Using
    End Sub

    <Fact>
    Public Sub ANewPackingListWithItsCountsLeftEmptyCloses()
        ' Mono's close validates every box, and its binding failed on the empty counts bound to number columns.
        Dim Fenetre As SPM.frm_packingList = Ouvre(Of SPM.frm_packingList)("MNU_PACKINGLIST_NEW")
        Using Garde As New System.Windows.Forms.Timer With {.Interval = 500}
            AddHandler Garde.Tick, Sub()
                                       For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                           f.Controls.OfType(Of Button)().ElementAt(1).PerformClick() ' No: the new list is not kept
                                       Next
                                   End Sub
            Garde.Start()
            Fenetre.Close()
            Application.DoEvents()
        End Using
        Assert.True(Fenetre.IsDisposed)
    End Sub

    Private Sub Execute(ByVal sql As String)
        Using cn As New SqlConnection(m_db.ConnectionString)
            cn.Open()
            Call New SqlCommand(sql, cn).ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>Text typed in the Numdoc cell of a document list's filter row, then Enter.</summary>
    Private Shared Sub TapeFiltre(ByVal Grille As SPM.CDataGridViewListe, ByVal Texte As String)
        Grille.CurrentCell = Grille.Rows(0).Cells("NUMDOC")
        Assert.True(Grille.BeginEdit(True))
        Grille.EditingControl.Text = Texte
        GetType(SPM.CDataGridViewListe).GetMethod("ProcessCmdKey", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Grille, {New Message(), Keys.Enter})
    End Sub

    ''' <summary>The numbers of the data rows that a document list shows (rows 0 and 1 are its filter rows).</summary>
    Private Shared Function Numeros(ByVal Grille As DataGridView) As String()
        Return Grille.Rows.Cast(Of DataGridViewRow)().Where(Function(r) TypeOf r.Cells("filtre").Value Is DBNull).Select(Function(r) CStr(r.Cells("NUMDOC").Value)).ToArray()
    End Function

    <Fact>
    Public Sub EnterInTheFilterRowOfTheWorkOrderListFiltersIt()
        ' Mono's filter row keeps cells of the columns that the rebinding dropped; a code that only lengthens the
        ' loaded one filters the loaded rows, putting back "" in the date cells, which their column refuses.
        Execute("INSERT INTO KIT_WORKORDER (NUMDOC, IDSTATUT) VALUES ('WO-I45-1', 160); INSERT INTO KIT_WORKORDER (NUMDOC, IDSTATUT) VALUES ('WO-I45-2', 160)")
        Dim Grille As SPM.CDataGridViewListe = CType(Membre(Ouvre(Of SPM.FRM_DocListe)("mnu_wo_list"), "grid_liste2"), SPM.CDataGridViewListe)
        TapeFiltre(Grille, "WO-I45")
        TapeFiltre(Grille, "WO-I45")
        Assert.Equal({"WO-I45-1", "WO-I45-2"}, Numeros(Grille))
        TapeFiltre(Grille, "WO-I45-2")
        Assert.Equal({"WO-I45-2"}, Numeros(Grille))
        TapeFiltre(Grille, "ZZZ")
        Assert.Empty(Numeros(Grille))
    End Sub

    <Fact>
    Public Sub TheFilterRowOfTheWorkOrderListHasItsKitCellUnderItsKitColumn()
        ' Mono's grid inserted the date lists of the filter row before the cells they replace, pushing the Kit cell out.
        Execute("INSERT INTO KIT_WORKORDER (NUMDOC, IDSTATUT) VALUES ('WO-I51-1', 160)")
        Dim Grille As SPM.CDataGridViewListe = CType(Membre(Ouvre(Of SPM.FRM_DocListe)("mnu_wo_list"), "grid_liste2"), SPM.CDataGridViewListe)
        TapeFiltre(Grille, "WO-I51")
        Assert.Equal(Grille.Columns.Count, Grille.Rows(0).Cells.Count)
        Assert.IsType(Of DataGridViewTextBoxCell)(Grille.Rows(0).Cells(Grille.Columns("KIT").Index))
    End Sub

    <Fact>
    Public Sub TheRepairRequisitionListSearchesAndDisplaysAllWithALowerRowClicked()
        ' Mono's grid moved to the clicked row's position in the shorter new list; Display all set Nothing in the
        ' filter row's STATUT, an Integer, which Mono's grid let through, and reloaded before clearing the filter row.
        Execute("INSERT INTO REP_CMDCLIENT (NUMDOC, IDCLIENT, IDSTATUT) VALUES ('RRQ-I45-1', 3, 10); INSERT INTO REP_CMDCLIENT (NUMDOC, IDCLIENT, IDSTATUT) VALUES ('RRQ-I45-2', 3, 10)")
        Dim Liste As SPM.FRM_DocListe = Ouvre(Of SPM.FRM_DocListe)("mnu_rep_listReq")
        Dim Grille As DataGridView = CType(Membre(Liste, "grid_liste2"), DataGridView)
        TapeFiltre(CType(Grille, SPM.CDataGridViewListe), "RRQ-I45")
        Assert.Equal({"RRQ-I45-1", "RRQ-I45-2"}, Numeros(Grille))
        Grille.CurrentCell = Grille.Rows(3).Cells("NUMDOC")
        Grille.Rows(0).Cells("NUMDOC").Value = "RRQ-I45-2"
        CType(Membre(Liste, "Button1"), Button).PerformClick()
        Assert.Equal({"RRQ-I45-2"}, Numeros(Grille))
        Grille.CurrentCell = Grille.Rows(2).Cells("NUMDOC")
        CType(Membre(Liste, "ctx_repReq_displayAll"), ToolStripMenuItem).PerformClick()
        Assert.Contains("RRQ-I45-1", Numeros(Grille))
        Assert.Contains("RRQ-I45-2", Numeros(Grille))
        Assert.True(Grille.Rows(0).Cells("NUMDOC").Value Is Nothing OrElse TypeOf Grille.Rows(0).Cells("NUMDOC").Value Is DBNull)
    End Sub

    <Fact>
    Public Sub DisplayAllOfTheReceiptsPurchaseOrderListShowsEveryOrderEachTime()
        ' Display all chose the empty filter, whose event is not raised when it is already chosen: from the second
        ' time on, the filter row was not cleared and the list reloaded filtered.
        Execute("INSERT INTO CMDFOUR (IDCMDFOUR, IDFOUR, IDSTATUT, NUMDOC, IDSITE) VALUES (9461, 4, 33, 'PO-LF-1', 1); INSERT INTO CMDFOUR (IDCMDFOUR, IDFOUR, IDSTATUT, NUMDOC, IDSITE) VALUES (9462, 4, 33, 'PO-LF-2', 1)")
        Dim Liste As SPM.FRM_NewList = SPM.FRM_NewList.Open(New SPM.CListInfos_PO(SPM.CListInfos_PO.ETypeListePO.POAttenteDeReception))
        Dim Grille As SPM.CDataGridViewListe = CType(Membre(Liste, "grid"), SPM.CDataGridViewListe)
        For Each Numero As String In {"PO-LF-2", "PO-LF-1"}
            TapeFiltre(Grille, Numero)
            Assert.Equal({Numero}, Numeros(Grille))
            Liste.DisplayAll()
            Assert.Contains("PO-LF-1", Numeros(Grille))
            Assert.Contains("PO-LF-2", Numeros(Grille))
        Next
    End Sub

    <Fact>
    Public Sub TheStockAnalysisExtractsFewerLinesWithALowerLineClicked()
        Execute("INSERT INTO REF (IDREF, PN) VALUES (9451, 'PN-I45-A'); INSERT INTO REF (IDREF, PN) VALUES (9452, 'PN-I45-B'); " &
            "INSERT INTO LGNE (IDLGNE, IDDEPOT, IDREF, QTEUOMBASE, IDCOND) VALUES (9451, 2, 9451, 1, 1); INSERT INTO LGNE (IDLGNE, IDDEPOT, IDREF, QTEUOMBASE, IDCOND) VALUES (9452, 2, 9451, 1, 1); " &
            "INSERT INTO LGNE (IDLGNE, IDDEPOT, IDREF, QTEUOMBASE, IDCOND) VALUES (9453, 2, 9451, 1, 1); INSERT INTO LGNE (IDLGNE, IDDEPOT, IDREF, QTEUOMBASE, IDCOND) VALUES (9454, 2, 9452, 1, 1)")
        Dim Fenetre As SPM.frm_stockAnalysis = Ouvre(Of SPM.frm_stockAnalysis)("MNU_STOCKANALYSIS")
        Dim Extraire As Button = CType(Membre(Fenetre, "BTN_EXECUTEREQUEST"), Button)
        Dim Grille As DataGridView = CType(Membre(Fenetre, "grid"), DataGridView)
        CType(Membre(Fenetre, "tbx_PN"), TextBox).Text = "PN-I45"
        Extraire.PerformClick()
        Assert.Equal(4, Grille.Rows.Count)
        Grille.CurrentCell = Grille.Rows(3).Cells("pn")
        CType(Membre(Fenetre, "tbx_PN"), TextBox).Text = "PN-I45-B"
        Extraire.PerformClick()
        Assert.Equal("PN-I45-B", Grille.Rows.Cast(Of DataGridViewRow)().Single().Cells("pn").Value)
        Assert.Equal("1", CType(Membre(Fenetre, "nbline"), ToolStripStatusLabel).Text)
    End Sub

    <Fact>
    Public Sub TheItemWindowOfALineWithoutDatesOpensAndSavesItsAvailableForSaleBox()
        ' Mono's binding threw on the null dates of the line's pickers; the line is read and saved through grid 2206.
        Execute("INSERT INTO REF (IDREF, PN, IDUOMBASE, SERIALISE) VALUES (9043, 'PN-ITEM-43', 1, 0); " &
            "INSERT INTO RECE (IDRECE, NUMDOC, IDSITE, DATERECE) VALUES (9043, 'RF-ITEM-43', 1, getdate()); " &
            "INSERT INTO LGNE (IDLGNE, IDREF, IDRECE, IDDEPOT, IDCOND, IDUOM, IDDEVISE, PRIX, QTE, QTEUOMBASE, SELECTION, DISCREPANCY, AVAILABLEFORSALE) VALUES (9043, 9043, 9043, 2, 1, 1, 1, 10, 3, 3, 1, 0, 1)")
        Dim Fenetre As New SPM.frm_Item(9043)
        Fenetre.MdiParent = SPM.Module1.m_MDI
        Fenetre.Show()
        Application.DoEvents()
        Assert.Equal(3D, Decimal.Parse(CType(Membre(Fenetre, "tbx_qty"), TextBox).Text))
        Dim Vente As CheckBox = CType(Membre(Fenetre, "CHK_AVAILABLE_FOR_SALE"), CheckBox)
        Assert.True(Vente.Checked)
        Vente.Focus()
        Vente.Checked = False
        Using Garde As New System.Windows.Forms.Timer With {.Interval = 500}
            AddHandler Garde.Tick, Sub()
                                       For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                           f.Controls.OfType(Of Button)().First().PerformClick() ' Yes
                                       Next
                                   End Sub
            Garde.Start()
            CType(Membre(SPM.Module1.m_MDI, "MNU_Save"), MenuItem).PerformClick() ' File > Save
        End Using
        Using cn As New SqlConnection(m_db.ConnectionString)
            cn.Open()
            Assert.False(CBool(New SqlCommand("SELECT AVAILABLEFORSALE FROM LGNE WHERE IDLGNE = 9043", cn).ExecuteScalar()))
        End Using
    End Sub

End Class
