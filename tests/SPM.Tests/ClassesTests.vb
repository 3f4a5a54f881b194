Imports System.Data.SqlClient
Imports Xunit

''' <summary>
''' The program's classes without screens (CConversionDevise, CCalculPrix, CNumdocTool, the list
''' infos) used as their forms use them, against the SQL Server stand-in, with the server objects
''' created in this process as the start creates them (single station).
''' </summary>
<Collection("Database")>
Public Class ClassesTests

    ''' <summary>
    ''' The shared database fixture; Execute and Scalar each open their own connection from its
    ''' connection string, so no connection outlives a single call.
    ''' </summary>
    Private ReadOnly m_db As SqlServerFixture
    ''' <summary>
    ''' The one date on which all three test rates are stored; the conversions ask for this day or
    ''' later days (one, three and ten days on), so the tests expect this day's rate to hold for the
    ''' days after it.
    ''' </summary>
    Private Shared ReadOnly JourTaux As New Date(2020, 1, 1)

    Public Sub New(ByVal db As SqlServerFixture)
        m_db = db
        ' The parameters are read, URLSERVER is written to the registry key, and the parameters
        ' are read again, so that CreeServices runs after the single-station setting has been read
        ' back.
        SPM.Module1.LitParametres()
        SPM.Module1.m_SPMRegistryKey.SetValue("URLSERVER", "MONOPOSTE")
        SPM.Module1.LitParametres()
        SPM.Module1.CreeServices()
        ' Currencies of these tests: XA is 2.5 for one EUR, XB 5, XC 10 (so 1 XA = 2 XB = 4 XC).
        Execute("DELETE FROM TAUX WHERE IDDEVISE IN (41, 42, 43)")
        ' Rates are deleted before their currencies and inserted after them; because the
        ' constructor runs for each test, rows 41 to 43 are rebuilt as seeded even when an earlier
        ' test changed a rate.
        Execute("DELETE FROM DEVISE WHERE IDDEVISE IN (41, 42, 43)")
        ' Each entry is id, code and rate per EUR: the code goes to LIBELLE, and the rate goes to
        ' TAUX dated JourTaux with reference currency 1.
        For Each d In {New Object() {41, "XA", 2.5D}, New Object() {42, "XB", 5D}, New Object() {43, "XC", 10D}}
            Execute("INSERT INTO DEVISE (IDDEVISE, LIBELLE, TAUXSECU) VALUES (@p0, @p1, 0)", d(0), d(1))
            Execute("INSERT INTO TAUX (IDDEVISE, [DATE], TAUX, IDDEVISEREF, SAISIE) VALUES (@p0, @p1, @p2, 1, 1)", d(0), JourTaux, d(2))
        Next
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

    ''' <summary>
    ''' Binds parameters the same way as Execute and returns the first column of the first row; with
    ''' no row the result is Nothing, which CInt turns into 0.
    ''' </summary>
    Private Function Scalar(ByVal sql As String, ByVal ParamArray values() As Object) As Object
        Using cn As New SqlConnection(m_db.ConnectionString)
            cn.Open()
            Dim cmd As New SqlCommand(sql, cn)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

#Region "CConversionDevise"

    <Fact>
    Public Sub AnAmountIsConvertedAtTheRateOfItsDay()
        Dim Conversion As New SPM.CConversionDevise
        Conversion.SetIdClient(1)
        ' Worked: 100 XA are 100 / 2.5 = 40 EUR, and 40 EUR are 40 × 5 = 200 XB, using the rate
        ' dated three days before the conversion date.
        Assert.Equal(200D, Conversion.ConversionDevise(100D, 41, 42, JourTaux.AddDays(3)))
    End Sub

    <Fact>
    Public Sub NoRateIsReadForANilAmountOrOneCurrencyAndAMissingCurrencyGivesNothing()
        Dim Conversion As New SPM.CConversionDevise
        ' A zero amount gives 0 even though no client is set; 12.5 with both currency ids at 0
        ' comes back unchanged; with only the target id at 0 the result is 0.
        Assert.Equal(0D, Conversion.ConversionDevise(0D, 41, 42, JourTaux))
        Assert.Equal(12.5D, Conversion.ConversionDevise(12.5D, 0, 0, JourTaux))
        Assert.Equal(0D, Conversion.ConversionDevise(12.5D, 41, 0, JourTaux))
    End Sub

    <Fact>
    Public Sub TheRateOfADayIsKeptUntilTheCustomerChanges()
        Dim Conversion As New SPM.CConversionDevise
        Conversion.SetIdClient(1)
        Dim Jour As Date = JourTaux.AddDays(10)
        ' Worked: 100 XA = 40 EUR = 40 × 10 = 400 XC.
        Assert.Equal(400D, Conversion.ConversionDevise(100D, 41, 43, Jour))
        ' The XC rate is changed in the database after it was already read for this client and
        ' day.
        Execute("UPDATE TAUX SET TAUX = 15 WHERE IDDEVISE = 43")
        ' Later in the same day: the rate already read.
        Assert.Equal(400D, Conversion.ConversionDevise(100D, 41, 43, Jour.AddHours(15)))
        ' A new client makes the rate be read again: 40 EUR × 15 = 600 XC.
        Conversion.SetIdClient(2)
        Assert.Equal(600D, Conversion.ConversionDevise(100D, 41, 43, Jour))
    End Sub

#End Region

#Region "CCalculPrix"

    ''' <summary>The calculation of a line as FRM_ExcClient sets it up on loading.</summary>
    Private Shared Function Calcul(ByVal IdDeviseA As Integer, ByVal IdDeviseV As Integer, Optional ByVal Frais As TalvoVia.CFraisManager = Nothing) As SPM.CCalculPrix
        Dim c As New SPM.CCalculPrix
        ' The client (and any charges) are set while loading is on, so setting IdClient triggers
        ' no calculation before quantity, currencies and rate date exist; a later test shows that
        ' setting IdClient outside loading recalculates at once.
        c.setChargementEnCours(True)
        If Frais IsNot Nothing Then c.setFransManager(Frais)
        c.IdClient = 1
        c.setChargementEnCours(False)
        c.Qty = 1
        c.IdDeviseTotal = 41
        ' One day after JourTaux, so the rates stored on JourTaux apply.
        c.ExchangeRateDate = JourTaux.AddDays(1)
        c.IdDeviseA = IdDeviseA
        c.IdDeviseV = IdDeviseV
        Return c
    End Function

    <Fact>
    Public Sub ThePricesOfALineGiveItsMarginAndTotals()
        Dim c As SPM.CCalculPrix = Calcul(41, 41)
        c.Qty = 2
        c.PrixA = 100D
        c.PrixV = 125D
        ' Worked: margin (125 − 100) / 100 = 25, and total 2 × 125 = 250, both in XA because the
        ' purchase, sale and total currencies are all 41.
        c.calculTotaux()
        Assert.Equal(25D, c.Marge)
        Assert.Equal(250D, c.TotalHT)
    End Sub

    <Fact>
    Public Sub AMarginGivesTheSalePriceInTheSaleCurrency()
        Dim c As SPM.CCalculPrix = Calcul(41, 42)
        Dim Annonce As Decimal = -1
        ' Annonce starts at -1 so the assertion shows whether the event fired with the sale price
        ' worked out from the margin.
        AddHandler c.PrixVenteChanged, Sub(v) Annonce = v
        c.PrixA = 100D
        ' Worked: 100 XA plus 10 is 110 XA, which at 2 XB per XA is 220 XB in the sale currency;
        ' the total goes back to XA.
        c.Marge = 10D
        Assert.Equal(220D, c.PrixV)
        Assert.Equal(220D, Annonce)
        ' The total, in the line's total currency (XA).
        Assert.Equal(110D, c.TotalHT)
    End Sub

    <Fact>
    Public Sub NothingIsCalculatedWhileLoadingOrWithoutACustomer()
        ' Built by hand rather than through Calcul, so no client is set and loading was never
        ' switched on or off.
        Dim c As New SPM.CCalculPrix
        c.Qty = 1
        c.IdDeviseTotal = 41
        c.ExchangeRateDate = JourTaux
        c.IdDeviseA = 41
        c.IdDeviseV = 41
        c.PrixA = 100D
        c.PrixV = 150D
        ' Without a client, an explicit calculation still leaves the margin and the total at 0.
        c.calculTotaux()
        Assert.Equal(0D, c.Marge)
        Assert.Equal(0D, c.TotalHT)
        ' Setting the client alone recalculates: 1 × 150.
        c.IdClient = 1
        Assert.Equal(150D, c.TotalHT)
        ' While loading is on, a price change leaves the total as it was.
        c.setChargementEnCours(True)
        c.PrixV = 160D
        Assert.Equal(150D, c.TotalHT)
        ' Turning loading off recalculates with 160: margin (160 − 100) / 100 = 60, total 160.
        c.setChargementEnCours(False)
        Assert.Equal(60D, c.Marge)
        Assert.Equal(160D, c.TotalHT)
    End Sub

    <Fact>
    Public Sub TheTotalKeepsItsCents()
        Dim c As SPM.CCalculPrix = Calcul(41, 41)
        ' The total must be exactly 0.4, not rounded to a whole unit.
        c.PrixV = 0.4D
        Assert.Equal(0.4D, c.TotalHT)
    End Sub

    <Fact>
    Public Sub TheChargesAreAddedToTheTotalInItsCurrency()
        Dim Frais As New TalvoVia.CFraisManager
        Dim Ligne As New TalvoVia.CFrais
        Ligne.Valeur = 10D
        Ligne.IDDevise = 42
        ' One charge line of 10 in XB (id 42), on a line whose prices and total are all in XA.
        Frais.Frais = {Ligne}
        Dim c As SPM.CCalculPrix = Calcul(41, 41, Frais)
        c.PrixV = 100D
        ' 10 XB are 5 XA.
        Assert.Equal(105D, c.TotalHT)
    End Sub

#End Region

#Region "CNumdocTool"

    ''' <summary>The counter of the delivery note format (6) of the site 1.</summary>
    Private Function CompteurBL() As Integer
        ' Current counter value of format 6 for counter type 2; the delivery-note tests compare it
        ' before and after a draw.
        Return CInt(Scalar("SELECT VALEUR FROM FORMATTYPECOMPTEUR WHERE IDFORMAT = 6 AND IDTYPECOMPTEUR = 2"))
    End Function

    <Fact>
    Public Sub ANewDeliveryNoteTakesTheNextNumberOfItsSite()
        Dim Compteur As Integer = CompteurBL()
        Dim Outil As New SPM.CNumdocTool("BD_Delivery")
        Dim res As SPM.CNumdocTool.NumResult = Outil.getNumdoc(1, "")
        ' For example, with the counter at 42 before the draw, the number must start with DN- and
        ' end with 000042, and the counter must read 43 afterwards.
        Assert.Equal(6, res.IDFormat)
        Assert.StartsWith("DN-", res.Numdoc)
        Assert.EndsWith(Compteur.ToString("000000"), res.Numdoc)
        Assert.Equal(Compteur + 1, CompteurBL())
    End Sub

    <Fact>
    Public Sub ANewDrawGivesBackTheNumberShownUnlessItIsKeptForLater()
        Dim Outil As New SPM.CNumdocTool("BD_Delivery")
        Dim Premier As String = Outil.getNumdoc(1, "").Numdoc
        ' Passing the number already shown as the second argument returns that same number without
        ' a new draw.
        Assert.Equal(Premier, Outil.getNumdoc(1, Premier).Numdoc)
        ' "Next number" of FRM_SelectFormat: a new number, the one shown stays free for later.
        Dim Suivant As String = Outil.getNumdoc(1, Premier, True).Numdoc
        ' The third argument True forces a fresh number even though one is already shown.
        Assert.NotEqual(Premier, Suivant)
        ' The first number is still stored exactly once in NUMDOC: it is neither removed nor
        ' duplicated.
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM NUMDOC WHERE LIBELLE = @p0", Premier)))
    End Sub

    <Fact>
    Public Sub OnlyADocumentClosedUnsavedGivesItsNumberBack()
        Dim Outil As New SPM.CNumdocTool("BD_Delivery")
        Dim Numero As String = Outil.getNumdoc(1, "").Numdoc
        Dim Compteur As Integer = CompteurBL()
        ' Closing a document opened for change leaves the counter alone.
        Outil.onDocClose(1, Numero, SPM_Core.Module1.ModeOuverture.Modification)
        Assert.Equal(Compteur, CompteurBL())
        ' Closing a document still being created gives its number back, so the counter goes down
        ' by one.
        Outil.onDocClose(1, Numero, SPM_Core.Module1.ModeOuverture.Creation)
        Assert.Equal(Compteur - 1, CompteurBL())
    End Sub

    <Fact>
    Public Sub ASiteNeedsExactlyOneFormat()
        Dim Outil As New SPM.CNumdocTool("BD_Delivery")
        Dim Aucun As Exception = Assert.ThrowsAny(Of Exception)(Function() Outil.getNumdoc(77, ""))
        ' Site 77 has no format for this document type, and the error message carries the count
        ' found.
        Assert.Contains("'0' formats", Aucun.Message)
        ' Formats 780 and 781 are deleted first so reruns can insert them again; both belong to
        ' site 78, one flagged as default and one not, and an error is still expected.
        Execute("DELETE FROM FORMAT WHERE IDFORMAT IN (780, 781)")
        Execute("INSERT INTO FORMAT (IDFORMAT, IDTYPEDOC, IDSITE, IDSOUSTYPEDOC, LIBELLE, DEFAUT, [USER], [DATE]) VALUES (780, 1, 78, 6, 'A', 1, -1, @p0)", Date.Now)
        Execute("INSERT INTO FORMAT (IDFORMAT, IDTYPEDOC, IDSITE, IDSOUSTYPEDOC, LIBELLE, DEFAUT, [USER], [DATE]) VALUES (781, 1, 78, 6, 'B', 0, -1, @p0)", Date.Now)
        ' A new tool is built for site 78 instead of reusing the one that just failed on site 77.
        Dim Plusieurs As Exception = Assert.ThrowsAny(Of Exception)(Function() New SPM.CNumdocTool("BD_Delivery").getNumdoc(78, ""))
        Assert.Contains("'2' formats", Plusieurs.Message)
    End Sub

    <Fact>
    Public Sub ASiteWithoutAFormatStaysWithoutOneWhenAskedAgain()
        Dim Outil As New SPM.CNumdocTool("BD_Delivery")
        ' One successful draw for site 1 comes first, then two failing draws for site 77.
        Outil.getNumdoc(1, "")
        Assert.ThrowsAny(Of Exception)(Function() Outil.getNumdoc(77, ""))
        Dim Compteur As Integer = CompteurBL()
        ' Asked again, the site must not draw from the counter of the site used before.
        Assert.ThrowsAny(Of Exception)(Function() Outil.getNumdoc(77, ""))
        ' The second failure for site 77 leaves the site 1 counter where it was.
        Assert.Equal(Compteur, CompteurBL())
    End Sub

#End Region

#Region "CBreakManager"

    <Fact>
    Public Sub ABreakRemovedAfterTheUnitsLeavesTheOtherBreakUsable()
        Dim Gestion As New SPM.CBreakManager
        ' One part number, followed by two quantity breaks starting at 1 and at 10.
        Gestion.setPN(New List(Of TalvoVia.CPriceList_PN) From {New TalvoVia.CPriceList_PN("PN-A", 1, True)})
        Gestion.NewBreak("Q1", 1)
        Gestion.NewBreak("Q10", 10)
        ' One unit given as an id and label pair; setUOMs must accept it.
        Assert.True(Gestion.setUOMs(New List(Of ArrayList) From {New ArrayList From {1, "EA"}}))
        Gestion.removeBreak(Gestion.Breaks(0))
        ' Once the first break is removed, Q10 is at index 0, and its minimum is lowered to 5.
        Gestion.Breaks(0).MinValue = 5
        Gestion.setDevise(1, "EUR")
        ' After the currency is set, the preview holds a single price row carrying the new
        ' minimum.
        Assert.Equal(1, Gestion.DtsPreview.TBL_Price.Rows.Count)
        Assert.Equal(5, Gestion.DtsPreview.TBL_Price(0).MINVALUE)
    End Sub

#End Region

#Region "Recent documents"

    <Fact>
    Public Sub ADocumentListedBeforeItHasANumberIsOfferedWithAnEmptyNumber()
        ' The current user and the recent-documents list are saved here and restored in Finally,
        ' because the manager comes from getInstance and Module1.User is shared, so other tests
        ' read the same values.
        Dim Utilisateur As TalvoVia.CUser = SPM.Module1.User
        Dim Recents As SPM.CLastDocumentsManager = SPM.CLastDocumentsManager.getInstance()
        Dim Avant As TalvoVia.DTS_LastDocuments = Recents.LastDocuments
        SPM.Module1.User = New TalvoVia.CUser With {.IDUser = 1}
        Recents.LastDocuments = New TalvoVia.DTS_LastDocuments
        Try
            ' A new RFQ is listed as it loads, before it has a number (FRM_RFQ.GetGeneralInfos).
            Recents.addDocuments(Nothing, TalvoVia.TypeDocument.RFQ)
            ' The first row listed for the RFQ type is the one just added.
            Dim Ligne = DirectCast(Recents.GetListFromTypeDoc(TalvoVia.TypeDocument.RFQ)(0), TalvoVia.DTS_LastDocuments.TBL_LASTDOCUMENTSRow)
            ' FRM_OpenDoc matches the number against the typed prefix; the recent documents panel skips it.
            Assert.False(Ligne.NUMDOC.StartsWith("RFQ-"))
            ' The column itself stays null, while reading NUMDOC must not give an RFQ- prefix.
            Assert.True(Ligne.IsNUMDOCNull)
        Finally
            Recents.LastDocuments = Avant
            SPM.Module1.User = Utilisateur
        End Try
    End Sub

#End Region

#Region "List infos"

    <Fact>
    Public Sub TheQuotationListOfACustomerShowsItsQuotationsFromStatus4()
        ' Customer 60's quotations of status 3 and 8, and one of another customer (61).
        Execute("DELETE FROM DEVISCLIENT WHERE IDDEVISCLIENT BETWEEN 600 AND 602")
        For Each q In {New Object() {600, 60, 3}, New Object() {601, 60, 8}, New Object() {602, 61, 8}}
            ' Each entry is quotation id, customer and status; NUMDOC is Q followed by the id, for
            ' example Q600.
            Execute("INSERT INTO DEVISCLIENT (IDDEVISCLIENT, NUMDOC, IDSITE, IDCLIENT, IDSTATUT) VALUES (@p0, @p1, 1, @p2, @p3)", q(0), "Q" & q(0), q(1), q(2))
        Next
        ' As FRM_REQUISITION opens it and FRM_NewList loads it, with an empty filter row.
        Dim Infos As New SPM.CListInfos_Quotation(60)
        ' A first load with an empty filter dataset; isNBLinesOK must be true before the binary
        ' dataset is read.
        Dim Resultat As TalvoVia.CListResult = Infos.refresh(Infos.getNewDTS(), PeldeRex.eModeLoading.eFirstLoad)
        Assert.True(Resultat.isNBLinesOK)
        Dim Liste As TalvoVia.dts_listeDevisClient = Infos.getNewDTS()
        Resultat.datasetBinary.ReadDataIntoDataSet(Liste)
        ' With rows sorted by id, only 601 is expected: 600 has status 3 and 602 belongs to
        ' customer 61.
        Assert.Equal({601}, Liste.TBL_VLIST_DEVISCLIENT.Select("", "iddevisclient").Select(Function(r) CInt(r("iddevisclient"))))
    End Sub

#End Region

End Class
