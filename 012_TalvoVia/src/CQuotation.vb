' Loads, saves, prints and converts customer quotations whose order type label is 'ACH'. The lines
' are kept in the shared Lignes array, which almost every method reads or rebuilds. Reading goes
' header first, then lines; getInterchangePN, getPNComponents and getInfosQteStock append lines or
' enrich them before save or modify persist them through EnregistreLignes. ToRequisition copies
' ready lines into a new CRequisition, saves it, and writes each new requisition line ID back onto
' its quotation line. DejaUtilise later checks that link, so del refuses to delete a quotation
' once it has been converted. getPrintInfos assembles a multi-table DataSet for printing one or
' several quotations from direct SQL queries.
Imports System.Text
<Serializable()> _
Public Class CQuotation
    Inherits CDevisClient

    ''' <summary>
    ''' Lines of the quotation, in the order they were loaded or appended. The array is Nothing
    ''' until getInfosLigne finds rows or getInterchangePN adds some. getInfosLigne replaces the
    ''' whole array, while the interchange and component loaders grow it with ReDim Preserve, so
    ''' repeated calls accumulate lines. Positions matter, because getInfosQteStock takes a start
    ''' index into this array.
    ''' </summary>
    Public Lignes() As CLigneQuotation

    ''' <summary>
    ''' Builds the grid-backed list of quotations. A CDataSetAdapter with full filtering loads the
    ''' typed table TBL_VLIST_DEVISCLIENT, optionally narrowed to the given rows or to a manual
    ''' filter string. CListResult then packages the adapter and the dataset together. modeloading
    ''' is passed on as the adapter's blocking mode before the load.
    ''' </summary>
    Friend Function getListe(ByVal modeloading As PeldeRex.eModeLoading, Optional ByVal ligneFiltre As IList(Of DataRow) = Nothing, Optional ByVal filtreManuel As String = "") As CListResult
        Dim adapter = New PeldeRex.CDataSetAdapter(2107, dbAccess, PeldeRex.CAllGridDescriptor.getInstance, PeldeRex.CDataSetAdapter.ETypeFiltrage.FULL)

        adapter.setBlockingMode(modeloading)

        Dim dts = New dts_listeDevisClient
        adapter.load(dts.TBL_VLIST_DEVISCLIENT, ligneFiltre, filtreManuel)

        Return CListResult.GetListResult(adapter, dts)
    End Function

    ''' <summary>
    ''' Returns a plain DataSet. Tool.CreerRequeteFiltre composes the SELECT from the grid layout
    ''' named by Spread, the user, the fixed ID and expiry columns, the join chain and the caller's
    ''' filters. The result is always restricted to TYPECMD.LIBELLE = 'ACH'. The INNER JOINs on
    ''' TYPECMD and CRITICITE drop any quotation without a matching type or criticity row, whereas a
    ''' missing client, status or tray row only leaves null columns.
    ''' </summary>
    Public Function getListe(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet
        ' Tool receives this instance's connection first; the filtered query is built and executed
        ' only after that.
        Tool.setAccesBD(dbAccess)
        Return dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "DEVISCLIENT.IDDEVISCLIENT, DEVISCLIENT.EXPIRYDATE", "FROM DEVISCLIENT LEFT JOIN TIERS ON DEVISCLIENT.IDCLIENT = TIERS.IDTIERS LEFT JOIN STATUT ON DEVISCLIENT.IDSTATUT = STATUT.IDSTATUT INNER JOIN TYPECMD ON DEVISCLIENT.IDTYPE = TYPECMD.IDTYPECMD INNER JOIN CRITICITE ON DEVISCLIENT.IDCRITICITE = CRITICITE.IDCRITICITE LEFT JOIN BANETTE ON DEVISCLIENT.IDBANETTE = BANETTE.IDBANETTE", Filtre, "WHERE TYPECMD.LIBELLE = 'ACH'", True, DisplayAll, "", "", "", ""), -1)
    End Function

    ''' <summary>
    ''' Loads the header, then the lines, for IDDevis, which must already be set. The same Spread
    ''' name goes to both calls, and for the lines it decides which optional columns come back.
    ''' </summary>
    Public Sub getGeneralInfos(ByVal Spread As String, ByVal IDUser As Integer)
        getInfosGeneral(Spread, IDUser)
        getInfosLigne(Spread, IDUser)
    End Sub

    ''' <summary>
    ''' Appends interchange lines for the given PN IDs. Each row of PN.getInterchangePN pairs a main
    ''' reference (IDREF1, PN1, DESC1, KIT1) with an interchangeable one (IDREF2, PN2, DESC2, KIT2).
    ''' RangKitParent holds the IDREF1 of the previous group, so a change of IDREF1 starts a new
    ''' group. Rows sharing an IDREF1 must therefore be adjacent, or the main line is added again.
    ''' </summary>
    Public Sub getInterchangePN(ByVal IDPN() As Integer, Optional ByVal idClient As Integer = 0)
        Dim ds As New DataSet
        Dim PN As New CPN
        Dim RangKitParent As Integer
        Dim i As Integer
        Dim m As Integer
        Dim idIncoterm As Integer
        PN.setAccesBD(dbAccess)
        ds = PN.getInterchangePN(IDPN, True, IDSite)
        ' The client's incoterm, with a null one read as 0, is fetched only when a client is
        ' given; otherwise every appended line gets incoterm 0. getPNComponents passes no client,
        ' so kit components always get 0.
        If idClient > 0 Then
            idIncoterm = CInt(dbAccess.executeRequeteSelectUnique("select isnull(idincoterm,0) as idincoterm from infosclient where idtiers = " & idClient, -1))
        End If

        If ds.Tables(0).Rows.Count > 0 Then
            For m = 0 To ds.Tables(0).Rows.Count - 1
                If RangKitParent = ConvertDBNull(ds.Tables(0).Rows(m).Item("IDREF1"), 0) Then
                    ' The Nothing check creates the first element; otherwise the array grows by
                    ' one and keeps the existing lines, and the new line is always placed at the
                    ' upper bound.
                    If Lignes Is Nothing Then
                        ReDim Lignes(0)
                    Else
                        ReDim Preserve Lignes(Lignes.GetUpperBound(0) + 1)
                    End If
                    Lignes(Lignes.GetUpperBound(0)) = New CLigneQuotation
                    i = Lignes.GetUpperBound(0)
                    Lignes(i).IDPN = CInt(ConvertDBNull(ds.Tables(0).Rows(m).Item("IDREF2"), 0))
                    Lignes(i).PN = CStr(ConvertDBNull(ds.Tables(0).Rows(m).Item("PN2"), ""))
                    Lignes(i).Description = CStr(ConvertDBNull(ds.Tables(0).Rows(m).Item("DESC2"), ""))
                    Lignes(i).RangParent = CInt(ConvertDBNull(ds.Tables(0).Rows(m).Item("IDREF1"), 0))
                    Lignes(i).Kit = CBool(ConvertDBNull(ds.Tables(0).Rows(m).Item("KIT2"), False))
                    Lignes(i).TypeInterchange = CStr(ConvertDBNull(ds.Tables(0).Rows(m).Item("TYPEINTERCHANGE"), ""))
                    ' The connection must be attached before getUOM and getCaracteristiques, which
                    ' load data for the new line. getCaracteristiques receives False here, whereas
                    ' getInfosLigne passes True for lines read from the database.
                    Lignes(i).setAccesBD(dbAccess)
                    Lignes(i).getUOM()
                    Lignes(i).getCaracteristiques(False)
                    Lignes(i).IDIncoterm = idIncoterm
                Else
                    RangKitParent = CInt(ConvertDBNull(ds.Tables(0).Rows(m).Item("IDREF1"), 0))
                    If Lignes Is Nothing Then
                        ReDim Lignes(0)
                    Else
                        ReDim Preserve Lignes(Lignes.GetUpperBound(0) + 1)
                    End If
                    Lignes(Lignes.GetUpperBound(0)) = New CLigneQuotation
                    i = Lignes.GetUpperBound(0)
                    Lignes(i).IDPN = CInt(ConvertDBNull(ds.Tables(0).Rows(m).Item("IDREF1"), 0))
                    Lignes(i).PN = CStr(ConvertDBNull(ds.Tables(0).Rows(m).Item("PN1"), ""))
                    Lignes(i).Description = CStr(ConvertDBNull(ds.Tables(0).Rows(m).Item("DESC1"), ""))
                    Lignes(i).Kit = CBool(ConvertDBNull(ds.Tables(0).Rows(m).Item("KIT1"), False))
                    ' The main line of each group is the one pre-selected; its interchange lines
                    ' keep the default Selection and carry RangParent, while the main line keeps
                    ' RangParent 0.
                    Lignes(i).Selection = True
                    Lignes(i).setAccesBD(dbAccess)
                    Lignes(i).getUOM()
                    Lignes(i).getCaracteristiques(False)
                    Lignes(i).IDIncoterm = idIncoterm
                    ' A main PN with IDREF2 0 yields only its own line. Otherwise its first
                    ' interchange line follows immediately, parented to IDREF1, and later rows of
                    ' the same group add the remaining interchanges.
                    If ConvertDBNull(ds.Tables(0).Rows(m).Item("IDREF2"), 0) <> 0 Then
                        ReDim Preserve Lignes(Lignes.GetUpperBound(0) + 1)
                        Lignes(Lignes.GetUpperBound(0)) = New CLigneQuotation
                        i = Lignes.GetUpperBound(0)
                        Lignes(i).IDPN = CInt(ConvertDBNull(ds.Tables(0).Rows(m).Item("IDREF2"), 0))
                        Lignes(i).PN = CStr(ConvertDBNull(ds.Tables(0).Rows(m).Item("PN2"), ""))
                        Lignes(i).Description = CStr(ConvertDBNull(ds.Tables(0).Rows(m).Item("DESC2"), ""))
                        Lignes(i).RangParent = CInt(ConvertDBNull(ds.Tables(0).Rows(m).Item("IDREF1"), 0))
                        Lignes(i).Kit = CBool(ConvertDBNull(ds.Tables(0).Rows(m).Item("KIT2"), False))
                        Lignes(i).TypeInterchange = CStr(ConvertDBNull(ds.Tables(0).Rows(m).Item("TYPEINTERCHANGE"), ""))
                        Lignes(i).setAccesBD(dbAccess)
                        Lignes(i).getUOM()
                        Lignes(i).getCaracteristiques(False)
                    End If
                    ' i points at the last line added in this branch, which is the interchange
                    ' line when one exists, so this assignment covers it. The main line already
                    ' received its incoterm above.
                    Lignes(i).IDIncoterm = idIncoterm
                End If
            Next
        End If
    End Sub
    'Get kit children references form pn id 
    Public Sub getPNComponents(ByVal IDPN As Integer)
        Dim arrayIDPN() As Integer
        Dim PN As New CPN
        PN.setAccesBD(dbAccess)
        ' GetInfosKit gives the component IDs, or Nothing, in which case no line is added. Each
        ' component is expanded with its interchanges and appended to Lignes with incoterm 0,
        ' since no client is passed.
        arrayIDPN = PN.GetInfosKit(IDPN)
        If arrayIDPN IsNot Nothing Then
            getInterchangePN(arrayIDPN)
        End If
    End Sub

    ''' <summary>
    ''' Fills stock, price and supplier data on existing lines, from index to the end, and skips
    ''' lines that have a RangParent. The IDSite parameter, not the quotation's own site, selects
    ''' the stock. Only the first matching stock row is used for a line; lines with no match keep
    ''' their values. The sale currency is set to the quotation's currency, while the purchase
    ''' currency comes from the stock row.
    ''' </summary>
    Public Sub getInfosQteStock(ByVal IDPN() As Integer, ByVal index As Integer, ByVal IDSite As Integer)
        Dim ds As New DataSet
        Dim PN As New CPN
        PN.setAccesBD(dbAccess)
        ' dts bundles the stock table with a certificate dictionary keyed by certificate line ID;
        ' that dictionary is read below when a stock row references a certificate.
        Dim dts As CPN.CDatasetWithCertif = PN.getInfosQteStockWithCertif(IDPN, IDSite)
        ds = dts.dts
        Dim dvQte As DataView = ds.Tables(0).DefaultView
        Dim cert As CCert
        Dim certGroupe As CCertGroupe
        Dim idLigJQT As Integer
        If ds.Tables(0).Rows.Count > 0 Then
            For i As Integer = index To Lignes.Length - 1
                If Lignes(i).RangParent = 0 Then
                    ' RowFilter is reassigned for each line on the same DataView, so dvQte
                    ' reflects only the current line. For example, IDPN 42 gives the filter "IDREF
                    ' = 42".
                    dvQte.RowFilter = "IDREF = " & Lignes(i).IDPN
                    If dvQte.Count <> 0 Then
                        Lignes(i).IDTiersOrigine = CInt(ConvertDBNull(dvQte(0).Item("IDDEPOT"), 0))
                        Lignes(i).IDCond = CInt(ConvertDBNull(dvQte(0).Item("IDCOND"), 0))
                        Lignes(i).IDUOMAchat = CInt(ConvertDBNull(dvQte(0).Item("IDUOM"), 0))
                        Lignes(i).IDUOMVente = CInt(ConvertDBNull(dvQte(0).Item("IDUOMBASE"), 0))
                        Lignes(i).IDDeviseAchat = CInt(ConvertDBNull(dvQte(0).Item("IDDEVISE"), 0))
                        Lignes(i).IDDeviseVente = Me.IDDevise
                        Lignes(i).Condition = CStr(ConvertDBNull(dvQte(0).Item("COND"), ""))
                        Lignes(i).Origine = CStr(ConvertDBNull(dvQte(0).Item("DEPOT"), ""))
                        Lignes(i).Qte = CDec(ConvertDBNull(dvQte(0).Item("QTEDISPOUOMBASE"), 0))
                        Lignes(i).PrixUnitaireAchat = CDec(ConvertDBNull(dvQte(0).Item("PRIX"), 0))
                        ' A certificate line ID of 0 means no certificate, and Continue For leaves
                        ' Certif untouched. Otherwise the certificate is taken from the
                        ' dictionary, copied with CopyType and wrapped in a new group as a vendor
                        ' certificate. That group replaces any group the line already had.
                        idLigJQT = CInt(dvQte(0).Item("idlgnecertif"))
                        If idLigJQT = 0 Then
                            Continue For
                        End If
                        certGroupe = New CCertGroupe
                        cert = dts.certifs(idLigJQT)
                        cert = cert.CopyType
                        certGroupe.addCertifVendor(cert)
                        Lignes(i).Certif = certGroupe
                    End If
                End If
            Next
        End If
        ds = Nothing
    End Sub

    ''' <summary>
    ''' Rebuilds Lignes from the database for IDDevis, using the column set chosen by Spread. With
    ''' at least one row the array is replaced wholesale; with none it is left as it was. Core
    ''' columns are always read. The Columns.Contains checks tolerate spreads that omit optional
    ''' columns, which leaves those properties at their defaults. Each line then runs five further
    ''' loads: comments, UOM, characteristics, fees and certifications.
    ''' </summary>
    Public Sub getInfosLigne(ByVal Spread As String, ByVal IDUser As Integer)
        Dim i As Integer
        Dim dsLigne As New DataSet
        Dim ligne As New CLigneQuotation

        ligne.setAccesBD(dbAccess)
        dsLigne = ligne.getListe(IDDevis, Spread, IDUser)

        If dsLigne.Tables(0).Rows.Count > 0 Then
            ReDim Me.Lignes(dsLigne.Tables(0).Rows.Count - 1)
            For i = 0 To dsLigne.Tables(0).Rows.Count - 1
                Me.Lignes(i) = New CLigneQuotation
                ' ITEM falls back to 0 when null, so the item string becomes "0" rather than
                ' empty.
                Lignes(i).m_Item = CStr(ConvertDBNull(dsLigne.Tables(0).Rows(i).Item("ITEM"), 0))
                Me.Lignes(i).IDLigne = CInt(ConvertDBNull(dsLigne.Tables(0).Rows(i).Item("IDLGNDEVISCLIENT"), 0))
                Me.Lignes(i).IDPN = CInt(ConvertDBNull(dsLigne.Tables(0).Rows(i).Item("IDREF"), 0))
                Me.Lignes(i).RangParent = CInt(ConvertDBNull(dsLigne.Tables(0).Rows(i).Item("IDREFPARENT"), 0))
                Me.Lignes(i).IDCond = CInt(ConvertDBNull(dsLigne.Tables(0).Rows(i).Item("IDCOND"), 0))
                Me.Lignes(i).IDUOMVente = CInt(ConvertDBNull(dsLigne.Tables(0).Rows(i).Item("IDUOMV"), 0))
                Me.Lignes(i).IDUOMAchat = CInt(ConvertDBNull(dsLigne.Tables(0).Rows(i).Item("IDUOMA"), 0))
                Me.Lignes(i).IDDeviseVente = CInt(ConvertDBNull(dsLigne.Tables(0).Rows(i).Item("IDDEVISEV"), 0))
                Me.Lignes(i).IDDeviseAchat = CInt(ConvertDBNull(dsLigne.Tables(0).Rows(i).Item("IDDEVISEA"), 0))
                Me.Lignes(i).IDTiersOrigine = CInt(ConvertDBNull(dsLigne.Tables(0).Rows(i).Item("IDFOUR"), 0))
                ' The special-case code decides where PN comes from. For UNKNOWN_PN the free-text
                ' UNKNOWN_PN column is used; otherwise PN is set only when the spread returns a PN
                ' column, and stays at its default if not.
                Me.Lignes(i).m_CasParticulier = CType(ConvertDBNull(dsLigne.Tables(0).Rows(i).Item("IDCASPARTDEVISCLIENT"), 0), CLigneDevisClient.TypeCasParticulier)
                If Lignes(i).m_CasParticulier = CLigneDevisClient.TypeCasParticulier.UNKNOWN_PN Then
                    Lignes(i).PN = CStr(ConvertDBNull(dsLigne.Tables(0).Rows(i).Item("UNKNOWN_PN"), 0))
                Else
                    If dsLigne.Tables(0).Columns.Contains("PN") Then
                        Lignes(i).PN = CStr(ConvertDBNull(dsLigne.Tables(0).Rows(i).Item("PN"), ""))
                    End If
                End If
                ' IDINCOTERM is read here unconditionally and again by the optional check further
                ' down, so this column is required whatever the spread.
                Me.Lignes(i).IDIncoterm = CInt(ConvertDBNull(dsLigne.Tables(0).Rows(i).Item("IDINCOTERM"), 0))
                Me.Lignes(i).IDLigneEntree = CInt(ConvertDBNull(dsLigne.Tables(0).Rows(i).Item("IDLGNE"), 0))
                Me.Lignes(i).Kit = CBool(ConvertDBNull(dsLigne.Tables(0).Rows(i).Item("KIT"), False))
                Me.Lignes(i).RangKitParent = CInt(ConvertDBNull(dsLigne.Tables(0).Rows(i).Item("IDKITPARENT"), 0))
                Me.Lignes(i).Selection = CBool(ConvertDBNull(dsLigne.Tables(0).Rows(i).Item("SELECTION"), False))
                Me.Lignes(i).IDRequisition = CInt(ConvertDBNull(dsLigne.Tables(0).Rows(i).Item("IDCMDCLIENT"), 0))
                Me.Lignes(i).PNDuStock = CBool(ConvertDBNull(dsLigne.Tables(0).Rows(i).Item("PNDUSTOCK"), False))
                ' EXCHANGERATEDATE is converted without the DBNull fallback used elsewhere, so
                ' every line row must carry a date or CDate throws.
                Me.Lignes(i).m_ExchangeRateDate = CDate(dsLigne.Tables(0).Rows(i).Item("EXCHANGERATEDATE"))
                If dsLigne.Tables(0).Columns.Contains("DESCR") Then Me.Lignes(i).Description = CStr(ConvertDBNull(dsLigne.Tables(0).Rows(i).Item("DESCR"), ""))
                If dsLigne.Tables(0).Columns.Contains("COND") Then Me.Lignes(i).Condition = CStr(ConvertDBNull(dsLigne.Tables(0).Rows(i).Item("COND"), ""))
                If dsLigne.Tables(0).Columns.Contains("QTE") Then Me.Lignes(i).Qte = CDec(ConvertDBNull(dsLigne.Tables(0).Rows(i).Item("QTE"), 0))
                If dsLigne.Tables(0).Columns.Contains("MOQ") Then Me.Lignes(i).MOQVente = CDec(ConvertDBNull(dsLigne.Tables(0).Rows(i).Item("MOQ"), 0))
                If dsLigne.Tables(0).Columns.Contains("PRIXUNITV") Then Me.Lignes(i).PrixUnitaireVente = CDec(ConvertDBNull(dsLigne.Tables(0).Rows(i).Item("PRIXUNITV"), 0))
                If dsLigne.Tables(0).Columns.Contains("BORNEMIN") Then Me.Lignes(i).MinQte = CDec(ConvertDBNull(dsLigne.Tables(0).Rows(i).Item("BORNEMIN"), 0))
                If dsLigne.Tables(0).Columns.Contains("BORNEMAX") Then Me.Lignes(i).MaxQte = CDec(ConvertDBNull(dsLigne.Tables(0).Rows(i).Item("BORNEMAX"), 0))
                If dsLigne.Tables(0).Columns.Contains("PRIXUNITA") Then Me.Lignes(i).PrixUnitaireAchat = CDec(ConvertDBNull(dsLigne.Tables(0).Rows(i).Item("PRIXUNITA"), 0))
                If dsLigne.Tables(0).Columns.Contains("RANG") Then Me.Lignes(i).Rang = CInt(ConvertDBNull(dsLigne.Tables(0).Rows(i).Item("RANG"), 0))
                If dsLigne.Tables(0).Columns.Contains("DELAIS") Then Me.Lignes(i).DelaisVente = CInt(ConvertDBNull(dsLigne.Tables(0).Rows(i).Item("DELAIS"), 0))
                If dsLigne.Tables(0).Columns.Contains("ORIGINE") Then Me.Lignes(i).Origine = CStr(ConvertDBNull(dsLigne.Tables(0).Rows(i).Item("ORIGINE"), ""))
                If dsLigne.Tables(0).Columns.Contains("AGENT") Then Me.Lignes(i).CommAgent = CDec(ConvertDBNull(dsLigne.Tables(0).Rows(i).Item("AGENT"), 0))
                If dsLigne.Tables(0).Columns.Contains("IDINCOTERM") Then Me.Lignes(i).IDIncoterm = CInt(ConvertDBNull(dsLigne.Tables(0).Rows(i).Item("IDINCOTERM"), 0))
                If dsLigne.Tables(0).Columns.Contains("PRIXREMISE") Then Me.Lignes(i).PrixUnitaireRemise = CDec(ConvertDBNull(dsLigne.Tables(0).Rows(i).Item("PRIXREMISE"), 0))
                If dsLigne.Tables(0).Columns.Contains("DELAISA") Then Me.Lignes(i).DelaisAchat = CInt(ConvertDBNull(dsLigne.Tables(0).Rows(i).Item("DELAISA"), 0))
                If dsLigne.Tables(0).Columns.Contains("MOQA") Then Me.Lignes(i).MOQAchat = CDec(ConvertDBNull(dsLigne.Tables(0).Rows(i).Item("MOQA"), 0))
                If dsLigne.Tables(0).Columns.Contains("MOVA") Then Me.Lignes(i).MOVAchat = CDec(ConvertDBNull(dsLigne.Tables(0).Rows(i).Item("MOVA"), 0))
                If dsLigne.Tables(0).Columns.Contains("MLVA") Then Me.Lignes(i).MLVAchat = CDec(ConvertDBNull(dsLigne.Tables(0).Rows(i).Item("MLVA"), 0))
                If dsLigne.Tables(0).Columns.Contains("NUMDOC") Then Me.Lignes(i).RequisitionNumber = CStr(ConvertDBNull(dsLigne.Tables(0).Rows(i).Item("NUMDOC"), ""))
                If dsLigne.Tables(0).Columns.Contains("TYPEINTERCHANGE") Then Me.Lignes(i).TypeInterchange = CStr(ConvertDBNull(dsLigne.Tables(0).Rows(i).Item("TYPEINTERCHANGE"), ""))

                ' The connection is attached before the per-line loaders run. getCaracteristiques
                ' gets True here, unlike in the interchange loaders.
                Me.Lignes(i).setAccesBD(dbAccess)
                Me.Lignes(i).getCommentaires()
                Me.Lignes(i).getUOM()
                Me.Lignes(i).getCaracteristiques(True)
                Me.Lignes(i).getFrais()
                Me.Lignes(i).getCertifications()
            Next
        End If
        dsLigne = Nothing
    End Sub

    ''' <summary>
    ''' Creates a new quotation. The type ID for the 'ACH' label is looked up, the header is saved,
    ''' then the lines are saved. New lines are saved with Me.IDDevis, so the header has to go
    ''' first. The value returned is whatever IDDevis holds after both steps.
    ''' </summary>
    Public Function save(ByVal IDUser As Integer) As Integer
        Dim idTypeAchat As Integer
        idTypeAchat = CInt(dbAccess.executeRequeteSelectUnique("SELECT IDTYPECMD FROM TYPECMD WHERE LIBELLE = 'ACH'", -1))
        saveGeneralInfos(IDUser, idTypeAchat)
        EnregistreLignes(IDUser)
        Return Me.IDDevis
    End Function

    ''' <summary>
    ''' Same sequence as save, without the type lookup: the header is updated first, then each line
    ''' chooses delete, update or insert in EnregistreLignes.
    ''' </summary>
    Public Sub modify(ByVal IDUser As Integer)
        Me.modifyGeneralInfos(IDUser)
        Me.EnregistreLignes(IDUser)
    End Sub

    ''' <summary>
    ''' Returns Nothing when deletion went ahead, or a non-empty list of message keys when it was
    ''' refused. It never returns an empty list, so callers can test for Nothing. Deletion is
    ''' refused as soon as any line has been linked to a requisition line.
    ''' </summary>
    Public Function del() As ArrayList
        Dim tabMessage As New ArrayList
        'Verification des quotations déjà utilisées -> ne pas effacer.
        tabMessage = DejaUtilise()
        If tabMessage.Count > 0 Then
            Return tabMessage
        Else
            Call delGeneralInfos()
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Persistence rule for each line. IDPN 0 means the line was cleared, so it is deleted. A
    ''' non-zero IDLigne means the line already exists, so it is updated. Otherwise it is inserted
    ''' under the quotation's IDDevis. When Lignes is Nothing no line work happens. The connection
    ''' is attached to every line first, so each operation runs on this quotation's connection.
    ''' </summary>
    Private Sub EnregistreLignes(ByVal IDUser As Integer)
        Dim i As Integer
        If Not Lignes Is Nothing Then
            For i = 0 To Lignes.GetUpperBound(0)
                Lignes(i).setAccesBD(dbAccess)

                If Lignes(i).IDPN = 0 Then
                    Lignes(i).del()
                Else
                    If Lignes(i).IDLigne <> 0 Then
                        Lignes(i).modify(IDUser)
                    Else
                        Lignes(i).save(Me.IDDevis, IDUser)
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Converts this quotation into a new requisition. Header and lines are reloaded, and optional
    ''' contacts plus delivery ('L') and invoicing ('F') addresses are loaded. The header fields are
    ''' copied onto a CRequisition stamped with the current time and the in-progress status. The
    ''' number comes from the site's default requisition format; copyLineToReq supplies the lines
    ''' and updates this quotation's status. After SaveNew and SaveNewInterSite, each new line ID is
    ''' written back, and the SaveNew result is returned.
    ''' </summary>
    Public Function ToRequisition(ByVal IDUser As Integer, ByVal CopyContact As Boolean, ByVal CopyDelivery As Boolean, ByVal CopyInvoicing As Boolean, ByVal CopyComment As Boolean, ByVal CopyLineComment As Boolean) As CRequisition.SErreur
        Dim t As Integer
        ' TickCount is captured once, so each Debug.WriteLine reports the milliseconds elapsed
        ' since the start. For example, 1200 followed by 1450 means the step between them took 250
        ' ms.
        t = Environment.TickCount
        System.Diagnostics.Debug.WriteLine("avant getgeneralinfos : " & (Environment.TickCount - t))
        ' The reload uses spread QUOTATION_PN. When stored lines exist, they replace any unsaved
        ' changes in Lignes before copying, so IDDevis must identify a saved quotation.
        getGeneralInfos("QUOTATION_PN", IDUser)
        System.Diagnostics.Debug.WriteLine("apres getgeneralinfos : " & (Environment.TickCount - t))
        If CopyContact = True Then getInfosContact("QUOTATION_CONTACT", IDUser)
        If CopyDelivery = True Then getInfosCoord("L"c)
        If CopyInvoicing = True Then getInfosCoord("F"c)
        System.Diagnostics.Debug.WriteLine("apres 3 getinfoscontact/coord/coord : " & (Environment.TickCount - t))
        Dim req As New CRequisition
        req.Client = Me.Client
        If CopyComment = True Then req.Commentaire = Commentaire
        req.Contact = Me.Contact
        ' req.Contact is the same array object as Me.Contact. Zeroing IDContact here therefore
        ' also changes the contacts held by this quotation.
        If Not req.Contact Is Nothing Then
            Dim j As Integer
            For j = 0 To req.Contact.GetUpperBound(0)
                req.Contact(j).IDContact = 0
            Next
        End If
        req.CoordFact = Me.CoordFact
        If Not req.CoordFact Is Nothing Then req.CoordFact.IDCoord = 0
        req.CoordLiv = Me.CoordLiv
        If Not req.CoordLiv Is Nothing Then req.CoordLiv.IDCoord = 0
        ' DateCmd and DateReceptionCmd receive the same instant, so both dates match exactly.
        req.DateCmd = Now
        req.DateReceptionCmd = req.DateCmd
        req.IDClient = Me.IDClient
        req.IDCriticite = Me.IDCriticite
        req.IDDelaisPaiement = Me.IDDelaisPaiement
        req.IDDevise = Me.IDDevise
        req.IDModePaiement = Me.IDModePaiement
        req.IDSite = Me.IDSite
        req.InfosStatut.IDStatut = Constantes.Statut.Requisition.EnCours
        req.IDTVA = Me.IDTVA
        ' Operateur is the user's first name and last name joined by a space. A null result falls
        ' back to 0, so the operator becomes the string "0".
        req.Operateur = CStr(ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT UTILISATEUR.PRENOM + "" "" + UTILISATEUR.NOM FROM UTILISATEUR WHERE IDUTILISATEUR = " & IDUser, -1), 0))
        ' The site's default format is the one flagged DEFAUT = 1 whose subtype label is
        ' 'BD_Requisition', or which has subtype -1 and type label 'BD_Order'. A null result gives
        ' format 0.
        req.IDFormat = CInt(ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT FORMAT.IDFORMAT FROM FORMAT LEFT JOIN SOUSTYPEDOC ON FORMAT.IDSOUSTYPEDOC = SOUSTYPEDOC.IDSOUSTYPEDOC LEFT JOIN TYPEDOC ON FORMAT.IDTYPEDOC = TYPEDOC.IDTYPEDOC WHERE IDSITE = " & req.IDSite & " AND DEFAUT = 1 AND (SOUSTYPEDOC.LIBELLE = 'BD_Requisition' OR (FORMAT.IDSOUSTYPEDOC = -1 AND TYPEDOC.LIBELLE = 'BD_Order'))", -1), 0))
        Dim docTypeReq As New CDocType
        docTypeReq.setDBAccess(dbAccess)
        ' The document number is drawn from that format before any line is copied or saved.
        req.Numero = docTypeReq.getNextDocNumber(req.IDFormat, False)
        copyLineToReq(req)
        ' copyLineToReq always copies line comments, so when they are not wanted they are cleared
        ' here on every requisition line after the copy.
        If Not CopyLineComment AndAlso Not req.Lignes Is Nothing Then
            For Each ligneSansCom As CLigneRequisition In req.Lignes
                ligneSansCom.Commentaires = Nothing
            Next
        End If

        req.setAccesBD(dbAccess)
        System.Diagnostics.Debug.WriteLine("avant req.savenew : " & (Environment.TickCount - t))

        Dim err As CRequisition.SErreur
        ' SaveNew must run before the write-back loop, because the loop reads each requisition
        ' line's m_ID after saving. That loop stores the ID in LGNDEVISCLIENT.IDLGNCMDCLIENT,
        ' which DejaUtilise counts.
        err = req.SaveNew(IDUser)

        System.Diagnostics.Debug.WriteLine("apres req.savenew : " & (Environment.TickCount - t))
        Dim errs() As CRequisition.SErreur
        ' The inter-site errors are gathered with the main error in errs, with err appended last.
        ' The method itself returns err alone.
        errs = req.SaveNewInterSite(IDUser)

        If errs Is Nothing Then
            ReDim errs(0)
            errs(0) = err
        Else
            ReDim Preserve errs(errs.GetUpperBound(0) + 1)
            errs(errs.GetUpperBound(0)) = err
        End If


        System.Diagnostics.Debug.WriteLine("apres savenewintersite : " & (Environment.TickCount - t))
        'init the quote line link with requisition
        If Not req.Lignes Is Nothing Then
            Dim i As Integer
            For i = 0 To req.Lignes.GetUpperBound(0)
                dbAccess.executeRequeteAction("UPDATE LGNDEVISCLIENT SET IDLGNCMDCLIENT = " & req.Lignes(i).m_ID & " WHERE IDLGNDEVISCLIENT = " & req.Lignes(i).IDLigneQuot, -1)
            Next
        End If
        Return err
    End Function

    ''' <summary>
    ''' Appends this quotation's ready lines to Requisition.Lignes. Ranks continue from rangDepart:
    ''' with rangDepart 3 the first copied line gets Rang 4 and the next gets 5, and with a non-zero
    ''' rangDepart each m_Item gets a "+" prefix. After the copy, alternates without a selected
    ''' child are pruned, kit parents are remapped, and the quotation status is written.
    ''' </summary>
    Public Sub copyLineToReq(ByVal Requisition As CRequisition, Optional ByVal rangDepart As Integer = 0)
        Dim nbDepots, indice As Integer
        ' rangineffet maps a quote line's Rang to its new requisition rank, and Add throws if two
        ' ready lines share a Rang. Because RangParent is resolved through this map during the
        ' same pass, a parent must come before its children. For example, quote ranks 5 and 6,
        ' with 6 a child of 5, become 1 and 2, and the child gets RangParent 1. A child whose
        ' parent was skipped or comes later gets 0.
        Dim rangineffet As New Dictionary(Of Integer, Integer)
        Dim certif As CCert
        ' These are parallel lists: position k holds a copied line's quote Rang and its
        ' requisition rank, and the pair is used to remap RangKitParent once all lines are in.
        Dim aRangsDevisQuelignesOK As New ArrayList
        Dim aRangsRequisition As New ArrayList
        ' statQuoSet turns False as soon as a top-level line (RangParent 0) is not ready; child
        ' lines that are not ready do not affect it.
        Dim statQuoSet As Boolean = True
        If Not Me.Lignes Is Nothing Then
            indice = rangDepart

            For i As Integer = 0 To Me.Lignes.GetUpperBound(0)
                ' Only lines for which IsLineReadyToBeTransformedIntoRequisition returns True are
                ' copied; the other lines only feed the status decision.
                If Me.Lignes(i).IsLineReadyToBeTransformedIntoRequisition() Then


                    indice += 1
                    aRangsDevisQuelignesOK.Add(Me.Lignes(i).Rang)
                    aRangsRequisition.Add(indice)
                    If Requisition.Lignes Is Nothing Then
                        ReDim Requisition.Lignes(0)
                    Else
                        ReDim Preserve Requisition.Lignes(Requisition.Lignes.GetUpperBound(0) + 1)
                    End If

                    Requisition.Lignes(Requisition.Lignes.GetUpperBound(0)) = New CLigneRequisition
                    rangineffet.Add(Me.Lignes(i).Rang, indice)

                    Requisition.Lignes(Requisition.Lignes.GetUpperBound(0)).CommAgent = Me.Lignes(i).CommAgent
                    Requisition.Lignes(Requisition.Lignes.GetUpperBound(0)).Condition = Me.Lignes(i).Condition
                    Requisition.Lignes(Requisition.Lignes.GetUpperBound(0)).DelaisAchat = Me.Lignes(i).DelaisAchat
                    Requisition.Lignes(Requisition.Lignes.GetUpperBound(0)).DelaisVente = Me.Lignes(i).DelaisVente
                    Requisition.Lignes(Requisition.Lignes.GetUpperBound(0)).Description = Me.Lignes(i).Description
                    Requisition.Lignes(Requisition.Lignes.GetUpperBound(0)).IDCond = Me.Lignes(i).IDCond
                    Requisition.Lignes(Requisition.Lignes.GetUpperBound(0)).IDDeviseAchat = Me.Lignes(i).IDDeviseAchat
                    Requisition.Lignes(Requisition.Lignes.GetUpperBound(0)).IDDeviseVente = Me.Lignes(i).IDDeviseVente
                    Requisition.Lignes(Requisition.Lignes.GetUpperBound(0)).IDIncoterm = Me.Lignes(i).IDIncoterm
                    Requisition.Lignes(Requisition.Lignes.GetUpperBound(0)).IDLigneQuot = Me.Lignes(i).IDLigne
                    Requisition.Lignes(Requisition.Lignes.GetUpperBound(0)).IDPN = Me.Lignes(i).IDPN
                    Requisition.Lignes(Requisition.Lignes.GetUpperBound(0)).IDTiersOrigine = Me.Lignes(i).IDTiersOrigine
                    Requisition.Lignes(Requisition.Lignes.GetUpperBound(0)).IDUOMAchat = Me.Lignes(i).IDUOMAchat
                    Requisition.Lignes(Requisition.Lignes.GetUpperBound(0)).IDUOMVente = Me.Lignes(i).IDUOMVente
                    Requisition.Lignes(Requisition.Lignes.GetUpperBound(0)).IDLigneEntreeForcee = Me.Lignes(i).IDLigneEntree
                    Requisition.Lignes(Requisition.Lignes.GetUpperBound(0)).RangKitParent = Me.Lignes(i).RangKitParent 'Gestion kit parent dans array.
                    Requisition.Lignes(Requisition.Lignes.GetUpperBound(0)).Kit = Me.Lignes(i).Kit 'Gestion kit parent dans array.
                    Requisition.Lignes(Requisition.Lignes.GetUpperBound(0)).MaxQte = Me.Lignes(i).MaxQte
                    Requisition.Lignes(Requisition.Lignes.GetUpperBound(0)).MinQte = Me.Lignes(i).MinQte
                    Requisition.Lignes(Requisition.Lignes.GetUpperBound(0)).MLVAchat = Me.Lignes(i).MLVAchat
                    Requisition.Lignes(Requisition.Lignes.GetUpperBound(0)).MOQAchat = Me.Lignes(i).MOQAchat
                    Requisition.Lignes(Requisition.Lignes.GetUpperBound(0)).MOQVente = Me.Lignes(i).MOQVente
                    Requisition.Lignes(Requisition.Lignes.GetUpperBound(0)).MOVAchat = Me.Lignes(i).MOVAchat
                    Requisition.Lignes(Requisition.Lignes.GetUpperBound(0)).Origine = Me.Lignes(i).Origine
                    Requisition.Lignes(Requisition.Lignes.GetUpperBound(0)).PN = Me.Lignes(i).PN
                    Requisition.Lignes(Requisition.Lignes.GetUpperBound(0)).PrixUnitaireAchat = Me.Lignes(i).PrixUnitaireAchat
                    Requisition.Lignes(Requisition.Lignes.GetUpperBound(0)).PrixUnitaireRemise = Me.Lignes(i).PrixUnitaireRemise
                    Requisition.Lignes(Requisition.Lignes.GetUpperBound(0)).PrixUnitaireVente = Me.Lignes(i).PrixUnitaireVente
                    Requisition.Lignes(Requisition.Lignes.GetUpperBound(0)).Qte = Me.Lignes(i).Qte
                    Requisition.Lignes(Requisition.Lignes.GetUpperBound(0)).Rang = indice
                    Requisition.Lignes(Requisition.Lignes.GetUpperBound(0)).Selection = Me.Lignes(i).Selection
                    Requisition.Lignes(Requisition.Lignes.GetUpperBound(0)).UOM = Me.Lignes(i).UOM
                    Requisition.Lignes(Requisition.Lignes.GetUpperBound(0)).Frais = Me.Lignes(i).Frais
                    ' The special-case value is converted between two enumerations by its numeric
                    ' value, so the cases of both enumerations correspond by number.
                    Requisition.Lignes(Requisition.Lignes.GetUpperBound(0)).m_CasParticulier = CType(Me.Lignes(i).m_CasParticulier, CLigneCmdClient.TypeCasParticulier)

                    If Me.Lignes(i).RangParent <> 0 Then
                        If rangineffet.ContainsKey(Me.Lignes(i).RangParent) Then
                            Requisition.Lignes(Requisition.Lignes.GetUpperBound(0)).RangParent = rangineffet(Me.Lignes(i).RangParent)
                        Else
                            Requisition.Lignes(Requisition.Lignes.GetUpperBound(0)).RangParent = 0
                        End If
                    End If

                    ' Every copied line gets a fresh certificate group. The quotation line's
                    ' vendor certificate (key -1) is added, flagged isFromOtherTable, only when
                    ' the origin third party has no depot row.
                    Requisition.Lignes(Requisition.Lignes.GetUpperBound(0)).Certif = New CCertGroupe
                    nbDepots = CInt(dbAccess.executeRequeteSelectUnique("select count(*) from depot where idtiers = " & Me.Lignes(i).IDTiersOrigine, -1))
                    If nbDepots = 0 Then
                        If Not Me.Lignes(i).Certif Is Nothing Then
                            If Me.Lignes(i).Certif.Dic.ContainsKey(-1) Then
                                certif = Me.Lignes(i).Certif.certif(-1)
                                certif.isFromOtherTable = True
                                Requisition.Lignes(Requisition.Lignes.GetUpperBound(0)).Certif.addCertifVendor(certif)
                            End If
                        End If
                    End If

                    Requisition.Lignes(Requisition.Lignes.GetUpperBound(0)).m_ExchangeRateDate = Me.Lignes(i).m_ExchangeRateDate

                    If rangDepart > 0 Then
                        Requisition.Lignes(Requisition.Lignes.GetUpperBound(0)).m_Item = "+" & Me.Lignes(i).m_Item
                    Else
                        Requisition.Lignes(Requisition.Lignes.GetUpperBound(0)).m_Item = Me.Lignes(i).m_Item
                    End If


                    'Copy de caracteristique
                    If Not Me.Lignes(i).Caracteristiques Is Nothing Then
                        ' Characteristics and comments are rebuilt as new arrays of the same
                        ' length and filled element by element. Only value and characteristic are
                        ' copied for characteristics, and only rank and value for comments.
                        ReDim Requisition.Lignes(Requisition.Lignes.GetUpperBound(0)).Caracteristiques(Me.Lignes(i).Caracteristiques.GetUpperBound(0))

                        For tt As Integer = 0 To Me.Lignes(i).Caracteristiques.GetUpperBound(0)
                            Requisition.Lignes(Requisition.Lignes.GetUpperBound(0)).Caracteristiques(tt).Valeur = Me.Lignes(i).Caracteristiques(tt).Valeur
                            Requisition.Lignes(Requisition.Lignes.GetUpperBound(0)).Caracteristiques(tt).Caracteristique = Me.Lignes(i).Caracteristiques(tt).Caracteristique
                        Next
                    End If

                    'Copy des commentaires
                    If Not Me.Lignes(i).Commentaires Is Nothing Then
                        ReDim Requisition.Lignes(Requisition.Lignes.GetUpperBound(0)).Commentaires(Me.Lignes(i).Commentaires.GetUpperBound(0))
                        For j As Integer = 0 To Requisition.Lignes(Requisition.Lignes.GetUpperBound(0)).Commentaires.GetUpperBound(0)
                            Requisition.Lignes(Requisition.Lignes.GetUpperBound(0)).Commentaires(j).Rang = Me.Lignes(i).Commentaires(j).Rang
                            Requisition.Lignes(Requisition.Lignes.GetUpperBound(0)).Commentaires(j).Valeur = Me.Lignes(i).Commentaires(j).valeur
                        Next
                    End If
                Else
                    If Me.Lignes(i).RangParent = 0 Then statQuoSet = False
                End If
            Next
        End If

        ' Pruning works on a List so that removals do not disturb the array still being scanned.
        ' An ALTERNATE line survives only if some selected line names it as RangParent. Otherwise
        ' every line ranked above it moves down by one, lowering a positive RangParent too, and
        ' the line is queued for removal. For example, ranks 1, 2 and 3, where 2 is such an
        ' alternate, end as 1 and 2.
        Dim lstRequi As List(Of CLigneRequisition) = If(Requisition.Lignes Is Nothing, New List(Of CLigneRequisition), Requisition.Lignes.ToList)
        Dim lstLigneToRemove As New List(Of CLigneRequisition)
        For i As Integer = 0 To lstRequi.Count - 1
            Dim ligneReq As CLigneRequisition = Requisition.Lignes(i)
            If ligneReq.m_CasParticulier = CLigneCmdClient.TypeCasParticulier.ALTERNATE Then
                ' The selected-child test scans the whole array, including lines appended by
                ' earlier calls.
                Dim retour As Boolean = (From row As CLigneRequisition In Requisition.Lignes Where row.RangParent = ligneReq.Rang AndAlso row.Selection Select row).ToList.Count > 0
                If retour = False Then

                    For j As Integer = 0 To Requisition.Lignes.ToList.Count - 1

                        If Requisition.Lignes(j).Rang > ligneReq.Rang Then
                            Requisition.Lignes(j).Rang -= 1
                            If Requisition.Lignes(j).RangParent > 0 Then
                                Requisition.Lignes(j).RangParent -= 1
                            End If
                        End If
                    Next
                    lstLigneToRemove.Add(lstRequi(i))
                End If

            End If
        Next

        ' Removal is deferred until the scan ends, so indexes into Requisition.Lignes stay aligned
        ' with lstRequi throughout the loop.
        For Each row As CLigneRequisition In lstLigneToRemove
            lstRequi.Remove(row)
        Next
        If Not Requisition.Lignes Is Nothing Then
            ' Only the lines appended by this call are remapped. They are the last
            ' aRangsDevisQuelignesOK.Count entries of Requisition.Lignes, which still holds the
            ' dropped alternates at this point. Each RangKitParent is a quote Rang and is replaced
            ' by the rank stored at the same position in aRangsRequisition. A component whose kit parent
            ' was not copied is copied with no kit parent.
            For J As Integer = (Requisition.Lignes.Length - aRangsDevisQuelignesOK.Count) To Requisition.Lignes.GetUpperBound(0)
                If Requisition.Lignes(J).RangKitParent <> 0 Then
                    If aRangsDevisQuelignesOK.Contains(Requisition.Lignes(J).RangKitParent) Then
                        Requisition.Lignes(J).RangKitParent = CInt(aRangsRequisition.Item(aRangsDevisQuelignesOK.IndexOf(Requisition.Lignes(J).RangKitParent)))
                    Else
                        Requisition.Lignes(J).RangKitParent = 0
                    End If
                End If
            Next
        End If
        ' The pruned list replaces the array only when the array existed, so a call that copies
        ' nothing leaves Requisition.Lignes as Nothing.
        If Not Requisition.Lignes Is Nothing Then Requisition.Lignes = lstRequi.ToArray


        ' The status is written directly on DEVISCLIENT for Me.IDDevis before the requisition is
        ' saved. It is 6 when every top-level line was copied and 5 when at least one was not.
        If statQuoSet = True Then
            dbAccess.executeRequeteAction("UPDATE DEVISCLIENT SET IDSTATUT = " & 6 & " WHERE IDDEVISCLIENT = " & Me.IDDevis, -1)
        Else
            dbAccess.executeRequeteAction("UPDATE DEVISCLIENT SET IDSTATUT = " & 5 & " WHERE IDDEVISCLIENT = " & Me.IDDevis, -1)
        End If
    End Sub


    ''' <summary>
    ''' Merges several quotations into one requisition. At least one ID is expected, because
    ''' Quotations(0) is read. Each quotation is loaded with its lines and optional contacts. The
    ''' addresses and the client, currency, payment, site and tax fields come from the first
    ''' quotation only. Header comments and contacts are concatenated in quotation order. Lines are
    ''' copied per quotation and statuses are updated, then one SaveNew runs and the new line IDs
    ''' are written back.
    ''' </summary>
    Public Function ToRequisition(ByVal IDQuotation() As Integer, ByVal IDUser As Integer, ByVal CopyContact As Boolean, ByVal CopyDelivery As Boolean, ByVal CopyInvoicing As Boolean, ByVal CopyComment As Boolean, ByVal CopyLineComment As Boolean) As CRequisition.SErreur
        Dim i, j As Integer
        Dim Quotations(IDQuotation.GetUpperBound(0)) As CQuotation
        For i = 0 To Quotations.GetUpperBound(0)
            Quotations(i) = New CQuotation
            Quotations(i).IDDevis = IDQuotation(i)
            Quotations(i).setAccesBD(dbAccess)
            Quotations(i).getGeneralInfos("QUOTATION_PN", IDUser)
            If CopyContact = True Then Quotations(i).getInfosContact("QUOTATION_CONTACT", IDUser)
        Next
        ' The delivery and invoicing addresses are loaded only for the first quotation, and the
        ' header fields below are likewise taken from Quotations(0).
        If CopyDelivery = True Then Quotations(0).getInfosCoord("L"c)
        If CopyInvoicing = True Then Quotations(0).getInfosCoord("F"c)
        Dim req As New CRequisition
        req.Client = Quotations(0).Client
        req.DateCmd = Now
        req.DateReceptionCmd = req.DateCmd
        req.IDClient = Quotations(0).IDClient
        req.IDCriticite = Quotations(0).IDCriticite
        req.IDDelaisPaiement = Quotations(0).IDDelaisPaiement
        req.IDDevise = Quotations(0).IDDevise
        req.IDModePaiement = Quotations(0).IDModePaiement
        req.IDSite = Quotations(0).IDSite
        req.InfosStatut.IDStatut = Constantes.Statut.Requisition.EnCours
        req.IDTVA = Quotations(0).IDTVA
        req.Operateur = CStr(ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT UTILISATEUR.PRENOM + "" "" + UTILISATEUR.NOM FROM UTILISATEUR WHERE IDUTILISATEUR = " & IDUser, -1), 0))
        req.CoordFact = Quotations(0).CoordFact
        If Not req.CoordFact Is Nothing Then req.CoordFact.IDCoord = 0
        req.CoordLiv = Quotations(0).CoordLiv
        If Not req.CoordLiv Is Nothing Then req.CoordLiv.IDCoord = 0
        For j = 0 To Quotations.GetUpperBound(0)
            If CopyComment = True Then
                ' Successive comments are separated by a new line. For example, comments "A", ""
                ' and "B" give "A", an empty line, then "B".
                If req.Commentaire <> "" Then req.Commentaire &= vbNewLine
                req.Commentaire &= Quotations(j).Commentaire
            End If
            If Not Quotations(j).Contact Is Nothing Then
                ' Contact arrays are appended. debutContact is the current length, so with 2
                ' contacts present and 3 new ones the array grows to 5 and CopyTo writes at
                ' indexes 2 to 4.
                Dim debutContact As Integer = If(req.Contact Is Nothing, 0, req.Contact.Length)
                ReDim Preserve req.Contact(debutContact + Quotations(j).Contact.Length - 1)
                Quotations(j).Contact.CopyTo(req.Contact, debutContact)
            End If
        Next
        If Not req.Contact Is Nothing Then
            For j = 0 To req.Contact.GetUpperBound(0)
                req.Contact(j).IDContact = 0
            Next
        End If
        req.IDFormat = CInt(ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT FORMAT.IDFORMAT FROM FORMAT LEFT JOIN SOUSTYPEDOC ON FORMAT.IDSOUSTYPEDOC = SOUSTYPEDOC.IDSOUSTYPEDOC LEFT JOIN TYPEDOC ON FORMAT.IDTYPEDOC = TYPEDOC.IDTYPEDOC WHERE IDSITE = " & req.IDSite & " AND DEFAUT = 1 AND (SOUSTYPEDOC.LIBELLE = 'BD_Requisition' OR (FORMAT.IDSOUSTYPEDOC = -1 AND TYPEDOC.LIBELLE = 'BD_Order'))", -1), 0))
        ' The number is composed from the format's counter parts in RANG order. Free-text parts
        ' are appended as stored, and numeric counters are zero-padded to NBDIGIT digits. For
        ' example, a part "RQ-" and counter 42 with NBDIGIT 5 give "RQ-00042"; with NBDIGIT 0 the
        ' counter prints as "42". Parts with any other label contribute nothing.
        Dim ds As DataSet = dbAccess.executeRequeteSelect("SELECT TYPECOMPTEUR.LIBELLE, FORMATTYPECOMPTEUR.VALEUR, FORMATTYPECOMPTEUR.NBDIGIT FROM FORMATTYPECOMPTEUR INNER JOIN TYPECOMPTEUR ON TYPECOMPTEUR.IDTYPECOMPTEUR = FORMATTYPECOMPTEUR.IDTYPECOMPTEUR WHERE FORMATTYPECOMPTEUR.IDFORMAT = " & req.IDFormat & " ORDER BY FORMATTYPECOMPTEUR.RANG ASC", -1)
        Dim requisitionNumber As New System.Text.StringBuilder

        For i = 0 To ds.Tables(0).Rows.Count - 1
            Select Case ds.Tables(0).Rows(i).Item("LIBELLE")
                Case "BD_FreeText"
                    requisitionNumber.Append(ds.Tables(0).Rows(i).Item("VALEUR"))
                Case "BD_NumericCounter"
                    requisitionNumber.Append(Format(CInt(ds.Tables(0).Rows(i).Item("VALEUR")), New String("0"c, CInt(ds.Tables(0).Rows(i).Item("NBDIGIT")))))
            End Select
        Next
        req.Numero = requisitionNumber.ToString

        For i = 0 To Quotations.GetUpperBound(0)
            'init the index, we will store it in collection and we will use it to set parent
            Dim aRangsDevisQuelignesOK As New ArrayList
            Dim aRangsRequisition As New ArrayList
            Dim statQuoSet As Boolean = True
            If Not Quotations(i).Lignes Is Nothing Then
                ' indice restarts at 0 for each quotation, so each quotation's lines are numbered
                ' from 1 and ranks repeat across quotations in the merged requisition.
                Dim indice As Integer = 0
                For j = 0 To Quotations(i).Lignes.GetUpperBound(0)

                    If Quotations(i).Lignes(j).IsLineReadyToBeTransformedIntoRequisition() Then


                        indice += 1
                        aRangsDevisQuelignesOK.Add(Quotations(i).Lignes(j).Rang)
                        aRangsRequisition.Add(indice)
                        If req.Lignes Is Nothing Then
                            ReDim req.Lignes(0)
                        Else
                            ReDim Preserve req.Lignes(req.Lignes.GetUpperBound(0) + 1)
                        End If
                        req.Lignes(req.Lignes.GetUpperBound(0)) = New CLigneRequisition
                        req.Lignes(req.Lignes.GetUpperBound(0)).CommAgent = Quotations(i).Lignes(j).CommAgent
                        req.Lignes(req.Lignes.GetUpperBound(0)).Condition = Quotations(i).Lignes(j).Condition
                        req.Lignes(req.Lignes.GetUpperBound(0)).DelaisAchat = Quotations(i).Lignes(j).DelaisAchat
                        req.Lignes(req.Lignes.GetUpperBound(0)).DelaisVente = Quotations(i).Lignes(j).DelaisVente
                        req.Lignes(req.Lignes.GetUpperBound(0)).Description = Quotations(i).Lignes(j).Description
                        req.Lignes(req.Lignes.GetUpperBound(0)).IDCond = Quotations(i).Lignes(j).IDCond
                        req.Lignes(req.Lignes.GetUpperBound(0)).IDDeviseAchat = Quotations(i).Lignes(j).IDDeviseAchat
                        req.Lignes(req.Lignes.GetUpperBound(0)).IDDeviseVente = Quotations(i).Lignes(j).IDDeviseVente
                        req.Lignes(req.Lignes.GetUpperBound(0)).IDIncoterm = Quotations(i).Lignes(j).IDIncoterm
                        req.Lignes(req.Lignes.GetUpperBound(0)).IDLigneQuot = Quotations(i).Lignes(j).IDLigne
                        req.Lignes(req.Lignes.GetUpperBound(0)).IDPN = Quotations(i).Lignes(j).IDPN
                        req.Lignes(req.Lignes.GetUpperBound(0)).IDTiersOrigine = Quotations(i).Lignes(j).IDTiersOrigine
                        req.Lignes(req.Lignes.GetUpperBound(0)).IDUOMAchat = Quotations(i).Lignes(j).IDUOMAchat
                        req.Lignes(req.Lignes.GetUpperBound(0)).IDUOMVente = Quotations(i).Lignes(j).IDUOMVente
                        req.Lignes(req.Lignes.GetUpperBound(0)).IDLigneEntreeForcee = Quotations(i).Lignes(j).IDLigneEntree

                        req.Lignes(req.Lignes.GetUpperBound(0)).RangKitParent = Quotations(i).Lignes(j).RangKitParent 'Gestion kit parent dans array.
                        req.Lignes(req.Lignes.GetUpperBound(0)).Kit = Quotations(i).Lignes(j).Kit 'Gestion kit parent dans array.

                        req.Lignes(req.Lignes.GetUpperBound(0)).MaxQte = Quotations(i).Lignes(j).MaxQte
                        req.Lignes(req.Lignes.GetUpperBound(0)).MinQte = Quotations(i).Lignes(j).MinQte
                        req.Lignes(req.Lignes.GetUpperBound(0)).MLVAchat = Quotations(i).Lignes(j).MLVAchat
                        req.Lignes(req.Lignes.GetUpperBound(0)).MOQAchat = Quotations(i).Lignes(j).MOQAchat
                        req.Lignes(req.Lignes.GetUpperBound(0)).MOQVente = Quotations(i).Lignes(j).MOQVente
                        req.Lignes(req.Lignes.GetUpperBound(0)).MOVAchat = Quotations(i).Lignes(j).MOVAchat
                        req.Lignes(req.Lignes.GetUpperBound(0)).Origine = Quotations(i).Lignes(j).Origine
                        req.Lignes(req.Lignes.GetUpperBound(0)).PN = Quotations(i).Lignes(j).PN
                        req.Lignes(req.Lignes.GetUpperBound(0)).PrixUnitaireAchat = Quotations(i).Lignes(j).PrixUnitaireAchat
                        req.Lignes(req.Lignes.GetUpperBound(0)).PrixUnitaireRemise = Quotations(i).Lignes(j).PrixUnitaireRemise
                        req.Lignes(req.Lignes.GetUpperBound(0)).PrixUnitaireVente = Quotations(i).Lignes(j).PrixUnitaireVente
                        req.Lignes(req.Lignes.GetUpperBound(0)).Qte = Quotations(i).Lignes(j).Qte
                        req.Lignes(req.Lignes.GetUpperBound(0)).Rang = indice
                        req.Lignes(req.Lignes.GetUpperBound(0)).Selection = Quotations(i).Lignes(j).Selection
                        req.Lignes(req.Lignes.GetUpperBound(0)).UOM = Quotations(i).Lignes(j).UOM
                        req.Lignes(req.Lignes.GetUpperBound(0)).Frais = Quotations(i).Lignes(j).Frais
                        ' A certificate group is created only when the vendor certificate is
                        ' carried over, which needs no depot row for the origin third party and a
                        ' key -1 entry. Otherwise Certif stays as the new CLigneRequisition holds
                        ' it.
                        Dim nbDepots As Integer = CInt(dbAccess.executeRequeteSelectUnique("select count(*) from depot where idtiers = " & Quotations(i).Lignes(j).IDTiersOrigine, -1))
                        If nbDepots = 0 Then
                            If Not Quotations(i).Lignes(j).Certif Is Nothing Then
                                If Quotations(i).Lignes(j).Certif.Dic.ContainsKey(-1) Then
                                    req.Lignes(req.Lignes.GetUpperBound(0)).Certif = New CCertGroupe
                                    Dim certif As CCert
                                    certif = Quotations(i).Lignes(j).Certif.certif(-1)
                                    certif.isFromOtherTable = True

                                    req.Lignes(req.Lignes.GetUpperBound(0)).Certif.addCertifVendor(certif)
                                End If
                            End If
                        End If
                        req.Lignes(req.Lignes.GetUpperBound(0)).m_ExchangeRateDate = Quotations(i).Lignes(j).m_ExchangeRateDate
                        req.Lignes(req.Lignes.GetUpperBound(0)).m_Item = Quotations(i).Lignes(j).m_Item
                        If Not Quotations(i).Lignes(j).Caracteristiques Is Nothing Then
                            ReDim req.Lignes(req.Lignes.GetUpperBound(0)).Caracteristiques(Quotations(i).Lignes(j).Caracteristiques.GetUpperBound(0))
                            For t As Integer = 0 To Quotations(i).Lignes(j).Caracteristiques.GetUpperBound(0)
                                req.Lignes(req.Lignes.GetUpperBound(0)).Caracteristiques(t).Valeur = Quotations(i).Lignes(j).Caracteristiques(t).Valeur
                                req.Lignes(req.Lignes.GetUpperBound(0)).Caracteristiques(t).Caracteristique = Quotations(i).Lignes(j).Caracteristiques(t).Caracteristique
                            Next
                        End If

                        ' Line comments are copied only when requested, so nothing has to be
                        ' cleared after the copy.
                        If CopyLineComment Then
                            If Not Quotations(i).Lignes(j).Commentaires Is Nothing Then
                                ReDim req.Lignes(req.Lignes.GetUpperBound(0)).Commentaires(Quotations(i).Lignes(j).Commentaires.GetUpperBound(0))
                                For k As Integer = 0 To req.Lignes(req.Lignes.GetUpperBound(0)).Commentaires.GetUpperBound(0)
                                    req.Lignes(req.Lignes.GetUpperBound(0)).Commentaires(k).Rang = Quotations(i).Lignes(j).Commentaires(k).Rang
                                    req.Lignes(req.Lignes.GetUpperBound(0)).Commentaires(k).Valeur = Quotations(i).Lignes(j).Commentaires(k).valeur
                                Next
                            End If
                        End If

                    Else
                        If Quotations(i).Lignes(j).RangParent = 0 Then statQuoSet = False
                    End If


                Next
            End If

            'Gestion rang kit parent, suite à l'enlèvement des lignes
            Dim indiceListe As Integer
            If Not req.Lignes Is Nothing Then
                ' The lists are recreated for each quotation, so this remap touches only the block
                ' appended for the current quotation, which is the last
                ' aRangsDevisQuelignesOK.Count entries. For example, with 4 lines already present
                ' and 3 appended, indexes 4 to 6 are remapped.
                For indiceListe = (req.Lignes.Length - aRangsDevisQuelignesOK.Count) To req.Lignes.GetUpperBound(0)

                    If req.Lignes(indiceListe).RangKitParent <> 0 Then
                        If aRangsDevisQuelignesOK.Contains(req.Lignes(indiceListe).RangKitParent) Then
                            req.Lignes(indiceListe).RangKitParent = CInt(aRangsRequisition.Item(aRangsDevisQuelignesOK.IndexOf(req.Lignes(indiceListe).RangKitParent)))
                        Else
                            req.Lignes(indiceListe).RangKitParent = 0
                        End If
                    End If
                Next
            End If
            ' The status is written for each quotation with the same 6 or 5 rule as copyLineToReq,
            ' before the requisition is saved.
            If statQuoSet = True Then
                dbAccess.executeRequeteAction("UPDATE DEVISCLIENT SET IDSTATUT = " & 6 & " WHERE IDDEVISCLIENT = " & Quotations(i).IDDevis, -1)
            Else
                dbAccess.executeRequeteAction("UPDATE DEVISCLIENT SET IDSTATUT = " & 5 & " WHERE IDDEVISCLIENT = " & Quotations(i).IDDevis, -1)
            End If
        Next
        req.setAccesBD(dbAccess)
        ' Only SaveNew runs for the merged requisition, and its SErreur is returned unchanged
        ' after the line IDs are written back.
        Dim err As CRequisition.SErreur = req.SaveNew(IDUser)

        'init the quote line link with requisition
        If Not req.Lignes Is Nothing Then
            For i = 0 To req.Lignes.GetUpperBound(0)
                dbAccess.executeRequeteAction("UPDATE LGNDEVISCLIENT SET IDLGNCMDCLIENT = " & req.Lignes(i).m_ID & " WHERE IDLGNDEVISCLIENT = " & req.Lignes(i).IDLigneQuot, -1)
            Next
        End If
        Return err
    End Function

    ''' <summary>
    ''' Builds the print DataSet for the quotations in IDQuotation. It holds one row per selected
    ''' line with header, client, contact, currency and site columns, plus comment, characteristic,
    ''' optional kit and site-info tables. REVISION -1 asks for each quotation's highest sent
    ''' version; any other value is printed as given. LignesPN holds per-line print options indexed
    ''' like the rows of the line query, so it must follow NUMDOC then RANG order. With LignesPN
    ''' Nothing, no characteristic is printed.
    ''' </summary>
    Public Function getPrintInfos(ByVal IDQuotation() As Integer, ByVal REVISION As Integer, ByVal LignesPN() As CDevisClient.InfoslignePN) As DataSet
        'Info à afficher
        Dim i As Integer
        Dim sol As DataSet
        Dim DTs_LigneQ As DataTable
        Dim DTs_Site As DTS_Infossite_Print
        Dim Dts_caract As DataTable
        Dim DT_Kit As DataTable = Nothing
        Dim DT_Site As DataTable = Nothing
        Dim DT_Copy As DataTable
        Dim DT_Commentaire As DataTable
        Dim DT_CaractListe As DataTable
        Dim numRevision As Integer

        Dim idPN As Integer
        Dim commande As New StringBuilder
        Dim toolTexte As New CTools
        Dim toolTaux As New RSRate
        sol = New DataSet("DataSetQuotation")
        toolTexte.setAccesBD(dbAccess)

        ' monstring becomes a SQL IN list. IDs {12, 15} give "(12,15)" and {7} gives "(7)". At
        ' least one ID is expected, because the last element is read after the loop.
        Dim monstring As New System.Text.StringBuilder
        monstring.Append("(")

        For indst As Integer = 0 To IDQuotation.GetUpperBound(0) - 1
            monstring.Append(IDQuotation(indst)).Append(",")
        Next

        monstring.Append(IDQuotation(IDQuotation.GetUpperBound(0))).Append(")")

        'recuperation des caracteristiques
        commande.Append("SELECT ")
        ' Selects free-text characteristics (CARACT.LISTE = 0) with a non-empty value. Each row is
        ' kept only if CritereImpression finds its line with characteristic printing enabled, and
        ' every row is dropped when LignesPN is Nothing. AcceptChanges commits the deletions
        ' before certification and other rows are appended to the same table.
        commande.Append("CARACTLGNDEVISCLIENT.IDLGNDEVISCLIENT, CARACT.LIBELLE, CARACTLGNDEVISCLIENT.VALEUR ")
        commande.Append("FROM ")
        commande.Append("CARACTLGNDEVISCLIENT ")
        commande.Append("LEFT OUTER JOIN LGNDEVISCLIENT ON CARACTLGNDEVISCLIENT.IDLGNDEVISCLIENT = LGNDEVISCLIENT.IDLGNDEVISCLIENT ")
        commande.Append("LEFT OUTER JOIN CARACT ON CARACTLGNDEVISCLIENT.IDCARACT = CARACT.IDCARACT ")
        commande.Append("WHERE CARACT.LISTE = 0 AND LGNDEVISCLIENT.IDDEVISCLIENT IN " & monstring.ToString & " AND CARACTLGNDEVISCLIENT.VALEUR <> '' ")
        commande.Append("ORDER BY CARACT.LIBELLE")
        Dts_caract = dbAccess.executeRequeteSelect(commande.ToString, -1).Tables(0).Copy
        For Each row As DataRow In Dts_caract.Rows
            If LignesPN Is Nothing Then
                row.Delete()
            Else
                If CritereImpression(row, LignesPN) = False Then
                    row.Delete()
                End If
            End If

        Next
        Dts_caract.AcceptChanges()

        'Recupration de infos LignesDevis
        commande.Remove(0, Len(commande.ToString))
        commande.Append("SELECT ")
        commande.Append("DEVISCLIENT.IDDEVISCLIENT, DEVISCLIENT.IDDEVISE, DEVISCLIENT.OPERATEUR, DEVISCLIENT.MAILOPERATEUR, DEVISCLIENT.REFCLIENT, DEVISCLIENT.DATEDEVIS, DEVISCLIENT.NUMDOC, ")
        commande.Append("TIERS.CODE, TIERS.NOM, ")
        commande.Append("DELAISPAIEMENT.LIBELLE AS DELAISPAIEMENT, MODEPAIEMENT.LIBELLE AS MODEPAIEMENT, ")
        commande.Append("COND.LIBELLE AS COND, COND.IDCOND, ")
        commande.Append("isnull(DESCRIPTION.LIBELLE,'') AS DESCRIPTION, ")
        commande.Append("INCOTERM.SIGLE AS INCOTERM, ")
        commande.Append("LGNDEVISCLIENT.IDCASPARTDEVISCLIENT AS IDCASPARTICULIER, ")
        ' ALT is 1 when IDREFPARENT is set and 0 when it is empty, and later gates the
        ' alternate-type lookup. COPY, REVISION, NOMSITE, the address and site fields, and PREMIER
        ' are selected as placeholders and filled row by row below. CUMUL stays 0.
        commande.Append("CASE LGNDEVISCLIENT.IDREFPARENT WHEN '' THEN 0 ELSE 1 END AS ALT,")
        commande.Append("CASE DEVISCLIENT.IDTVA WHEN 0 THEN '0' ELSE '1' END AS TVA, LGNDEVISCLIENT.IDREFPARENT AS IDREFPARENT, LGNDEVISCLIENT.IDLGNDEVISCLIENT, LGNDEVISCLIENT.ITEM as ITEM, LGNDEVISCLIENT.QTE, LGNDEVISCLIENT.DELAIS, LGNDEVISCLIENT.SELECTION, LGNDEVISCLIENT.PRIXUNITV, LGNDEVISCLIENT.PRIXREMISE, DEVISE.LIBELLE AS LIBELLEDEVISE, LGNDEVISCLIENT.IDDEVISEV, ")
        commande.Append("'' AS REVISION, ")
        commande.Append("isnull(REF.PN,LGNDEVISCLIENT.UNKNOWN_PN) AS PN, ")
        commande.Append("CONTACTDEVISCLIENT.PRENOM AS PRENOMCLIENT, ")
        commande.Append("CONTACTDEVISCLIENT.PRENOM + ' ' + CONTACTDEVISCLIENT.NOM AS ATTENTION, DEPARTEMENT.LIBELLE AS DEPARTEMENT, CONTACTDEVISCLIENT.MAIL, CONTACTDEVISCLIENT.FAX, CONTACTDEVISCLIENT.TEL, ' ' AS COPY,")
        ' Converted amounts go through dbo.CONVERSIONDEVISE2 from the line's sale currency at its
        ' exchange-rate date. The target is the client's currency when the client has one,
        ' otherwise the quotation currency. TOTALDEVISEQUOTATION always targets the quotation
        ' currency. The discounted total is PRIXREMISE times QTE.
        commande.Append("dbo.CONVERSIONDEVISE2(PRIXUNITV,IDDEVISEV, CASE WHEN ISNULL(TIERS.IDDEVISE,0)>0 then TIERS.IDDEVISE else DEVISCLIENT.IDDEVISE end,EXCHANGERATEDATE,1,TIERS.IDTIERS) AS PRIXUNITVDEVISECONVERTIE,")
        commande.Append("dbo.CONVERSIONDEVISE2(PRIXREMISE*QTE,IDDEVISEV,CASE WHEN ISNULL(TIERS.IDDEVISE,0)>0 then TIERS.IDDEVISE else DEVISCLIENT.IDDEVISE end,EXCHANGERATEDATE,1,TIERS.IDTIERS) AS TOTALDEVISECONVERTIE,")
        commande.Append("dbo.CONVERSIONDEVISE2(PRIXUNITV*QTE,IDDEVISEV,DEVISCLIENT.IDDEVISE,EXCHANGERATEDATE,1,TIERS.IDTIERS) AS TOTALDEVISEQUOTATION,")
        commande.Append("0 AS CUMUL,")
        commande.Append("DEVISEQUOTATION.LIBELLE AS LIBELLETOTALDEVISE,")
        commande.Append("' ' AS NOMSITE,'' AS ADRESSE1, '' AS ADRESSE2, '' AS ADRESSE3, '' AS VILLE, ' ' AS ADRESSESITE, ' ' AS TELSITE, ' ' AS FAXSITE, ' ' AS MAILSITE, ' ' AS WEBSITE, ' ' AS DEVISESITE, ' ' AS MOV, ' ' AS MLV, ' ' AS CHARGEAOG, CAST(0 AS int) AS PREMIER, ")
        commande.Append("case when DEVISCLIENT.IDOPSTATUT>0 then UTILISATEUR.PRENOM+' '+UTILISATEUR.NOM else DEVISCLIENT.OPERATEUR end as VALIDATEUR ,")
        commande.Append("case when DEVISCLIENT.IDOPSTATUT>0 then UTILISATEUR.MAIL else DEVISCLIENT.MAILOPERATEUR end as MAILVALIDATEUR ,")
        commande.Append("DEVISE_1.LIBELLE AS DEVISECLIENT, ")
        commande.Append("CRITICITE.LIBELLEIMP AS CRITICITE, ")
        commande.Append("REF.IDREF, ")
        commande.Append("REF.DANGEREUX, ")
        commande.Append("LGNDEVISCLIENT.MOQ, ")
        commande.Append("UOM.LIBELLE AS LIBELLEUOM, ")
        commande.Append("TIERS.IDDEVISE AS IDDEVISECLIENT, ")
        commande.Append("TVA.LIBELLE AS LIBELLETVA, ")
        commande.Append("DEVISCLIENT.IDSITE, ")
        commande.Append("CASE (SELECT TYPETIERS.LIBELLE  FROM TYPETIERS INNER JOIN TIERSTYPETIERS ON TYPETIERS.IDTYPETIERS = TIERSTYPETIERS.IDTYPETIERS ")
        ' ENSTOCK is 'STOCK' when the line's supplier has the third-party type labelled 'D', and
        ' 'CMD' otherwise.
        commande.Append("WHERE TIERSTYPETIERS.IDTIERS = LGNDEVISCLIENT.IDFOUR AND TYPETIERS.LIBELLE = 'D') WHEN 'D' THEN 'STOCK' ELSE 'CMD' END AS ENSTOCK, ")
        commande.Append("LGNDEVISCLIENT.EXCHANGERATEDATE, ")
        commande.Append("DEVISCLIENT.EXPIRYDATE ")
        commande.Append("FROM LGNDEVISCLIENT ")
        commande.Append("RIGHT JOIN DEVISCLIENT ON DEVISCLIENT.IDDEVISCLIENT = LGNDEVISCLIENT.IDDEVISCLIENT ")
        commande.Append("LEFT JOIN TIERS ON TIERS.IDTIERS = DEVISCLIENT.IDCLIENT ")
        commande.Append("LEFT JOIN DEVISE DEVISE_1 ON DEVISE_1.IDDEVISE = CASE WHEN ISNULL(TIERS.IDDEVISE,0)>0 THEN TIERS.IDDEVISE ELSE DEVISCLIENT.IDDEVISE END ")
        commande.Append("LEFT JOIN DELAISPAIEMENT ON DELAISPAIEMENT.IDDELAISPAIEMENT = DEVISCLIENT.IDDELAISPAIEMENT ")
        commande.Append("LEFT JOIN MODEPAIEMENT ON MODEPAIEMENT.IDMODEPAIEMENT = DEVISCLIENT.IDMODEPAIEMENT ")
        commande.Append("LEFT JOIN TVA ON TVA.IDTVA = DEVISCLIENT.IDTVA ")
        commande.Append("LEFT JOIN CONTACTDEVISCLIENT ON CONTACTDEVISCLIENT.IDDEVISCLIENT = DEVISCLIENT.IDDEVISCLIENT AND CONTACTDEVISCLIENT.DEFAUT = 1 ")
        commande.Append("LEFT JOIN DEPARTEMENT ON DEPARTEMENT.IDDEPARTEMENT = CONTACTDEVISCLIENT.IDDEPARTEMENT ")
        commande.Append("LEFT JOIN CRITICITE ON CRITICITE.IDCRITICITE = DEVISCLIENT.IDCRITICITE ")
        commande.Append("LEFT JOIN COND ON COND.IDCOND = LGNDEVISCLIENT.IDCOND ")
        commande.Append("LEFT JOIN UOM ON UOM.IDUOM = LGNDEVISCLIENT.IDUOMV ")
        commande.Append("LEFT JOIN REF ON REF.IDREF = LGNDEVISCLIENT.IDREF ")
        commande.Append("LEFT JOIN DESCRIPTION ON DESCRIPTION.IDDESCRIPTION = REF.IDDESCRIPTION ")
        commande.Append("LEFT JOIN INCOTERM ON INCOTERM.IDINCOTERM = LGNDEVISCLIENT.IDINCOTERM ")
        commande.Append("LEFT JOIN DEVISE ON DEVISE.IDDEVISE = LGNDEVISCLIENT.IDDEVISEV ")
        commande.Append("LEFT JOIN DEVISE DEVISEQUOTATION ON DEVISEQUOTATION.IDDEVISE = DEVISCLIENT.IDDEVISE ")
        commande.Append("LEFT JOIN UTILISATEUR ON UTILISATEUR.IDUTILISATEUR = DEVISCLIENT.IDOPSTATUT ")
        ' Only selected lines are printed, and this WHERE also narrows the RIGHT JOIN, so a
        ' quotation with no selected line yields no row. Ordering by NUMDOC then RANG keeps each
        ' quotation's rows together, which the loop below relies on to detect each quotation's
        ' first row.
        commande.Append("WHERE LGNDEVISCLIENT.SELECTION = 1 AND DEVISCLIENT.IDDEVISCLIENT IN " & monstring.ToString & " ")
        commande.Append("group by devisclient.iddevisclient, devisclient.iddevise, devisclient.operateur, devisclient.mailoperateur,")
        commande.Append("refclient, datedevis, numdoc, code, tiers.nom, delaispaiement.libelle, modepaiement.libelle, cond.libelle,")
        commande.Append("cond.idcond, description.libelle, incoterm.sigle, idcaspartdevisclient, idrefparent, devisclient.idtva,")
        commande.Append("idlgndevisclient, qte, delais, selection, prixunitv, prixremise, devise.libelle, iddevisev, unknown_pn,")
        commande.Append("contactdevisclient.prenom, contactdevisclient.nom, departement.libelle, contactdevisclient.mail,")
        commande.Append("contactdevisclient.fax, contactdevisclient.tel, tiers.iddevise, exchangeratedate, tiers.idtiers, DEVISEQUOTATION.libelle,")
        commande.Append("DEVISCLIENT.IDOPSTATUT, UTILISATEUR.PRENOM, UTILISATEUR.NOM, UTILISATEUR.mail, devise_1.libelle, CRITICITE.LIBELLEIMP,")
        commande.Append("ref.pn, ref.idref, ref.dangereux, LGNDEVISCLIENT.MOQ, uom.libelle, tva.libelle, devisclient.idsite, lgndevisclient.idfour,")
        commande.Append("DEVISCLIENT.EXPIRYDATE, LGNDEVISCLIENT.RANG,LGNDEVISCLIENT.item  ")
        commande.Append("ORDER BY DEVISCLIENT.NUMDOC, LGNDEVISCLIENT.RANG ASC")
        'requete pour recuperer les infos utilises pour composer l'entete du document
        DTs_LigneQ = dbAccess.executeRequeteSelect(commande.ToString, -1).Tables(0).Copy()
        ' Everything below runs only when some selected line exists; otherwise the returned
        ' DataSet has no tables.
        If DTs_LigneQ.Rows.Count > 0 Then
            Dim premier As Boolean = False
            Dim idQuotationCourante As Integer = 0
            Dim idSiteCourant As Integer = 0
            Dim Adresse() As String
            Dim DateDevis As Date
            Dim copy As New System.Text.StringBuilder
            Dim AdresseSite As New System.Text.StringBuilder

            'recuperation des destinataire copy
            For i = 0 To DTs_LigneQ.Rows.Count - 1
                ' A change of IDDEVISCLIENT marks a quotation's first row, which gets PREMIER 1
                ' while the others get 0. At that row the copy recipients (non-default contacts
                ' joined with vbCr) are rebuilt. When REVISION is -1, the highest NUMVERSION of
                ' the quotation's sending records is also read. COPY and REVISION are then written
                ' on every row from these per-quotation values.
                If idQuotationCourante <> DTs_LigneQ.Rows(i).Item("IDDEVISCLIENT") Then

                    idQuotationCourante = CInt(DTs_LigneQ.Rows(i).Item("IDDEVISCLIENT"))
                    premier = True
                    DT_Copy = dbAccess.executeRequeteSelect("SELECT CONTACTDEVISCLIENT.PRENOM + "" "" + CONTACTDEVISCLIENT.NOM AS COPY FROM CONTACTDEVISCLIENT WHERE CONTACTDEVISCLIENT.DEFAUT = 0 AND CONTACTDEVISCLIENT.IDDEVISCLIENT = " & idQuotationCourante, -1).Tables(0)
                    copy.Remove(0, Len(copy.ToString))
                    If DT_Copy.Rows.Count > 0 Then
                        For c As Integer = 0 To DT_Copy.Rows.Count - 1
                            If c <> 0 Then
                                copy.Append(vbCr)
                            End If
                            copy.Append(DT_Copy.Rows(c)("COPY"))
                        Next
                    End If
                    If REVISION = -1 Then
                        commande.Remove(0, Len(commande.ToString))
                        commande.Append("SELECT MAX(dbo.INFOSENVOIDEVISCLIENT.NUMVERSION) AS VERSION FROM DEVISCLIENT INNER JOIN INFOSENVOIDEVISCLIENT ON DEVISCLIENT.IDDEVISCLIENT = dbo.INFOSENVOIDEVISCLIENT.IDDEVISCLIENT GROUP BY DEVISCLIENT.IDDEVISCLIENT HAVING (DEVISCLIENT.IDDEVISCLIENT = " & idQuotationCourante & ")")
                        numRevision = CInt(dbAccess.executeRequeteSelectUnique(commande.ToString, -1))
                    End If
                    DTs_LigneQ.Rows(i).Item("PREMIER") = 1
                    DateDevis = CDate(DTs_LigneQ.Rows(i).Item("DateDevis"))
                Else
                    premier = False
                    DTs_LigneQ.Rows(i).Item("PREMIER") = 0
                End If
                DTs_LigneQ.Rows(i).Item("COPY") = copy.ToString

                'gestion de la revision
                If REVISION = -1 Then
                    DTs_LigneQ.Rows(i).Item("REVISION") = numRevision
                Else
                    DTs_LigneQ.Rows(i).Item("REVISION") = REVISION
                End If

                'gestion de la certification ligne
                commande.Remove(0, Len(commande.ToString))

                ' When certification printing is on for this line, its certificate labels are
                ' joined with ", " into one "Certification : " characteristic row. For example,
                ' labels A and B give "A, B". A line without certificates gets no row.
                If Not LignesPN Is Nothing Then
                    If LignesPN(i).ImpressionCertification Then


                        commande.Append("SELECT CERTIFICATION.LIBELLE, CERTIF_LGNDEVISCLIENT.iddocparent as IDLGNDEVISCLIENT ")
                        commande.Append("FROM CERTIF_LGNDEVISCLIENT ")
                        commande.Append("LEFT OUTER JOIN CERTIFICATION ON CERTIF_LGNDEVISCLIENT.IDCERTIF = CERTIFICATION.IDCERTIFICATION ")
                        commande.Append("WHERE CERTIF_LGNDEVISCLIENT.iddocparent = " & DTs_LigneQ.Rows(i).Item("IDLGNDEVISCLIENT"))
                        Dim tmptables As DataTable = dbAccess.executeRequeteSelect(commande.ToString, -1).Tables(0).Copy()

                        If tmptables.Rows.Count > 0 Then
                            'récupère tous les libellés dans un string concaténé
                            Dim tagliste As New System.Text.StringBuilder
                            For l As Integer = 0 To tmptables.Rows.Count - 1
                                If l <> 0 Then
                                    tagliste.Append(", ")
                                End If
                                tagliste.Append(tmptables.Rows(l).Item("LIBELLE"))
                            Next

                            Dim rowADD As DataRow
                            rowADD = Dts_caract.NewRow
                            rowADD("IDLGNDEVISCLIENT") = DTs_LigneQ.Rows(i).Item("IDLGNDEVISCLIENT")
                            rowADD("LIBELLE") = "Certification : "
                            rowADD("VALEUR") = tagliste.ToString
                            Dts_caract.Rows.Add(rowADD)
                        End If
                    End If
                End If

                ' Site data is queried only when IDSITE differs from the previous row. The results
                ' stay in DT_Site, AdresseSite and Adresse and are reused for the following rows
                ' of the same site. Address fields are built only when exactly one type-1
                ' coordinate row exists.
                If idSiteCourant <> DTs_LigneQ.Rows(i).Item("IDSITE") Then
                    ' Adresse is recreated for each site, so a part missing at the new site does
                    ' not keep the previous site's text. Each of slots 0 to 7 is set only when its
                    ' source is non-empty and otherwise stays Nothing.
                    ReDim Adresse(7)
                    idSiteCourant = CInt(DTs_LigneQ.Rows(i).Item("IDSITE"))
                    commande.Remove(0, Len(commande.ToString))
                    commande.Append("SELECT TIERS.NOM, DEVISE.LIBELLE AS DEVISESITE, COORD.ADRESSE1, COORD.ADRESSE2, COORD.ADRESSE3, COORD.ZC, COORD.ETAT, COORD.VILLE, PAYS.LIBELLE, COORD.TEL, COORD.FAX, COORD.MAIL, INFOSSITE.SITEWEB,  INFOSSITE.MOV, INFOSSITE.MLV, INFOSSITE.CHARGEAOG ")
                    commande.Append("FROM COORD ")
                    commande.Append("RIGHT OUTER JOIN INFOSSITE ")
                    commande.Append("LEFT OUTER JOIN DEVISE ")
                    commande.Append("RIGHT OUTER JOIN TIERS ON DEVISE.IDDEVISE = TIERS.IDDEVISE ON INFOSSITE.IDTIERS = TIERS.IDTIERS ON COORD.IDTIERS = TIERS.IDTIERS ")
                    commande.Append("LEFT OUTER JOIN PAYS ON COORD.IDPAYS = PAYS.IDPAYS ")
                    commande.Append("WHERE (COORD.IDTYPE = 1) AND (INFOSSITE.IDTIERS = " & DTs_LigneQ.Rows(i).Item("IDSITE") & ")")
                    DT_Site = dbAccess.executeRequeteSelect(commande.ToString, -1).Tables(0).Copy
                    If DT_Site.Rows.Count = 1 Then
                        AdresseSite.Remove(0, Len(AdresseSite.ToString))

                        If ConvertDBNull(DT_Site.Rows(0).Item("ADRESSE1"), "") <> "" Then
                            AdresseSite.Append(DT_Site.Rows(0).Item("ADRESSE1"))
                            AdresseSite.Append(vbCr)
                            Adresse(0) = CStr(DT_Site.Rows(0).Item("ADRESSE1"))
                        End If
                        If ConvertDBNull(DT_Site.Rows(0).Item("ADRESSE2"), "") <> "" Then
                            AdresseSite.Append(DT_Site.Rows(0).Item("ADRESSE2"))
                            AdresseSite.Append(vbCr)
                            Adresse(1) = CStr(DT_Site.Rows(0).Item("ADRESSE2"))
                        End If
                        If ConvertDBNull(DT_Site.Rows(0).Item("ADRESSE3"), "") <> "" Then
                            AdresseSite.Append(DT_Site.Rows(0).Item("ADRESSE3"))
                            AdresseSite.Append(vbCr)
                            Adresse(2) = CStr(DT_Site.Rows(0).Item("ADRESSE3"))
                        End If
                        ' The locality line is postcode, city, state and country joined by single
                        ' spaces and trimmed only at both ends. For example, "75001", "Paris", an
                        ' empty state and "France" give "75001 Paris  France", with two inner
                        ' spaces. This line and its vbCr are always appended, even when all four
                        ' parts are empty.
                        AdresseSite.Append(Trim(CStr(ConvertDBNull(DT_Site.Rows(0).Item("ZC"), "") & " " & ConvertDBNull(DT_Site.Rows(0).Item("VILLE"), "") & " " & ConvertDBNull(DT_Site.Rows(0).Item("ETAT"), "") & " " & ConvertDBNull(DT_Site.Rows(0).Item("LIBELLE"), ""))))
                        AdresseSite.Append(vbCr)
                        Adresse(3) = Trim(CStr(ConvertDBNull(DT_Site.Rows(0).Item("ZC"), "") & " " & ConvertDBNull(DT_Site.Rows(0).Item("VILLE"), "") & " " & ConvertDBNull(DT_Site.Rows(0).Item("ETAT"), "") & " " & ConvertDBNull(DT_Site.Rows(0).Item("LIBELLE"), "")))
                        If ConvertDBNull(DT_Site.Rows(0).Item("TEL"), "") <> "" Then
                            AdresseSite.Append("Tel : " & DT_Site.Rows(0).Item("TEL"))
                            AdresseSite.Append(vbCr)
                            Adresse(4) = CStr("Tel : " & DT_Site.Rows(0).Item("TEL"))
                        End If
                        If ConvertDBNull(DT_Site.Rows(0).Item("FAX"), "") <> "" Then
                            AdresseSite.Append("Fax : " & DT_Site.Rows(0).Item("FAX"))
                            AdresseSite.Append(vbCr)
                            Adresse(5) = CStr("Fax : " & DT_Site.Rows(0).Item("FAX"))
                        End If
                        If ConvertDBNull(DT_Site.Rows(0).Item("MAIL"), "") <> "" Then
                            AdresseSite.Append("E-mail : " & DT_Site.Rows(0).Item("MAIL"))
                            AdresseSite.Append(vbCr)
                            Adresse(6) = CStr("E-mail : " & DT_Site.Rows(0).Item("MAIL"))
                        End If
                        If ConvertDBNull(DT_Site.Rows(0).Item("SITEWEB"), "") <> "" Then
                            AdresseSite.Append("Web site : " & DT_Site.Rows(0).Item("SITEWEB"))
                            AdresseSite.Append(vbCr)
                            Adresse(7) = CStr("Web site : " & DT_Site.Rows(0).Item("SITEWEB"))
                        End If
                    End If
                End If
                ' The site columns are filled on every row when exactly one coordinate row was
                ' found for the current site, using the values kept since the last site change.
                If DT_Site.Rows.Count = 1 Then
                    DTs_LigneQ.Rows(i).Item("NOMSITE") = DT_Site.Rows(0).Item("NOM")
                    DTs_LigneQ.Rows(i).Item("ADRESSESITE") = AdresseSite.ToString
                    DTs_LigneQ.Rows(i).Item("ADRESSE1") = Adresse(0)
                    DTs_LigneQ.Rows(i).Item("ADRESSE2") = Adresse(1)
                    DTs_LigneQ.Rows(i).Item("ADRESSE3") = Adresse(2)
                    DTs_LigneQ.Rows(i).Item("VILLE") = Adresse(3)
                    DTs_LigneQ.Rows(i).Item("TELSITE") = Adresse(4)
                    DTs_LigneQ.Rows(i).Item("FAXSITE") = Adresse(5)
                    DTs_LigneQ.Rows(i).Item("MAILSITE") = Adresse(6)
                    DTs_LigneQ.Rows(i).Item("WEBSITE") = Adresse(7)
                    DTs_LigneQ.Rows(i).Item("DEVISESITE") = DT_Site.Rows(0).Item("DEVISESITE")
                    DTs_LigneQ.Rows(i).Item("MOV") = DT_Site.Rows(0).Item("MOV")
                    DTs_LigneQ.Rows(i).Item("MLV") = DT_Site.Rows(0).Item("MLV")
                    DTs_LigneQ.Rows(i).Item("CHARGEAOG") = DT_Site.Rows(0).Item("CHARGEAOG")
                End If

                ' ALT is 0 or 1 and the print option is a Boolean. And is bitwise here, so 1 And
                ' True (-1) gives 1, which CBool turns into True. idPN holds the IDREF of the last
                ' row that took the other branch, which under RANG order is normally the main line
                ' before its alternates. The interchange relation between the two gives the "Type
                ' of alternate : " label; a missing or empty label adds nothing.
                If Not LignesPN Is Nothing AndAlso CBool(DTs_LigneQ.Rows(i).Item("ALT") And LignesPN(i).ImpressionTypeAlternate) Then

                    commande.Remove(0, Len(commande.ToString))
                    commande.Append("Select RELATIONTYPEINTERCHANGE.LIBELLE ")
                    commande.Append("FROM INTERCHANGE ")
                    commande.Append("LEFT OUTER JOIN RELATIONTYPEINTERCHANGE ON INTERCHANGE.IDRELATION = RELATIONTYPEINTERCHANGE.IDRELATION ")
                    commande.Append("WHERE (INTERCHANGE.IDREF1 = " & idPN & ") AND (INTERCHANGE.IDREF2 = " & DTs_LigneQ.Rows(i).Item("IDREF") & ")")

                    Dim resultImpr As String = CStr(dbAccess.executeRequeteSelectUnique(commande.ToString, -1))
                    If Not resultImpr = Nothing Then
                        Dim rowADD As DataRow
                        rowADD = Dts_caract.NewRow
                        rowADD("IDLGNDEVISCLIENT") = DTs_LigneQ.Rows(i).Item("IDLGNDEVISCLIENT")
                        rowADD("LIBELLE") = "Type of alternate : "
                        rowADD("VALEUR") = resultImpr
                        Dts_caract.Rows.Add(rowADD)
                    End If
                Else
                    idPN = CInt(ConvertDBNull(DTs_LigneQ.Rows(i).Item("IDREF"), -1))
                End If

                'gestion material dangereux
                If Not LignesPN Is Nothing Then
                    ' The hazardous-material test combines the flags the same way, and a null
                    ' DANGEREUX counts as False. Only the label is printed, with an empty value.
                    If CBool(ConvertDBNull(DTs_LigneQ.Rows(i).Item("DANGEREUX"), False) And LignesPN(i).ImpressionHazMaterial) Then
                        Dim rowADD As DataRow
                        rowADD = Dts_caract.NewRow
                        rowADD("IDLGNDEVISCLIENT") = DTs_LigneQ.Rows(i).Item("IDLGNDEVISCLIENT")
                        rowADD("LIBELLE") = "Hazardous Material"
                        rowADD("VALEUR") = ""
                        Dts_caract.Rows.Add(rowADD)
                    End If
                    commande.Remove(0, Len(commande.ToString))
                End If

                'dans le cas ou les lignesPN ne sont pas renseignés, elles ne sont dans ce cas jamais "checké" à l'impression
                'l'info autre data n'est jamais rajouter lors de l'impression dans le requete1
                If Not LignesPN Is Nothing AndAlso LignesPN(i).ImpressionOtherData Then

                    'recup drawing/doc, militaire specs, CustomHead, option
                    commande.Append("SELECT DOCUMENTATION.LIBELLE + ' / ' + REF.NUMDOCUMENTATION AS [Documentation / N°] , MILSPEC.LIBELLE AS [Military spec], TITRETARIF.LIBELLE AS [Custom tarif heading], OTANSPEC.LIBELLE AS [NATO spec], LICENCEIMPORT.LIBELLE AS [Import license], autrespec.libelle as [Other spec] ")
                    commande.Append("FROM REF ")
                    commande.Append("LEFT OUTER JOIN DOCUMENTATION ON REF.IDDOCUMENTATION = DOCUMENTATION.IDDOCUMENTATION ")
                    commande.Append("LEFT OUTER JOIN MILSPEC ON REF.IDMILSPEC = MILSPEC.IDMILSPEC ")
                    commande.Append("LEFT OUTER JOIN TITRETARIF ON REF.IDTITRETARIF = TITRETARIF.IDTITRETARIF ")
                    commande.Append("LEFT OUTER JOIN OTANSPEC ON REF.IDOTANSPEC = OTANSPEC.IDOTANSPEC ")
                    commande.Append("LEFT OUTER JOIN LICENCEIMPORT ON REF.IDLICENCEIMPORT = LICENCEIMPORT.IDLICENCEIMPORT ")
                    commande.Append("left join autrespec on autrespec.idautrespec=ref.idautrespec ")
                    commande.Append("WHERE REF.IDREF = " & DTs_LigneQ.Rows(i).Item("IDREF"))

                    Dim tmptables As DataTable = dbAccess.executeRequeteSelect(commande.ToString, -1).Tables(0).Copy()
                    For Each tmpRow As DataRow In tmptables.Rows() 'on devrait avoir qu'une seule ligne, mais on ne sait jamais.
                        For l As Integer = 0 To tmptables.Columns.Count - 1
                            If Not TypeOf tmpRow(tmptables.Columns(l).ColumnName) Is DBNull Then
                                Dim rowADD As DataRow
                                rowADD = Dts_caract.NewRow
                                rowADD("IDLGNDEVISCLIENT") = DTs_LigneQ.Rows(i).Item("IDLGNDEVISCLIENT")
                                rowADD("LIBELLE") = tmptables.Columns(l).ColumnName & " :"
                                rowADD("VALEUR") = tmpRow(tmptables.Columns(l).ColumnName)
                                Dts_caract.Rows.Add(rowADD)
                            End If
                        Next
                    Next
                    commande.Remove(0, Len(commande.ToString))
                End If


                'gestion Effectivity
                'dans le cas ou les lignesPN ne sont pas renseignés, elles ne sont dans ce cas jamais "checké" à l'impression
                'l'info effectivity n'est jamais rajouter lors de l'impression dans le requete1
                If Not LignesPN Is Nothing AndAlso LignesPN(i).ImpressionEffectivity Then

                    ' The reference's effectivity labels are joined with ", " into one
                    ' "Effectivity : " row, as for certifications. A reference without effectivity
                    ' adds no row.
                    commande.Append("Select EFFECTIVITE.LIBELLE ")
                    commande.Append("FROM REFEFFECTIVITE ")
                    commande.Append("LEFT OUTER JOIN EFFECTIVITE ON REFEFFECTIVITE.IDEFFECTIVITE = EFFECTIVITE.IDEFFECTIVITE ")
                    commande.Append("WHERE REFEFFECTIVITE.IDREF = " & DTs_LigneQ.Rows(i).Item("IDREF"))
                    Dim tmptables As DataTable = dbAccess.executeRequeteSelect(commande.ToString, -1).Tables(0).Copy()

                    If tmptables.Rows.Count > 0 Then
                        'récupère tous les libellés dans un string concaténé
                        Dim tagliste As New System.Text.StringBuilder
                        For l As Integer = 0 To tmptables.Rows.Count - 1
                            If l <> 0 Then
                                tagliste.Append(", ")
                            End If
                            tagliste.Append(tmptables.Rows(l).Item("LIBELLE"))
                        Next

                        Dim rowADD As DataRow
                        rowADD = Dts_caract.NewRow
                        rowADD("IDLGNDEVISCLIENT") = DTs_LigneQ.Rows(i).Item("IDLGNDEVISCLIENT")
                        rowADD("LIBELLE") = "Effectivity : "
                        rowADD("VALEUR") = tagliste.ToString
                        Dts_caract.Rows.Add(rowADD)
                    End If
                    commande.Remove(0, Len(commande.ToString))
                End If

                If Not LignesPN Is Nothing Then
                    Dim ConvertDB2 As CConvert = New CConvert
                    ' Each printed line fetches its kit table through CPN.getTableKitPrint, with
                    ' its kit print option, its reference (-1 if null) and its line ID. The first
                    ' result becomes DT_Kit and later ones are merged into it, so one kit table
                    ' covers all printed lines.
                    Dim idPNe As Integer = CInt(ConvertDB2.ConvertDBNull(DTs_LigneQ.Rows(i).Item("IDREF"), -1))

                    If DT_Kit Is Nothing Then
                        DT_Kit = CPN.getTableKitPrint(dbAccess, LignesPN(i).ImpressionKit, idPNe, CInt(DTs_LigneQ.Rows(i).Item("IDLGNDEVISCLIENT")), "IDLGNDEVISCLIENT")
                    Else
                        DT_Kit.Merge(CPN.getTableKitPrint(dbAccess, LignesPN(i).ImpressionKit, idPNe, CInt(DTs_LigneQ.Rows(i).Item("IDLGNDEVISCLIENT")), "IDLGNDEVISCLIENT"))
                    End If

                End If
            Next

            commande.Remove(0, Len(commande.ToString))
            'recup commentaires des lignes
            commande.Append("SELECT ")
            ' Comments are read for every line of the quotations, selected or not. Because of the
            ' LEFT OUTER JOIN, a line without comments still appears once with a null VALEUR.
            commande.Append("LGNDEVISCLIENT.IDLGNDEVISCLIENT, COMLGNDEVISCLIENT.VALEUR ")
            commande.Append("FROM LGNDEVISCLIENT ")
            commande.Append("LEFT OUTER JOIN COMLGNDEVISCLIENT ON COMLGNDEVISCLIENT.IDLGNDEVISCLIENT = LGNDEVISCLIENT.IDLGNDEVISCLIENT ")
            commande.Append("WHERE LGNDEVISCLIENT.IDDEVISCLIENT IN " & monstring.ToString & " ")
            commande.Append("ORDER BY COMLGNDEVISCLIENT.RANG")
            DT_Commentaire = dbAccess.executeRequeteSelect(commande.ToString, -1).Tables(0).Copy
            commande.Remove(0, Len(commande.ToString))

            'recupére toutes les infos caracteristiques 
            If Not LignesPN Is Nothing Then

                ' List characteristics (CARACT.LISTE = 1) store a VALEURCARACT ID in VALEUR. The
                ' subquery resolves its label and excludes rows whose ID resolves to nothing.
                ' Matching rows pass the same CritereImpression test and are appended to the
                ' characteristic table.
                commande.Append("SELECT CARACTLGNDEVISCLIENT.IDLGNDEVISCLIENT, CARACT.LIBELLE AS LIBELLECARACT, ")
                commande.Append("(SELECT LIBELLE FROM VALEURCARACT WHERE IDVALEURCARACT = CAST(CARACTLGNDEVISCLIENT.VALEUR AS int)) AS VALEUR ")
                commande.Append("FROM CARACTLGNDEVISCLIENT ")
                commande.Append("RIGHT OUTER JOIN CARACT ON CARACTLGNDEVISCLIENT.IDCARACT = CARACT.IDCARACT ")
                commande.Append("LEFT OUTER JOIN LGNDEVISCLIENT ON CARACTLGNDEVISCLIENT.IDLGNDEVISCLIENT = LGNDEVISCLIENT.IDLGNDEVISCLIENT ")
                commande.Append("WHERE (CARACT.LISTE = 1) AND (LGNDEVISCLIENT.IDDEVISCLIENT IN " & monstring.ToString & ") AND (NOT((SELECT LIBELLE FROM VALEURCARACT WHERE IDVALEURCARACT = CAST(CARACTLGNDEVISCLIENT.VALEUR AS int)) IS NULL)) ")
                commande.Append("ORDER BY CARACT.LIBELLE")
                DT_CaractListe = dbAccess.executeRequeteSelect(commande.ToString, -1).Tables(0).Copy()

                For Each row As DataRow In DT_CaractListe.Rows
                    If CritereImpression(row, LignesPN) Then

                        Dim rowADD As DataRow
                        rowADD = Dts_caract.NewRow
                        rowADD("IDLGNDEVISCLIENT") = row("IDLGNDEVISCLIENT")
                        rowADD("LIBELLE") = row("LIBELLECARACT")
                        rowADD("VALEUR") = row("VALEUR")
                        Dts_caract.Rows.Add(rowADD)
                    End If
                Next
            End If

            ' The tables are added under fixed names: "Table" for lines, "COMMENTAIRE",
            ' "CARACTERISTIQUEVALEUR", then the kit table when present and the site print table.
            ' The site info is taken for idSiteCourant, which is the site of the last printed row.
            DTs_LigneQ.TableName = "Table"
            DT_Commentaire.TableName = "COMMENTAIRE"
            Dts_caract.TableName = "CARACTERISTIQUEVALEUR"
            sol.Tables.Add(DTs_LigneQ)
            sol.Tables.Add(DT_Commentaire)
            sol.Tables.Add(Dts_caract)
            If DT_Kit IsNot Nothing Then sol.Tables.Add(DT_Kit)
            DTs_Site = Third.CSite.getInfosPrint(dbAccess, idSiteCourant)
            sol.Tables.Add(DTs_Site.TBL_INFOSSITE_PRINT.Copy)
        End If
        Return sol

    End Function

    ''' <summary>
    ''' Returns a list holding "Error_TransformedToRequisition" when at least one line carries an
    ''' IDLGNCMDCLIENT, the link written by ToRequisition; otherwise the list is empty. del uses
    ''' this result to refuse deletion.
    ''' </summary>
    Public Function DejaUtilise() As ArrayList
        Dim tab As New ArrayList
        'Vérifie que la quotation n'a pas été déjà transformé en commande client ou PN associé à un document déjà transformé.
        If dbAccess.executeRequeteSelectUnique("SELECT COUNT(IDLGNCMDCLIENT) FROM LGNDEVISCLIENT WHERE NOT IDLGNCMDCLIENT IS NULL AND IDDEVISCLIENT = " & Me.IDDevis, -1) > 0 Then
            tab.Add("Error_TransformedToRequisition")
        End If
        Return tab
    End Function

    ''' <summary>
    ''' True when the characteristic row's line ID equals the IDLGN of some LignesPN entry whose
    ''' characteristic printing is enabled. An empty array returns False at once. And evaluates both
    ''' sides on every entry, and the first match ends the search.
    ''' </summary>
    Private Function CritereImpression(ByVal CaractRow As DataRow, ByVal LignesPN() As CDevisClient.InfoslignePN) As Boolean
        If LignesPN.GetLength(0) = 0 Then
            Return False
        End If
        For tmpresult As Integer = 0 To LignesPN.GetLength(0) - 1
            If CaractRow("IDLGNDEVISCLIENT") = LignesPN(tmpresult).IDLGN And LignesPN(tmpresult).ImpressionCharacteristic Then
                Return True
            End If
        Next

        Return False
    End Function
End Class
