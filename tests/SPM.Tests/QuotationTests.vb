Imports System.Data.SqlClient
Imports Xunit

''' <summary>
''' Quotation, RFQ and the document lists, as their windows use the server objects (single station),
''' against the SQL Server stand-in: lines saved and read back through the grids QUOTATION_PN and RFQ_PN,
''' an RFQ tab that was never shown, and the filter row of the lists.
''' </summary>
<Collection("Database")>
Public Class QuotationTests

    Private ReadOnly m_db As SqlServerFixture

    Public Sub New(ByVal db As SqlServerFixture)
        m_db = db
        SPM.Module1.LitParametres()
        SPM.Module1.m_SPMRegistryKey.SetValue("URLSERVER", "MONOPOSTE")
        SPM.Module1.LitParametres()
        SPM.Module1.CreeServices()
        ' Two parts of the tests.
        Execute("DELETE FROM REF WHERE IDREF IN (951, 952)")
        Execute("DELETE FROM DESCRIPTION WHERE IDDESCRIPTION = 951")
        Execute("INSERT INTO DESCRIPTION (IDDESCRIPTION, LIBELLE) VALUES (951, 'Valve')")
        Execute("INSERT INTO REF (IDREF, PN, IDDESCRIPTION, IDUOMBASE, KIT) VALUES (951, 'QT-A', 951, 1, 0)")
        Execute("INSERT INTO REF (IDREF, PN, IDDESCRIPTION, IDUOMBASE, KIT) VALUES (952, 'QT-B', 951, 1, 0)")
    End Sub

    Private Sub Execute(ByVal sql As String, ByVal ParamArray values() As Object)
        Using cn As New SqlConnection(m_db.ConnectionString)
            cn.Open()
            Dim cmd As New SqlCommand(sql, cn)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Private Shared Function Ligne(ByVal IDPN As Integer, ByVal Rang As Integer, ByVal Qte As Decimal, ByVal Prix As Decimal) As TalvoVia.CLigneQuotation
        Dim l As New TalvoVia.CLigneQuotation
        l.IDPN = IDPN
        l.Rang = Rang
        l.Qte = Qte
        l.PrixUnitaireVente = Prix
        l.IDUOMVente = 1
        l.IDDeviseVente = 1
        l.Selection = True
        l.m_ExchangeRateDate = Date.Today
        Return l
    End Function

    ''' <summary>A quotation saved with two lines, as FRM_QUOTATION.EnregistreDevis sends it.</summary>
    Private Shared Function NouveauDevis(ByVal Numero As String) As Integer
        Dim q As New TalvoVia.CQuotation
        q.Numero = Numero
        q.IDSite = 1
        q.IDClient = 3
        q.IDDevise = 1
        q.IDCriticite = 1
        q.DateDevis = Date.Today
        q.m_ExpiryDate = Date.Today.AddDays(30)
        q.InfosStatut.IDStatut = TalvoVia.Statut.Quotation.Validée
        q.Lignes = {Ligne(951, 1, 3D, 100D), Ligne(952, 2, 5D, 250.5D)}
        Return SPM.Module1.webQuotation.save(q, 0, 1, False).idRetour
    End Function

    <Fact>
    Public Sub ASavedQuotationIsReopenedWithItsLines()
        Dim IDDevis As Integer = NouveauDevis("QTN-T00001")
        ' As FRM_QUOTATION reloads it after a save and on opening.
        Dim Relu As TalvoVia.CQuotation = SPM.Module1.webQuotation.getGeneralInfos(IDDevis, "QUOTATION_PN", 1)
        Assert.Equal({"QT-A", "QT-B"}, Relu.Lignes.Select(Function(l) l.PN))
        Assert.Equal({"Valve", "Valve"}, Relu.Lignes.Select(Function(l) l.Description))
        Assert.Equal({3D, 5D}, Relu.Lignes.Select(Function(l) l.Qte))
        Assert.Equal({100D, 250.5D}, Relu.Lignes.Select(Function(l) l.PrixUnitaireVente))
        Assert.Equal(TalvoVia.Statut.Quotation.Validée, CType(Relu.InfosStatut.IDStatut, TalvoVia.Statut.Quotation))
    End Sub

    <Fact>
    Public Sub AnRFQIsReopenedWithItsLinesAndAnUnshownTabKeepsItsPriority()
        Execute("DELETE FROM LGNDEVISFOUR WHERE IDDEVISFOUR = 960")
        Execute("DELETE FROM DEVISFOUR WHERE IDDEVISFOUR = 960")
        Execute("DELETE FROM DEVISFOURPRINCIPAL WHERE IDDEVISFOURPRINCIPAL = 960")
        Execute("INSERT INTO DEVISFOURPRINCIPAL (IDDEVISFOURPRINCIPAL, IDSITE, NUMDOC) VALUES (960, 1, 'RFQ-T00001')")
        Execute("INSERT INTO DEVISFOUR (IDDEVISFOUR, IDFOUR, IDSTATUT, IDDEVISFOURPRINCIPAL, IDCRITICITE, IDTYPE, NUMDOC, DATEDEVIS, DEADLINE) SELECT 960, 4, 0, 960, 1, IDTYPECMD, 'RFQ-T00001', @p0, @p0 FROM TYPECMD WHERE LIBELLE = 'ACH'", Date.Today)
        For Each l In {New Object() {961, 951, 1}, New Object() {962, 952, 2}}
            Execute("INSERT INTO LGNDEVISFOUR (IDLGNDEVISFOUR, IDDEVISFOUR, IDFOUR, IDUOM, IDREF, QTE, RANG, SELECTION) VALUES (@p0, 960, 4, 1, @p1, 1, @p2, 1)", l(0), l(1), l(2))
        Next
        ' As FRM_RFQ opens it by number: the lines of every vendor, then the vendor's own RFQ.
        Dim General As TalvoVia.CGeneralRFQ = SPM.Module1.webRFQ.getInfosGlobal(960, "RFQ_PN", 1)
        Assert.Equal({"QT-A", "QT-B"}, General.Lignes.Select(Function(l) l.PN))
        Dim Devis As TalvoVia.CRFQ = SPM.Module1.webRFQ.getGeneralInfos(960, "RFQ_PN", 1)
        Assert.Equal(1, Devis.IDCriticite)
        ' A vendor tab that was never shown hands its RFQ on as it was read (FRM_RFQ.EnregistreRFQ).
        Using Onglet As New SPM.CTabRFQ
            Onglet.DevisFournisseur(False) = Devis
            Onglet.PrepareEnregistrement(False)
            Assert.Equal(1, Onglet.DevisFournisseur(False).IDCriticite)
        End Using
        ' The list, which joins the priority, shows it.
        Dim Liste As DataSet = SPM.Module1.webRFQ.getListe("LIST_RFQ", Nothing, 1, True)
        Assert.Contains("RFQ-T00001", Liste.Tables(0).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("NUMDOC"))))
    End Sub

    ' An RFQ without a deadline (DEADLINE NULL), opened as FRM_RFQ opens it.
    <Fact>
    Public Sub AnRFQWithoutADeadlineIsReopened()
        Execute("DELETE FROM DEVISFOUR WHERE IDDEVISFOUR = 963")
        Execute("DELETE FROM DEVISFOURPRINCIPAL WHERE IDDEVISFOURPRINCIPAL = 963")
        Execute("INSERT INTO DEVISFOURPRINCIPAL (IDDEVISFOURPRINCIPAL, IDSITE, NUMDOC) VALUES (963, 1, 'RFQ-T00003')")
        Execute("INSERT INTO DEVISFOUR (IDDEVISFOUR, IDFOUR, IDSTATUT, IDDEVISFOURPRINCIPAL, IDCRITICITE, IDTYPE, NUMDOC, DATEDEVIS, DEADLINE) SELECT 963, 4, 0, 963, 1, IDTYPECMD, 'RFQ-T00003', @p0, NULL FROM TYPECMD WHERE LIBELLE = 'ACH'", Date.Today)
        Dim Devis As TalvoVia.CRFQ = SPM.Module1.webRFQ.getGeneralInfos(963, "RFQ_PN", 1)
        Assert.Equal({"RFQ-T00003", "VEND1 - Vendor one"}, {Devis.Numero, Devis.Fournisseur})
        Assert.Equal(Nothing, Devis.DeadLine)
    End Sub

    <Fact>
    Public Sub AListFiltersOnTheColumnItIsTypedUnder()
        NouveauDevis("QTN-T00002")
        NouveauDevis("QTN-T00003")
        Dim Numeros = Function(Filtre As String()) SPM.Module1.webQuotation.getListe("LIST_QUOTATION", Filtre, 1, True).Tables(0).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("NUMDOC"))).ToList()
        ' The filter row of FRM_Liste: one value per visible column, EXPIRYDATE (the list's own) first,
        ' then the grid's NUMDOC, CODE, NOM...
        Assert.Equal({"QTN-T00002"}, Numeros({"", " LIKE ""QTN-T00002%""", "", "", "", "", "", "", ""}))
        Dim ParClient As List(Of String) = Numeros({"", "", " LIKE ""CUST1%""", "", "", "", "", "", ""})
        Assert.Contains("QTN-T00002", ParClient)
        Assert.Contains("QTN-T00003", ParClient)
        ' Opening by number (MDI.OpenFRM_OpenDoc) sends the number alone, for the grid's first column.
        Assert.Equal({"QTN-T00003"}, Numeros({" LIKE ""QTN-T00003"""}))
    End Sub

End Class
