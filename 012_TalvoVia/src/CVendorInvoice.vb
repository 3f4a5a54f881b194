' Loads, lists and saves vendor invoices and credit notes on top of the shared invoice base class,
' working through its dbAccess connection, its header fields and its Lignes array. The listing
' methods either hand a numbered query and a filter to CDataSetAdapter or build SQL through Tool,
' and they separate invoices from credit notes by FACTURE.IDTYPEFACTURE 2 or 4. The line loaders
' fill Lignes from a purchase order, an EO, a CASSE or an existing invoice. Lines built from a
' source end with IDLigne 0, so saving inserts them. save and modify write the header first, then
' pass every line to EnregistreLignes, which deletes, updates or inserts each one according to its
' IDPN and IDLigne.
Imports PeldeRex

<Serializable()> _
Public Class CVendorInvoice
    Inherits CInvoice

    ''' <summary>
    ''' Runs adapter query 2085 with a custom filter. The parameter text is two quoted
    ''' month-day-year dates followed by the outlet id; with idOutlet 12 it reads
    ''' "'&lt;dt1&gt;','&lt;dt2&gt;', 12". The "-" in the format is a literal, so the text does not
    ''' change with the current culture.
    ''' </summary>
    Friend Function getAnnualBreak_FactureesPasRecues(ByVal dt1 As Date, ByVal dt2 As Date, ByVal idOutlet As Integer) As DTS_ACC_AnnualBreak_FactureesPasRecues
        Dim dsa As CDataSetAdapter = New CDataSetAdapter(2085, dbAccess, CAllGridDescriptor.getInstance(), CDataSetAdapter.ETypeFiltrage.CUSTOM_FILTER)
        Dim dts As New DTS_ACC_AnnualBreak_FactureesPasRecues()
        dsa.load(dts.TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES, "", "'" & dt1.ToString("MM-dd-yyyy") & "','" & dt2.ToString("MM-dd-yyyy") & "', " & idOutlet)
        Return dts
    End Function

    ''' <summary>
    ''' Same shape as getAnnualBreak_FactureesPasRecues, but it uses query 2084 and its own typed
    ''' table. The parameter order of dates first and outlet last has to match that query.
    ''' </summary>
    Friend Function getAnnualBreak_RecuesPasFacturees(ByVal dt1 As Date, ByVal dt2 As Date, ByVal idOutlet As Integer) As DTS_ACC_AnnualBreak_RecuesPasFacturees
        Dim dsa As CDataSetAdapter = New CDataSetAdapter(2084, dbAccess, CAllGridDescriptor.getInstance(), CDataSetAdapter.ETypeFiltrage.CUSTOM_FILTER)
        Dim dts As New DTS_ACC_AnnualBreak_RecuesPasFacturees()
        dsa.load(dts.TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES, "", "'" & dt1.ToString("MM-dd-yyyy") & "','" & dt2.ToString("MM-dd-yyyy") & "', " & idOutlet)
        Return dts
    End Function

    ''' <summary>
    ''' Sets the blocking mode before load so that the mode governs this load. The classic row
    ''' filter then takes the ligneFiltre rows and the filtreManuel text, and GetListResult pairs
    ''' the adapter with the filled dataset.
    ''' </summary>
    Friend Function getListeCNF(ByVal modeloading As eModeLoading, Optional ByVal ligneFiltre As IList(Of DataRow) = Nothing, Optional ByVal filtreManuel As String = "") As CListResult
        Dim dsa As CDataSetAdapter = New CDataSetAdapter(2127, dbAccess, CAllGridDescriptor.getInstance(), CDataSetAdapter.ETypeFiltrage.LIGNE_FILTRE_CLASSIQUE)
        dsa.setBlockingMode(modeloading)
        Dim dts As New dts_listeCNF()
        dsa.load(dts.TBL_VLIST_CNF, ligneFiltre, filtreManuel)
        Return CListResult.GetListResult(dsa, dts)
    End Function

    ''' <summary>
    ''' Same flow as getListeCNF, but it uses query 2115 and the vendor-invoice list table.
    ''' </summary>
    Friend Function getListe(ByVal modeloading As eModeLoading, Optional ByVal ligneFiltre As IList(Of DataRow) = Nothing, Optional ByVal filtreManuel As String = "") As CListResult
        Dim dsa As CDataSetAdapter = New CDataSetAdapter(2115, dbAccess, CAllGridDescriptor.getInstance(), CDataSetAdapter.ETypeFiltrage.LIGNE_FILTRE_CLASSIQUE)
        dsa.setBlockingMode(modeloading)
        Dim dts As New dts_listeFactureFour()
        dsa.load(dts.TBL_VLISTE_FACTUREFOUR, ligneFiltre, filtreManuel)
        Return CListResult.GetListResult(dsa, dts)
    End Function

    ''' <summary>
    ''' Builds the SELECT with Tool.CreerRequeteFiltre over FACTURE joined to TIERS, STATUT and
    ''' BANETTE. CN picks IDTYPEFACTURE 4 and anything else picks 2, the same type codes that save
    ''' passes for credit notes and invoices.
    ''' </summary>
    Public Function getListe(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean, ByVal CN As Boolean) As DataSet
        ' Points Tool at this object's connection before it builds and runs the filtered query.
        Tool.setAccesBD(dbAccess)
        Dim dt As DataSet
        If CN = False Then
            dt = dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "FACTURE.DATEDEBUTECH, FACTURE.IDFACTURE, FACTURE.IDSTATUT", "FROM FACTURE LEFT JOIN TIERS ON FACTURE.IDTIERS = TIERS.IDTIERS LEFT JOIN STATUT ON FACTURE.IDSTATUT = STATUT.IDSTATUT LEFT JOIN BANETTE ON FACTURE.IDBANETTE = BANETTE.IDBANETTE ", Filtre, "WHERE FACTURE.IDTYPEFACTURE = 2", True, DisplayAll, "", "", "", ""), -1)
        Else
            dt = dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "FACTURE.DATEDEBUTECH, FACTURE.IDFACTURE, FACTURE.IDSTATUT", "FROM FACTURE LEFT JOIN TIERS ON FACTURE.IDTIERS = TIERS.IDTIERS LEFT JOIN STATUT ON FACTURE.IDSTATUT = STATUT.IDSTATUT LEFT JOIN BANETTE ON FACTURE.IDBANETTE = BANETTE.IDBANETTE ", Filtre, "WHERE FACTURE.idtypefacture = 4", True, DisplayAll, "", "", "", ""), -1)
        End If
        Return dt
    End Function

    ''' <summary>
    ''' getInfosLignes picks its query from idTypeDoc and reads lines by IDFacture, so the header
    ''' load has to run first.
    ''' </summary>
    Public Sub getGeneralInfos(ByVal Spread As String, ByVal IDUser As Integer, ByVal isCN As Boolean)
        getInfosGeneral(Spread, IDUser)
        getInfosLignes(Spread, IDUser, isCN)
    End Sub

    ''' <summary>
    ''' Permet de charger une facture à partir d'un EO
    ''' </summary>
    Public Sub getInfosLignesEO(ByVal idcmdfour As Integer)
        ' This temporary line object only runs the EO query. The lines kept are new objects built
        ' per row below.
        Dim objLigneFacture As New CLigneInvoice()
        objLigneFacture.setAccesBD(dbAccess)
        Dim dt As DataSet = objLigneFacture.getListeEO(idcmdfour)

        ' With zero rows, Lignes is left exactly as it was: it is neither emptied nor resized.
        If dt.Tables(0).Rows.Count > 0 Then
            ReDim Lignes(dt.Tables(0).Rows.Count - 1)
            For i = 0 To dt.Tables(0).Rows.Count - 1
                Lignes(i) = New CLigneInvoice()
                Lignes(i).setAccesBD(dbAccess)
                Lignes(i).Condition = ConvertDBNull(dt.Tables(0).Rows(i)("COND"), "")
                Lignes(i).Description = ConvertDBNull(dt.Tables(0).Rows(i)("DESCRIPTION"), "")
                Lignes(i).IDCond = ConvertDBNull(dt.Tables(0).Rows(i)("IDCOND"), 0)
                Lignes(i).IDDevise = ConvertDBNull(dt.Tables(0).Rows(i)("IDDEVISE"), 0)
                Lignes(i).IDLigneMouvement = ConvertDBNull(dt.Tables(0).Rows(i)("IDLGNE"), 0)
                Lignes(i).IDPN = ConvertDBNull(dt.Tables(0).Rows(i)("IDREF"), 0)
                Lignes(i).IDUOM = ConvertDBNull(dt.Tables(0).Rows(i)("IDUOM"), 0)
                Lignes(i).IDCommande = ConvertDBNull(dt.Tables(0).Rows(i)("id"), 0)
                Lignes(i).NumeroCommande = ConvertDBNull(dt.Tables(0).Rows(i)("numdoc"), "")
                Lignes(i).NumeroMouvement = ConvertDBNull(dt.Tables(0).Rows(i)("RECE"), "")
                Lignes(i).PN = ConvertDBNull(dt.Tables(0).Rows(i)("PN"), "")
                Lignes(i).PrixUnitaire = ConvertDBNull(dt.Tables(0).Rows(i)("PRIX"), 0)
                ' The discounted price starts equal to the unit price, because both come from the
                ' same PRIX column.
                Lignes(i).PrixUnitaireRemise = ConvertDBNull(dt.Tables(0).Rows(i)("PRIX"), 0)
                Lignes(i).QteTotale = ConvertDBNull(dt.Tables(0).Rows(i)("QTETOTALE"), 0)
                Lignes(i).QteRestante = ConvertDBNull(dt.Tables(0).Rows(i)("QTERESTANTE"), 0)
                ' The quantity is capped at what remains: QTE 10 with QTERESTANTE 4 gives 4. A
                ' null QTERESTANTE counts as 0, which makes Qte 0.
                Lignes(i).Qte = Math.Min(ConvertDBNull(dt.Tables(0).Rows(i)("QTE"), 0), ConvertDBNull(dt.Tables(0).Rows(i)("QTERESTANTE"), 0))
                Lignes(i).IDUOMBase = ConvertDBNull(dt.Tables(0).Rows(i)("IDUOMBASE"), 0)
                Lignes(i).SN = ConvertDBNull(dt.Tables(0).Rows(i)("SN"), "")
                Lignes(i).BN = ConvertDBNull(dt.Tables(0).Rows(i)("BN"), "")
                Lignes(i).DateFab = ConvertDBNull(dt.Tables(0).Rows(i)("DATEFAB"))
                Lignes(i).DatePeremption = ConvertDBNull(dt.Tables(0).Rows(i)("DATEPEREMPTION"))
                Lignes(i).DateSortie = ConvertDBNull(dt.Tables(0).Rows(i)("DATESORTIE"))
                Lignes(i).DropShipment = ConvertDBNull(dt.Tables(0).Rows(i)("DROPSHIPMENT"), False)
                Lignes(i).Rang = i
                ' A line from a source has no stored rate date, so it takes the current time.
                Lignes(i).m_ExchangeRateDate = DateTime.Now
                Lignes(i).getUOM()
                Lignes(i).m_Item = i + 1
                Lignes(i).IDLigne = Lignes(i).IDLigneMouvement
                Lignes(i).getCertifications()
                Lignes(i).getFrais(False)
                ' Resetting IDLigne to 0 makes EnregistreLignes call save instead of modify, so
                ' the line is inserted into this invoice.
                Lignes(i).IDLigne = 0
            Next
        End If
    End Sub

    ''' <summary>
    ''' Permet de charger une facture à partir d'une CASSE
    ''' </summary>
    Public Sub getInfosLignesRO(ByVal idcmdfour As Integer)
        ' Same mapping as getInfosLignesEO, including the QTERESTANTE cap and the temporary
        ' IDLigne swap. Only the source query differs.
        Dim objLigneFacture As New CLigneInvoice()
        objLigneFacture.setAccesBD(dbAccess)
        Dim dt As DataSet = objLigneFacture.getListeRO(idcmdfour)

        If dt.Tables(0).Rows.Count > 0 Then
            ReDim Lignes(dt.Tables(0).Rows.Count - 1)
            For i = 0 To dt.Tables(0).Rows.Count - 1
                Lignes(i) = New CLigneInvoice()
                Lignes(i).setAccesBD(dbAccess)
                Lignes(i).Condition = ConvertDBNull(dt.Tables(0).Rows(i)("COND"), "")
                Lignes(i).Description = ConvertDBNull(dt.Tables(0).Rows(i)("DESCRIPTION"), "")
                Lignes(i).IDCond = ConvertDBNull(dt.Tables(0).Rows(i)("IDCOND"), 0)
                Lignes(i).IDDevise = ConvertDBNull(dt.Tables(0).Rows(i)("IDDEVISE"), 0)
                Lignes(i).IDLigneMouvement = ConvertDBNull(dt.Tables(0).Rows(i)("IDLGNE"), 0)
                Lignes(i).IDPN = ConvertDBNull(dt.Tables(0).Rows(i)("IDREF"), 0)
                Lignes(i).IDUOM = ConvertDBNull(dt.Tables(0).Rows(i)("IDUOM"), 0)
                Lignes(i).IDCommande = ConvertDBNull(dt.Tables(0).Rows(i)("id"), 0)
                Lignes(i).NumeroCommande = ConvertDBNull(dt.Tables(0).Rows(i)("numdoc"), "")
                Lignes(i).NumeroMouvement = ConvertDBNull(dt.Tables(0).Rows(i)("RECE"), "")
                Lignes(i).PN = ConvertDBNull(dt.Tables(0).Rows(i)("PN"), "")
                Lignes(i).PrixUnitaire = ConvertDBNull(dt.Tables(0).Rows(i)("PRIX"), 0)
                Lignes(i).PrixUnitaireRemise = ConvertDBNull(dt.Tables(0).Rows(i)("PRIX"), 0)
                Lignes(i).QteTotale = ConvertDBNull(dt.Tables(0).Rows(i)("QTETOTALE"), 0)
                Lignes(i).QteRestante = ConvertDBNull(dt.Tables(0).Rows(i)("QTERESTANTE"), 0)
                Lignes(i).Qte = Math.Min(ConvertDBNull(dt.Tables(0).Rows(i)("QTE"), 0), ConvertDBNull(dt.Tables(0).Rows(i)("QTERESTANTE"), 0))
                Lignes(i).IDUOMBase = ConvertDBNull(dt.Tables(0).Rows(i)("IDUOMBASE"), 0)
                Lignes(i).SN = ConvertDBNull(dt.Tables(0).Rows(i)("SN"), "")
                Lignes(i).BN = ConvertDBNull(dt.Tables(0).Rows(i)("BN"), "")
                Lignes(i).DateFab = ConvertDBNull(dt.Tables(0).Rows(i)("DATEFAB"))
                Lignes(i).DatePeremption = ConvertDBNull(dt.Tables(0).Rows(i)("DATEPEREMPTION"))
                Lignes(i).DateSortie = ConvertDBNull(dt.Tables(0).Rows(i)("DATESORTIE"))
                Lignes(i).DropShipment = ConvertDBNull(dt.Tables(0).Rows(i)("DROPSHIPMENT"), False)
                Lignes(i).Rang = i
                Lignes(i).m_ExchangeRateDate = DateTime.Now
                Lignes(i).getUOM()
                Lignes(i).m_Item = i + 1
                Lignes(i).IDLigne = Lignes(i).IDLigneMouvement
                Lignes(i).getCertifications()
                Lignes(i).getFrais(False)
                Lignes(i).IDLigne = 0
            Next
        End If
    End Sub

    ''' <summary>
    ''' Purchase-order variant. It reads the order from the IDCMDFOUR and CMDFOUR columns, takes QTE
    ''' as it is without capping it by QTERESTANTE, and leaves m_Item unset.
    ''' </summary>
    Public Sub getInfosLignesCmd(ByVal IDCmdFour As Integer, ByVal Spread As String, ByVal IDUser As Integer)
        Dim objLigneFacture As New CLigneInvoice()
        objLigneFacture.setAccesBD(dbAccess)
        Dim dt As DataSet = objLigneFacture.getListeCmdFour(IDCmdFour, Spread, IDUser)

        If dt.Tables(0).Rows.Count > 0 Then
            ReDim Lignes(dt.Tables(0).Rows.Count - 1)
            For i = 0 To dt.Tables(0).Rows.Count - 1
                Lignes(i) = New CLigneInvoice()
                Lignes(i).setAccesBD(dbAccess)
                Lignes(i).Condition = ConvertDBNull(dt.Tables(0).Rows(i)("COND"), "")
                Lignes(i).Description = ConvertDBNull(dt.Tables(0).Rows(i)("DESCRIPTION"), "")
                Lignes(i).IDCond = ConvertDBNull(dt.Tables(0).Rows(i)("IDCOND"), 0)
                Lignes(i).IDDevise = ConvertDBNull(dt.Tables(0).Rows(i)("IDDEVISE"), 0)
                Lignes(i).IDLigneMouvement = ConvertDBNull(dt.Tables(0).Rows(i)("IDLGNE"), 0)
                Lignes(i).IDPN = ConvertDBNull(dt.Tables(0).Rows(i)("IDREF"), 0)
                Lignes(i).IDUOM = ConvertDBNull(dt.Tables(0).Rows(i)("IDUOM"), 0)
                Lignes(i).IDCommande = ConvertDBNull(dt.Tables(0).Rows(i)("IDCMDFOUR"), 0)
                Lignes(i).NumeroCommande = ConvertDBNull(dt.Tables(0).Rows(i)("CMDFOUR"), "")
                Lignes(i).NumeroMouvement = ConvertDBNull(dt.Tables(0).Rows(i)("RECE"), "")
                Lignes(i).PN = ConvertDBNull(dt.Tables(0).Rows(i)("PN"), "")
                Lignes(i).PrixUnitaire = ConvertDBNull(dt.Tables(0).Rows(i)("PRIX"), 0)
                Lignes(i).PrixUnitaireRemise = ConvertDBNull(dt.Tables(0).Rows(i)("PRIX"), 0)
                Lignes(i).QteTotale = ConvertDBNull(dt.Tables(0).Rows(i)("QTETOTALE"), 0)
                Lignes(i).QteRestante = ConvertDBNull(dt.Tables(0).Rows(i)("QTERESTANTE"), 0)
                Lignes(i).PrixUnitaire = ConvertDBNull(dt.Tables(0).Rows(i)("PRIX"), 0)
                Lignes(i).Qte = ConvertDBNull(dt.Tables(0).Rows(i)("QTE"), 0)
                Lignes(i).IDUOMBase = ConvertDBNull(dt.Tables(0).Rows(i)("IDUOMBASE"), 0)
                Lignes(i).SN = ConvertDBNull(dt.Tables(0).Rows(i)("SN"), "")
                Lignes(i).BN = ConvertDBNull(dt.Tables(0).Rows(i)("BN"), "")
                Lignes(i).DateFab = ConvertDBNull(dt.Tables(0).Rows(i)("DATEFAB"))
                Lignes(i).DatePeremption = ConvertDBNull(dt.Tables(0).Rows(i)("DATEPEREMPTION"))
                Lignes(i).DateSortie = ConvertDBNull(dt.Tables(0).Rows(i)("DATESORTIE"))
                Lignes(i).DropShipment = ConvertDBNull(dt.Tables(0).Rows(i)("DROPSHIPMENT"), False)
                Lignes(i).Rang = i
                Lignes(i).m_ExchangeRateDate = DateTime.Now
                Lignes(i).getUOM()
                ' Same swap as in the other source loaders: the movement id is used for the
                ' lookups, then IDLigne returns to 0 so that the line is inserted on save.
                Lignes(i).IDLigne = Lignes(i).IDLigneMouvement
                Lignes(i).getCertifications()
                Lignes(i).getFrais(False)
                Lignes(i).IDLigne = 0
            Next
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds Lignes from lines already stored for IDFacture, passing isCN only to the type 0 and
    ''' 1 query.
    ''' </summary>
    Public Sub getInfosLignes(ByVal Spread As String, ByVal IDUser As Integer, ByVal isCN As Boolean)
        Dim objLigneFacture As New CLigneInvoice()
        objLigneFacture.setAccesBD(dbAccess)
        Dim dt As DataSet = Nothing
        ' Types 0 and 1 share the purchase-order query, 2 reads RO lines and 3 reads EO lines.
        ' idTypeDoc must be one of these, since no other value assigns dt before its tables are
        ' read.
        If idTypeDoc = 0 Or idTypeDoc = 1 Then
            dt = objLigneFacture.getListeLigneFactureFour(IDFacture, Spread, IDUser, isCN)
        ElseIf idTypeDoc = 2 Then
            dt = objLigneFacture.getListeLigneFactureFourRO(IDFacture)
        ElseIf idTypeDoc = 3 Then
            dt = objLigneFacture.getListeLigneFactureFourEO(IDFacture)
        End If

        If dt.Tables(0).Rows.Count > 0 Then
            ReDim Lignes(dt.Tables(0).Rows.Count - 1)
            For i = 0 To dt.Tables(0).Rows.Count - 1
                Lignes(i) = New CLigneInvoice()
                Lignes(i).setAccesBD(dbAccess)
                ' Stored lines keep their real IDLGNFACTURE. A nonzero id makes EnregistreLignes
                ' update the line instead of inserting it again.
                Lignes(i).IDLigne = ConvertDBNull(dt.Tables(0).Rows(i)("IDLGNFACTURE"), 0)
                Lignes(i).IDPN = ConvertDBNull(dt.Tables(0).Rows(i)("IDREF"), 0)
                Lignes(i).IDCond = ConvertDBNull(dt.Tables(0).Rows(i)("IDCOND"), 0)
                Lignes(i).IDUOM = ConvertDBNull(dt.Tables(0).Rows(i)("IDUOM"), 0)
                Lignes(i).IDDevise = ConvertDBNull(dt.Tables(0).Rows(i)("IDDEVISE"), 0)
                Lignes(i).IDLigneMouvement = ConvertDBNull(dt.Tables(0).Rows(i)("IDLGNE"), 0)
                Lignes(i).Rang = ConvertDBNull(dt.Tables(0).Rows(i)("RANG"), 0)
                Lignes(i).IDUOMBase = ConvertDBNull(dt.Tables(0).Rows(i)("IDUOMBASE"), 0)

                ' Type 3 sets no IDCommande, so the line keeps its default value.
                If idTypeDoc = 0 Or idTypeDoc = 1 Then
                    Lignes(i).IDCommande = ConvertDBNull(dt.Tables(0).Rows(i)("IDCMDFOUR"), 0)
                ElseIf idTypeDoc = 2 Then
                    Lignes(i).IDCommande = ConvertDBNull(dt.Tables(0).Rows(i)("ID"), 0)
                End If
                Lignes(i).DropShipment = ConvertDBNull(dt.Tables(0).Rows(i)("DROPSHIPMENT"), False)

                ' Unlike its neighbours, this field is read with CDate and no DBNull default, so
                ' every loaded row needs a non-null EXCHANGERATEDATE.
                Lignes(i).m_ExchangeRateDate = CDate(dt.Tables(0).Rows(i)("EXCHANGERATEDATE"))
                Lignes(i).m_SelectionCreditNote = ConvertDBNull(dt.Tables(0).Rows(i)("SELECTIONCREDITNOTE"), False)
                Lignes(i).m_idlgnfactureorigine = ConvertDBNull(dt.Tables(0).Rows(i)("IDLGNFACTUREORIGINE"))

                ' The three queries return different columns, so each optional field is copied
                ' only when its column exists. Otherwise the field keeps the value the new line
                ' starts with.
                If dt.Tables(0).Columns.Contains("PN") Then Lignes(i).PN = ConvertDBNull(dt.Tables(0).Rows(i)("PN"), "")
                If dt.Tables(0).Columns.Contains("CMDFOUR") Then Lignes(i).NumeroCommande = ConvertDBNull(dt.Tables(0).Rows(i)("CMDFOUR"), "")
                If dt.Tables(0).Columns.Contains("DESCRIPTION") Then Lignes(i).Description = ConvertDBNull(dt.Tables(0).Rows(i)("DESCRIPTION"), "")
                If dt.Tables(0).Columns.Contains("COND") Then Lignes(i).Condition = ConvertDBNull(dt.Tables(0).Rows(i)("COND"), "")
                If dt.Tables(0).Columns.Contains("QTE") Then Lignes(i).Qte = ConvertDBNull(dt.Tables(0).Rows(i)("QTE"), 0)
                If dt.Tables(0).Columns.Contains("PRIXUNIT") Then Lignes(i).PrixUnitaire = ConvertDBNull(dt.Tables(0).Rows(i)("PRIXUNIT"), 0)
                If dt.Tables(0).Columns.Contains("PRIXREMISE") Then Lignes(i).PrixUnitaireRemise = ConvertDBNull(dt.Tables(0).Rows(i)("PRIXREMISE"), 0)
                If dt.Tables(0).Columns.Contains("RECE") Then Lignes(i).NumeroMouvement = ConvertDBNull(dt.Tables(0).Rows(i)("RECE"), "")
                If dt.Tables(0).Columns.Contains("QTETOTALE") Then Lignes(i).QteTotale = ConvertDBNull(dt.Tables(0).Rows(i)("QTETOTALE"), 0)
                ' The remaining quantity adds the line's base-unit quantity: QTERESTANTE 3 plus
                ' QTEUOMBASE 2 gives 5, and a null in either counts as 0.
                If dt.Tables(0).Columns.Contains("QTERESTANTE") Then Lignes(i).QteRestante = ConvertDBNull(dt.Tables(0).Rows(i)("QTERESTANTE"), 0) + ConvertDBNull(dt.Tables(0).Rows(i)("QTEUOMBASE"), 0)
                If dt.Tables(0).Columns.Contains("SN") Then Lignes(i).SN = ConvertDBNull(dt.Tables(0).Rows(i)("SN"), "")
                If dt.Tables(0).Columns.Contains("BN") Then Lignes(i).BN = ConvertDBNull(dt.Tables(0).Rows(i)("BN"), "")
                If dt.Tables(0).Columns.Contains("DATEFAB") Then Lignes(i).DateFab = ConvertDBNull(dt.Tables(0).Rows(i)("DATEFAB"))
                If dt.Tables(0).Columns.Contains("DATEPEREMPTION") Then Lignes(i).DatePeremption = ConvertDBNull(dt.Tables(0).Rows(i)("DATEPEREMPTION"))
                If dt.Tables(0).Columns.Contains("DATESORTIE") Then Lignes(i).DateSortie = ConvertDBNull(dt.Tables(0).Rows(i)("DATESORTIE"))

                Lignes(i).getUOM()
                ' These lookups run with the real invoice line id already in IDLigne. Fees are
                ' read with True here, while the source loaders pass False.
                Lignes(i).getFrais(True)
                Lignes(i).getCertifications()

            Next
        End If
        dt = Nothing
    End Sub

    ''' <summary>
    ''' Header type 4 marks a credit note and type 2 an invoice, matching the filters in getListe.
    ''' The lines are written after the header, and new lines receive IDFacture.
    ''' </summary>
    Public Function save(ByVal IDUser As Integer) As Integer
        If m_isCN Then
            saveGeneralInfos(IDUser, 4, True)
        Else
            ' Chooses the site's default format for the vendor-invoice subtype, or a type-level
            ' format whose IDSOUSTYPEDOC is -1. If nothing matches or the value is null, IDFormat
            ' becomes 0.
            IDFormat = ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT FORMAT.IDFORMAT FROM FORMAT LEFT JOIN SOUSTYPEDOC ON FORMAT.IDSOUSTYPEDOC = SOUSTYPEDOC.IDSOUSTYPEDOC LEFT JOIN TYPEDOC ON FORMAT.IDTYPEDOC = TYPEDOC.IDTYPEDOC WHERE IDSITE = " & IDSite & " AND DEFAUT = 1 AND (SOUSTYPEDOC.LIBELLE = 'BD_VendorInvoice' OR (FORMAT.IDSOUSTYPEDOC = -1 AND TYPEDOC.LIBELLE = 'BD_Order'))", -1), 0)
            saveGeneralInfos(IDUser, 2, True)
        End If
        ' Writes the lines only after the header, because each new line is saved with the
        ' IDFacture that save returns.
        EnregistreLignes(IDUser)
        AjouteCommandes(IDUser)
        Return IDFacture
    End Function

    Private Sub AjouteCommandes(ByVal IDUser As Integer)
    End Sub

    ''' <summary>
    ''' Updates the existing header without choosing a format or a type, then reconciles the lines
    ''' as save does.
    ''' </summary>
    Public Sub modify(ByVal IDUser As Integer)
        modifyGeneralInfos(IDUser)
        EnregistreLignes(IDUser)
        AjouteCommandes(IDUser)
    End Sub

    ''' <summary>
    ''' Deletes the header through the base class and always returns Nothing. Lignes is not touched
    ''' here.
    ''' </summary>
    Public Function del() As System.Collections.ArrayList
        delGeneralInfos()
        Return Nothing
    End Function

    ''' <summary>
    ''' For each line: IDPN 0 deletes it, a nonzero IDLigne updates it, and anything else inserts it
    ''' under IDFacture. When Lignes is Nothing, nothing is written.
    ''' </summary>
    Private Sub EnregistreLignes(ByVal IDUser As Integer)
        If Not (Lignes Is Nothing) Then
            For i = 0 To Lignes.GetUpperBound(0)
                ' Applies the current connection again before writing, so lines built earlier go
                ' through the connection this object holds now.
                Lignes(i).setAccesBD(dbAccess)
                ' An empty part number deletes the line whatever IDLigne holds, including a line
                ' that was never saved.
                If Lignes(i).IDPN = 0 Then
                    Lignes(i).del()
                Else
                    If Lignes(i).IDLigne <> 0 Then
                        Lignes(i).modify(IDUser, True)
                    Else
                        Lignes(i).save(IDFacture, IDUser, True)
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Sets the connection that every query, loader and line write in this class goes through.
    ''' </summary>
    Public Sub setAccesBD(ByVal dbAccess As DRADEREX_DBTools.CDBAccess)
        Me.dbAccess = dbAccess
    End Sub

    Private Sub inverserPrix()
        For Each ligne As CLigneInvoice In Lignes
            ligne.PrixUnitaire = -ligne.PrixUnitaire
            ligne.PrixUnitaireRemise = -ligne.PrixUnitaireRemise
        Next
    End Sub

    ''' <summary>
    ''' A new object defaults to idTypeDoc 1, which getInfosLignes treats like 0: the purchase-order
    ''' query, with IDCMDFOUR as the order column.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        idTypeDoc = 1
    End Sub
End Class
