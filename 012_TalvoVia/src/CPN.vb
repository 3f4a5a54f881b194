Imports System.Text
Imports System.IO
Imports DRADEREX_DBTools
Imports PeldeRex

<Serializable()> Public Class CPN

    ''' <summary>
    ''' Primary key of the REF row. SaveNew replaces it with Tool.getFirstID before inserting, and
    ''' nearly every query in the class filters on it, so child saves and reads follow whatever
    ''' value it holds.
    ''' </summary>
    Public IDRef As Integer
    ''' <summary>
    ''' Part number text. SaveNew, modify and modifyReintegration store it as entered in the PN
    ''' column, and a copy without the BD_InterfChar characters in TRIM. DejaPresent compares it
    ''' with other REF rows. loadPhotosInfos, savePhotosInfos and del fill it from REF when it is
    ''' empty.
    ''' </summary>
    Public PN As String
    Public IDDescription As Integer
    Public Description As String
    Public IDFamille As Integer
    Public IDATA As Integer
    Public ATA As String
    ''' <summary>
    ''' QteStock, QteCommande, QteReservee and QteNonConformite are copied from VSTOCK_TOTAL
    ''' (QTESTOCK, QTECMD, QTERESE, QTEDIS) by GetGeneralInfos after CALCULQTEPN has run. The save
    ''' methods do not write them back.
    ''' </summary>
    Public QteStock As Decimal
    Public QteCommande As Decimal
    Public QteReservee As Decimal
    Public QteNonConformite As Decimal
    Public UnitCanBeSplit As Boolean
    Public UnitCanBeCombined As Boolean
    Public Serialise As Boolean
    Public Reparable As Boolean
    Public SuiviTempsStockage As Boolean
    Public SuiviPeremption As Boolean
    Public Ingredient As Boolean
    Public Dangereux As Boolean
    Public Outillage As Boolean
    Public Calibrage As Boolean
    Public Kit As Boolean
    Public ETOPS As Boolean
    Public Civil As Boolean
    Public Militaire As Boolean
    ''' <summary>
    ''' Written to and read from the GO column as a plain integer; the class passes it through
    ''' without interpreting the value.
    ''' </summary>
    Public GoNoGoGoIf As Integer
    Public CommentPotAuto As String
    Public IDUOMBase As Integer
    Public UOMBase As String
    Public UOMBaseUNITE As String
    Public UOMBaseCOEF As Decimal
    ''' <summary>
    ''' Count of UOMPN rows for this PN, read by GetGeneralInfos. EnregistreUOM deletes every UOMPN
    ''' row of the PN when the UOM array is Nothing and this count is 0.
    ''' </summary>
    Public NombreOtherUOM As Decimal
    Public NHA As String
    Public IDFabricant As Integer
    Public Fabricant As String
    Public IDMilSpec As Integer
    Public MilSpec As String
    Public IDOTANSpec As Integer
    Public OTANSpec As String
    Public IDAutreSpec As Integer
    Public AutreSpec As String
    Public IDDocumentation As Integer
    Public Documentation As String
    Public NumeroDocumentation As String
    Public IDLicenceImport As Integer
    Public LicenceImport As String
    Public IDTitreTarifDouane As Integer
    Public TitreTarifDouane As String
    ''' <summary>
    ''' Effectivity entries. On save, an entry with an empty Effectivite label deletes its
    ''' REFEFFECTIVITE row and any other entry is inserted. These are structures, so GetGeneralInfos
    ''' fills the elements without creating them with New.
    ''' </summary>
    Public Effectivite() As SEffectivite
    ''' <summary>
    ''' Characteristic entries. On save, an empty Caracteristique label removes the CARACTREF row;
    ''' other entries are updated or inserted, with Valeur stored as VALEURDEF.
    ''' </summary>
    Public Caracteristiques() As SCaracteristique
    ''' <summary>
    ''' Extra units of measure for the PN. EnregistreUOM compares this array with the stored UOMPN
    ''' rows, so it should hold the full wanted set and not only the changes.
    ''' </summary>
    Public UOM() As CUOM
    ''' <summary>
    ''' Potentials. On save, a Type of Nothing or "" deletes the entry, a nonzero IDPot modifies it,
    ''' and any other entry is saved as new for IDRef.
    ''' </summary>
    Public Potentiels() As CPotentiel
    ''' <summary>
    ''' Interchange targets, where each IDRef holds the other PN (IDREF2). On save, an entry with an
    ''' empty PN removes the link in both directions; others are modified or saved.
    ''' </summary>
    Public Interchanges() As CInterchange
    ''' <summary>
    ''' Kit components of this PN. On save, an empty PN deletes the KIT row; otherwise the row is
    ''' modified when it exists and saved when it does not.
    ''' </summary>
    Public ComponentsKit() As CComponentKit
    ''' <summary>
    ''' Stores for the PN. On save, an empty Nom deletes its STOCK row; others are updated or
    ''' inserted by EnregistreDepots.
    ''' </summary>
    Public Depots() As SStore
    Public Dimensions As SDimension
    ''' <summary>
    ''' Vendor price lines. EnregistreCatalogue chooses del, save or modify for each one from Code,
    ''' IDTiers and IDPrixCat.
    ''' </summary>
    Public Catalogue() As CPriceList
    Public Commentaire As String
    ''' <summary>
    ''' Unit list for the form, filled by getInfosFormPN through GetListeUOM.
    ''' </summary>
    Public ListeUOM As DataSet
    ''' <summary>
    ''' Set by GetGeneralInfos; True when the available base-UOM quantity summed over this PN's
    ''' interchange targets is above zero.
    ''' </summary>
    Public ALTexist As Boolean
    Public Rotable As Boolean
    Public InfosPhotos As List(Of CFileInfos_SPM)

    Public m_PnNameChange As Boolean = False

    ''' <summary>
    ''' Helper used throughout to replace DBNull values with the given defaults when reading rows.
    ''' </summary>
    Private Converter As New CConvert()
    ''' <summary>
    ''' Marked NonSerialized, so a deserialized instance has no CDBAccess here. setAccesBD must be
    ''' called before any database method on such an instance; callers also use it to share one
    ''' connection object.
    ''' </summary>
    <NonSerialized()> Private dbAccess As New CDBAccess()
    ''' <summary>
    ''' Scratch SQL buffer that each method using it replaces with a new instance. DejaPresent
    ''' replaces it too, which is why SaveNew and modify only start their own buffer after calling
    ''' that check.
    ''' </summary>
    <NonSerialized()> Private StringBuilder As StringBuilder

    ''' <summary>
    ''' Tool needs setAccesBD(dbAccess) before its queries. The helpers below call it each time, so
    ''' a connection changed through setAccesBD also reaches the tool.
    ''' </summary>
    Private Tool As New CTools

    ''' <summary>
    ''' Pairs a dataset with certifications keyed by an integer id taken from its rows.
    ''' getInfosStockWithCertif keys them by IDLIGNEENTREE, and getInfosVendorsWithCertif keys them
    ''' by IDPRIXCAT.
    ''' </summary>
    <Serializable()> Public Class CInfosWithCertif
        Public dts As DataSet
        Public dic As Dictionary(Of Integer, CCert)
    End Class

    ''' <summary>
    ''' Same pairing, returned by getInfosQteStockWithCertif, with the certificates keyed by
    ''' idlgnecertif.
    ''' </summary>
    Public Class CDatasetWithCertif
        Public dts As DataSet
        Public certifs As Dictionary(Of Integer, CCert)
    End Class

#Region " StockImport feature "

    ''' <summary>
    ''' Sends each imported PN's bin, for the given store and user, to the update_bin_stockimport
    ''' procedure, one call per PN in list order.
    ''' </summary>
    Public Sub createBinNumber_StockImport(res As List(Of CImportPN), idStore As Integer, mode As eBinUpdateMode, iduser As Integer)
        For Each pnImport As CImportPN In res
            ' IDRef 0 marks an import line whose PN was not found in REF (see isPNValid), so there
            ' is no part to attach a bin to.
            If pnImport.IDRef = 0 Then
                Continue For
            End If
            Dim createBin As Boolean
            Select Case mode
                Case eBinUpdateMode.CreateAll
                    createBin = False
                Case eBinUpdateMode.CreateNew
                    createBin = True
                Case eBinUpdateMode.DontCreate
                    createBin = True
                Case Else
                    ' Only a value outside the enum lands here. The alias names in eBinUpdateMode
                    ' share the three values above, so they reach one of the cases.
                    Throw New Exception("CPN.createBinNumber_StockImport : mode '" & mode.ToString & "' non géré.")
            End Select
            ' The bin text is trimmed, upper-cased and has single quotes doubled before it goes
            ' into the literal; Convert.ToSingle turns the Boolean into 1 or 0. Example: a bin of
            ' " a'1 " is sent as 'A''1'.
            Dim req = String.Format("exec dbo.update_bin_stockimport {0}, {1}, '{2}', {3}, {4}", pnImport.IDRef, idStore, pnImport.Bin.Trim.ToUpper.Replace("'", "''"), Convert.ToSingle(createBin), iduser)
            dbAccess.executeRequeteAction(req)
        Next
    End Sub

    ''' <summary>
    ''' Returns one two-element list [bin id, bin label] per imported PN, in input order, showing
    ''' the bin each mode would give without writing anything. Each PN costs one query, and only the
    ''' first stock row found for that store is used.
    ''' </summary>
    Public Function getBinNumberPreview_StockImport(res As List(Of CImportPN), idStore As Integer, mode As eBinUpdateMode) As List(Of List(Of String))
        Dim lareturn As New List(Of List(Of String))
        For Each pnImport As CImportPN In res
            ' The WHERE clause on s.iddepot and s.idref keeps only localisations that have a STOCK
            ' row for this PN in this store, despite the left join.
            Dim sqlReq As String = String.Format("select l.IDLOCALISATION as id, l.LIBELLE as bin from localisation l left join stock s on s.idlocalisation = l.idlocalisation where s.iddepot = {0} and s.idref = {1}", idStore, pnImport.IDRef)
            Dim ds As DataSet = dbAccess.executeRequeteSelect(sqlReq)
            Dim lig As New List(Of String)
            Select Case mode
                ' DontCreate shows the current bin; when the PN has none in this store, the pair
                ' (1, "SP") is shown.
                Case eBinUpdateMode.DontCreate
                    If ds.Tables(0).Rows.Count = 0 Then
                        ' The Integer and the column values are converted to String as they are
                        ' added to the List(Of String).
                        lig.Add(1)
                        lig.Add("SP")
                    Else
                        Dim row As DataRow = ds.Tables(0).Rows(0)
                        lig.Add(row("id"))
                        lig.Add(row("bin"))
                    End If
                ' CreateNew shows the current bin if there is one, and otherwise (0, "") for no
                ' position yet.
                Case eBinUpdateMode.CreateNew
                    If ds.Tables(0).Rows.Count <> 0 Then
                        Dim row As DataRow = ds.Tables(0).Rows(0)
                        lig.Add(row("id"))
                        lig.Add(row("bin"))
                    Else
                        lig.Add(0)
                        lig.Add("")
                    End If
                ' CreateAll ignores the database and shows the bin carried by the import line,
                ' falling back to (1, "SP") when that line has no bin id.
                Case eBinUpdateMode.CreateAll
                    If pnImport.IDBin <> 0 Then
                        lig.Add(pnImport.IDBin)
                        lig.Add(pnImport.Bin)
                    Else
                        lig.Add(1)
                        lig.Add("SP")
                    End If
                Case Else
                    Throw New Exception("CPN.getBinNumberPreview_StockImport : mode '" & mode.ToString & "' non géré.")
            End Select
            lareturn.Add(lig)
        Next
        Return lareturn
    End Function

#End Region

    ''' <summary>
    ''' Loads the discrepancy data through CDataSetAdapter into the typed dataset's
    ''' TBL_GET_DISCREPANCY table. The filter is a comma-separated argument list built from the
    ''' parameters in signature order.
    ''' </summary>
    Public Function getDiscrepancyManager(idsite As Integer, dateFrom As Date, dateTo As Date, open As Boolean, idFour As Integer, idCust As Integer, approved As Boolean) As dts_discrepancyManager
        Dim ds As New CDataSetAdapter(2162, dbAccess)
        Dim dts As New dts_discrepancyManager

        ' Date.MinValue stands for no bound and becomes SQL null. Other dates are quoted using the
        ' current culture's ToString format, so the database must accept that format.
        Dim DF As String = "null"
        If dateFrom <> Date.MinValue Then
            DF = "'" & dateFrom.ToString & "'"
        End If
        Dim DT As String = "null"
        If dateTo <> Date.MinValue Then
            DT = "'" & dateTo.ToString & "'"
        End If

        Dim filter As String = String.Format("{0}, {1}, {2}, {3}, {4}, {5}, {6}", idsite, DF, DT, open, idFour, idCust, approved)

        ds.load(dts.TBL_GET_DISCREPANCY, , filter)

        Return dts
    End Function

    ''' <summary>
    ''' Builds the KIT table used for printing: one row per component of kit idref, ordered by
    ''' KIT.RANG, with quantity, UOM, PN and description. idligne is repeated as a constant column
    ''' named colIDLgnName so the rows can be related to a printed line. Example: idligne 42 and
    ''' colIDLgnName "IDLGN" put 42 in an IDLGN column on every row.
    ''' </summary>
    Shared Function getTableKitPrint(dba As CDBAccess, print As Boolean, idref As Integer, idligne As Integer, colIDLgnName As String) As DataTable
        Dim iPrint As Integer
        ' When print is False, the kit id compared with KIT.IDKIT becomes -1 instead of idref, so
        ' this PN's components are not selected. The table still has the same columns.
        If print = True Then
            iPrint = idref
        Else
            iPrint = -1
        End If


        Dim req As String = String.Format("select {0} as {1}, kit.QTE as QTY, uom.libelle as UOM, ref.PN, d.libelle as DESCRIPTION from ref left join kit on ref.idref = kit.idref left join uom on kit.iduom = uom.iduom left join [description] d on d.iddescription = ref.iddescription where kit.idkit = {2} order by kit.rang", idligne.ToString, colIDLgnName, iPrint.ToString)
        ' Copy detaches the table from the DataSet returned by the query, so it can be renamed and
        ' added to another dataset by the caller.
        Dim dtstmp As DataTable = dba.executeRequeteSelect(req).Tables(0).Copy
        dtstmp.TableName = "KIT"
        Return dtstmp
    End Function

    ''' <summary>
    ''' Returns this PN's photo image, or Nothing when the file name resolves outside the PN's
    ''' folder or the file cannot be loaded. The folder is found from the PN read from REF by IDRef,
    ''' not from the PN field.
    ''' </summary>
    Public Function getPhoto(fileName As String) As Drawing.Image
        Dim fileM As String = CStr(dbAccess.executeRequeteSelectUnique("select pn from ref where idref = " & IDRef))
        Dim fm As New CFileManager_SPM()

        Try
            ' Full path of the PN folder with exactly one trailing separator. The separator stops
            ' a sibling folder whose name merely starts the same, for example ABC against ABCD,
            ' from passing the prefix test below.
            Dim photoFolder As String = Path.GetFullPath(fm.getFolder(fileM)).TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar) & Path.DirectorySeparatorChar
            Dim photoPath As String = Path.GetFullPath(fm.getFolder(fileM & "\" & fileName))
            ' A name such as "..\x.jpg" resolves to a path outside the PN folder, fails this
            ' comparison and gives Nothing. The comparison ignores case.
            If Not photoPath.StartsWith(photoFolder, StringComparison.OrdinalIgnoreCase) Then
                Return Nothing
            End If
            Return Drawing.Image.FromFile(photoPath)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Loads photo metadata from the PN's folder into InfosPhotos. When PN is empty it is first
    ''' read from REF, so the field changes as a side effect.
    ''' </summary>
    Public Sub loadPhotosInfos()
        If PN = "" Then
            PN = CStr(dbAccess.executeRequeteSelectUnique("select pn from ref where idref = " & IDRef))
        End If
        Dim fm As New CFileManager_SPM()
        InfosPhotos = fm.getFilesInfos(PN)
    End Sub

    ''' <summary>
    ''' Writes photo metadata for the PN's folder and returns the file manager's result. It fills an
    ''' empty PN from REF the same way as loadPhotosInfos.
    ''' </summary>
    Public Function savePhotosInfos(infos As CFileInfos_SPM) As Boolean
        If PN = "" Then
            PN = CStr(dbAccess.executeRequeteSelectUnique("select pn from ref where idref = " & IDRef))
        End If
        Dim fm As New CFileManager_SPM()
        Return fm.updateFilesInfos(infos, PN)
    End Function

    ''' <summary>
    ''' Loads the PN form in a fixed order into this object's fields: general data, alternates,
    ''' stores, the UOM list, the vendor catalogue and the kit components. Each Debug line prints
    ''' the milliseconds elapsed since the start, which gives the cost of each step.
    ''' </summary>
    Public Function getInfosFormPN(ByVal iduser As Integer,
                                   ByVal filtreCatalogue As String(), ByVal displayAllCatalogue As Boolean) As Object
        Dim tm As Integer = Environment.TickCount
        Diagnostics.Debug.WriteLine("CPN avant GetGeneralInfos... : " & CStr(Environment.TickCount - tm))
        GetGeneralInfos()

        'par PN
        Diagnostics.Debug.WriteLine("CPN avant GetInfosInterchanges... : " & CStr(Environment.TickCount - tm))
        GetInfosInterchanges("PN_ALTERNATE", Nothing, iduser, True)

        'par PN
        Diagnostics.Debug.WriteLine("CPN avant GetInfosDepots... : " & CStr(Environment.TickCount - tm))

        GetInfosDepots("PN_STORES", Nothing, iduser, True)
        'par PN
        Diagnostics.Debug.WriteLine("CPN avant ListeUOM... : " & CStr(Environment.TickCount - tm))
        ListeUOM = GetListeUOM()
        'par PN
        Diagnostics.Debug.WriteLine("CPN avant getCatalogue... : " & CStr(Environment.TickCount - tm))
        getCatalogue("PN_VENDORS", filtreCatalogue, iduser, displayAllCatalogue)
        GetInfosKit("PN_KIT", Nothing, iduser, True)
        Diagnostics.Debug.WriteLine("CPN apres getCatalogue... : " & CStr(Environment.TickCount - tm))
    End Function


    ''' <summary>
    ''' Returns the PN list for grid Spread with one IDDEPOT per PN. With a site, IDDEPOT is the
    ''' first depot linked to IDSite through RELATIONTIERS; with IDSite -1, it is any depot holding
    ''' the PN. It is 0 when the PN has no STOCK row.
    ''' </summary>
    Public Function getListe(Spread As String, ByVal IDSite As Integer, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean,
                             Optional repaironly As Boolean = False, Optional rotableonly As Boolean = False) As DataSet
        Tool.setAccesBD(dbAccess)
        Dim sqlFiltre As String = ""
        ' When both flags are set, the rotable condition replaces the repairable one, because the
        ' second assignment overwrites the first.
        If repaironly Then
            sqlFiltre = "where ref.reparable = 1"
        End If
        If rotableonly Then
            sqlFiltre = "where ref.rotable = 1"
        End If


        ' LIST_PNKit is not a layout of its own. It uses LIST_PN and adds a kit > 0 condition,
        ' joined with "and" when a flag condition is already present or starting a new WHERE
        ' otherwise.
        If Spread = "LIST_PNKit" Then
            Spread = "LIST_PN"

            If sqlFiltre <> "" Then
                sqlFiltre += " and kit > 0 "
            Else
                sqlFiltre = "where kit > 0"
            End If

        End If

        If IDSite <> -1 Then
            Return dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "REF.IDREF, REF.IDDESCRIPTION, REF.PN, DESCRIPTION.LIBELLE, ISNULL( (SELECT TOP 1 IDDEPOT FROM STOCK INNER JOIN RELATIONTIERS ON RELATIONTIERS.IDTIERS2 = STOCK.IDDEPOT WHERE STOCK.IDREF = REF.IDREF AND RELATIONTIERS.IDTIERS1 = " & IDSite.ToString & "), 0) AS IDDEPOT", "FROM REF LEFT OUTER JOIN DESCRIPTION ON DESCRIPTION.IDDESCRIPTION = REF.IDDESCRIPTION", Filtre, sqlFiltre, True, DisplayAll))
        Else
            Return dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "REF.IDREF, REF.IDDESCRIPTION, REF.PN, DESCRIPTION.LIBELLE, ISNULL( (SELECT TOP 1 IDDEPOT FROM STOCK WHERE STOCK.IDREF = REF.IDREF), 0) AS IDDEPOT", "FROM REF LEFT OUTER JOIN DESCRIPTION ON DESCRIPTION.IDDESCRIPTION = REF.IDDESCRIPTION", Filtre, sqlFiltre, True, DisplayAll))
        End If
    End Function

    ''' <summary>
    ''' Candidates to add as interchanges of IDPN: every REF except IDPN itself and the PNs already
    ''' linked to it as IDREF2.
    ''' </summary>
    Public Function getListeInterchangePossible(ByVal IDPN As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet
        Tool.setAccesBD(dbAccess)
        Return dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "REF.IDREF, REF.IDDESCRIPTION, ISNULL( (SELECT TOP 1 IDDEPOT FROM STOCK WHERE STOCK.IDREF = REF.IDREF), 0) AS IDDEPOT", "FROM REF LEFT OUTER JOIN DESCRIPTION ON DESCRIPTION.IDDESCRIPTION = REF.IDDESCRIPTION", Filtre, "WHERE REF.IDREF NOT IN (SELECT INTERCHANGE.IDREF2 FROM INTERCHANGE WHERE INTERCHANGE.IDREF1 = " & IDPN.ToString & ") AND IDREF <> " & IDPN.ToString, True, DisplayAll))
    End Function

    ''' <summary>
    ''' Current interchange targets of the IDRef field (not a parameter). Relations whose
    ''' TYPEINTERCHANGE.BLOQUANT is 1 are left out; a null BLOQUANT counts as 0.
    ''' </summary>
    Public Function getListeInterchanges(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet
        Tool.setAccesBD(dbAccess)
        Return dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "REF.IDREF, REF.IDDESCRIPTION, ISNULL( (SELECT TOP 1 IDDEPOT FROM STOCK WHERE STOCK.IDREF = REF.IDREF), 0) AS IDDEPOT", "FROM REF AS REF1 LEFT OUTER JOIN INTERCHANGE ON INTERCHANGE.IDREF1 = REF1.IDREF LEFT OUTER JOIN REF ON REF.IDREF = INTERCHANGE.IDREF2 LEFT OUTER JOIN DESCRIPTION ON REF.IDDESCRIPTION = DESCRIPTION.IDDESCRIPTION INNER JOIN RELATIONTYPEINTERCHANGE ON INTERCHANGE.IDRELATION = RELATIONTYPEINTERCHANGE.IDRELATION INNER JOIN TYPEINTERCHANGE ON RELATIONTYPEINTERCHANGE.IDTYPE1 = TYPEINTERCHANGE.IDTYPEINTERCHANGE", Filtre, "WHERE ISNULL(TYPEINTERCHANGE.BLOQUANT, 0) <> 1 AND INTERCHANGE.IDREF1 = " & IDRef.ToString, True, DisplayAll))
    End Function
    ''' <summary>
    ''' Same joins as getListeInterchanges but without the BLOQUANT filter, so blocking relations
    ''' are listed too.
    ''' </summary>
    Public Function getListeInterchangesAndObsoletes(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet
        Tool.setAccesBD(dbAccess)
        Dim sqlfiltre As String
        sqlfiltre = "WHERE INTERCHANGE.IDREF1 = " & IDRef.ToString

        Return dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "REF.IDREF, REF.IDDESCRIPTION, ISNULL( (SELECT TOP 1 IDDEPOT FROM STOCK WHERE STOCK.IDREF = REF.IDREF), 0) AS IDDEPOT", "FROM REF AS REF1 LEFT OUTER JOIN INTERCHANGE ON INTERCHANGE.IDREF1 = REF1.IDREF LEFT OUTER JOIN REF ON REF.IDREF = INTERCHANGE.IDREF2 LEFT OUTER JOIN DESCRIPTION ON REF.IDDESCRIPTION = DESCRIPTION.IDDESCRIPTION INNER JOIN RELATIONTYPEINTERCHANGE ON INTERCHANGE.IDRELATION = RELATIONTYPEINTERCHANGE.IDRELATION INNER JOIN TYPEINTERCHANGE ON RELATIONTYPEINTERCHANGE.IDTYPE1 = TYPEINTERCHANGE.IDTYPEINTERCHANGE", Filtre, sqlfiltre, True, DisplayAll))

    End Function
    ''' <summary>
    ''' Candidates to add as components of kit IDPN: every REF except IDPN itself and its current
    ''' KIT components.
    ''' </summary>
    Public Function getListeKitPossible(ByVal IDPN As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet
        Tool.setAccesBD(dbAccess)
        Return dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "REF.IDREF, REF.IDDESCRIPTION, ISNULL( (SELECT TOP 1 IDDEPOT FROM STOCK WHERE STOCK.IDREF = REF.IDREF), 0) AS IDDEPOT", "FROM REF LEFT OUTER JOIN DESCRIPTION ON DESCRIPTION.IDDESCRIPTION = REF.IDDESCRIPTION", Filtre, "WHERE REF.IDREF NOT IN (SELECT KIT.IDREF FROM KIT WHERE KIT.IDKIT = " & IDPN.ToString & ") AND IDREF <> " & IDPN.ToString, True, DisplayAll))
    End Function

    ''' <summary>
    ''' Units that could still be attached to IDPN: not already in UOMPN for it and different from
    ''' its base unit IDUOMBASE.
    ''' </summary>
    Public Function getListeUOMNonAffectes(ByVal IDPN As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet
        Tool.setAccesBD(dbAccess)
        Return dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "UOM.IDUOM,UOM.UNITEMESURE,UOM.COEF", "FROM UOM", Filtre, "WHERE UOM.IDUOM NOT IN (SELECT UOMPN.IDUOM FROM UOMPN WHERE UOMPN.IDREF = " & IDPN.ToString & ") AND UOM.IDUOM <> (SELECT IDUOMBASE FROM REF WHERE REF.IDREF = " & IDPN.ToString & ")", True, DisplayAll))
    End Function

    ''' <summary>
    ''' Characteristics not yet attached to this PN, queried directly without the spread layer.
    ''' </summary>
    Public Function getListeCaracteristiquePossible() As DataSet
        Tool.setAccesBD(dbAccess)
        Return dbAccess.executeRequeteSelect("SELECT CARACT.IDCARACT, CARACT.LIBELLE FROM CARACT WHERE CARACT.IDCARACT NOT IN (SELECT IDCARACT FROM CARACTREF WHERE IDREF = " & IDRef.ToString & ")")
    End Function

    ''' <summary>
    ''' Depots (TIERS rows with a DEPOT row) where IDPN has no STOCK row yet.
    ''' </summary>
    Public Function getListeDepotsNonAffectes(ByVal IDPN As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet
        Tool.setAccesBD(dbAccess)
        Return dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "TIERS.IDTIERS", "FROM TIERS INNER JOIN DEPOT ON DEPOT.IDTIERS = TIERS.IDTIERS", Filtre, "WHERE TIERS.IDTIERS NOT IN (SELECT STOCK.IDDEPOT FROM STOCK WHERE STOCK.IDREF = " & IDPN.ToString & ")", True, DisplayAll))
    End Function

    Public Function getPN() As DataSet
        Tool.setAccesBD(dbAccess)
        Return dbAccess.executeRequeteSelect("SELECT REF.IDREF, REF.PN, REF.IDDESCRIPTION FROM REF LEFT OUTER JOIN DESCRIPTION ON DESCRIPTION.IDDESCRIPTION = REF.IDDESCRIPTION")
    End Function

    ''' <summary>
    ''' Returns one row per requested PN. When flagInterchange is set, it returns one row per
    ''' non-blocking interchange target instead, with the target columns null for PNs without
    ''' targets because of the left join. IDPN needs at least one element, since IDPN(0) is read
    ''' unconditionally.
    ''' </summary>
    Public Function getInterchangePN(ByVal IDPN() As Integer, ByVal flagInterchange As Boolean, ByVal IDSite As Integer) As DataSet
        Dim PNstring As New StringBuilder
        Dim request As String

        ' Builds the IN list for the queries. Example: {4, 9, 12} gives "4, 9, 12".
        PNstring.Append(IDPN(0))
        For i As Integer = 1 To IDPN.GetUpperBound(0)
            PNstring.Append(", ").Append(IDPN(i))
        Next

        Tool.setAccesBD(dbAccess)
        If flagInterchange Then

            request = "SELECT REF.IDREF AS IDREF1, REF.KIT AS KIT1, REF.PN AS PN1, DESCRIPTION.LIBELLE AS DESC1, INTER.IDREF2, INTER.KIT2, INTER.PN2, INTER.DESC2, INTER.LIBELLE AS TYPEINTERCHANGE FROM REF LEFT OUTER JOIN DESCRIPTION ON DESCRIPTION.IDDESCRIPTION = REF.IDDESCRIPTION LEFT OUTER JOIN (SELECT INTERCHANGE.IDREF1 AS IDREF1, REF2.IDREF AS IDREF2, REF2.KIT AS KIT2, REF2.PN AS PN2, DESCRIPTION2.LIBELLE AS DESC2, RELATIONTYPEINTERCHANGE.LIBELLE FROM INTERCHANGE INNER JOIN REF AS REF2 ON REF2.IDREF = INTERCHANGE.IDREF2 INNER JOIN RELATIONTYPEINTERCHANGE ON INTERCHANGE.IDRELATION = RELATIONTYPEINTERCHANGE.IDRELATION INNER JOIN TYPEINTERCHANGE ON RELATIONTYPEINTERCHANGE.IDTYPE1 = TYPEINTERCHANGE.IDTYPEINTERCHANGE LEFT OUTER JOIN DESCRIPTION AS DESCRIPTION2 ON DESCRIPTION2.IDDESCRIPTION = REF2.IDDESCRIPTION WHERE "
            ' IDSite 0 means no site filter. Otherwise an interchange target is kept only when it
            ' has a STOCK row in a depot linked to the site through RELATIONTIERS.
            If IDSite = 0 Then
                request = request & "INTERCHANGE.IDREF1 IN(" & PNstring.ToString & ") AND (ISNULL(TYPEINTERCHANGE.BLOQUANT, 0) <> 1) ) AS INTER ON REF.IDREF = INTER.IDREF1 WHERE REF.IDREF IN(" & PNstring.ToString & ")"
            Else
                request = request & "ISNULL((SELECT TOP 1 IDDEPOT FROM STOCK INNER JOIN RELATIONTIERS ON RELATIONTIERS.IDTIERS2 = STOCK.IDDEPOT WHERE STOCK.IDREF = REF2.IDREF AND RELATIONTIERS.IDTIERS1 = " & IDSite & " ), 0) <> 0 AND INTERCHANGE.IDREF1 IN(" & PNstring.ToString & ") AND (ISNULL(TYPEINTERCHANGE.BLOQUANT, 0) <> 1) ) AS INTER ON REF.IDREF = INTER.IDREF1 WHERE REF.IDREF IN(" & PNstring.ToString & ")"
            End If
        Else
            request = "SELECT REF.IDREF AS IDREF1, REF.KIT AS KIT1, REF.PN AS PN1, DESCRIPTION.LIBELLE AS DESC1 FROM REF LEFT JOIN DESCRIPTION ON DESCRIPTION.IDDESCRIPTION = REF.IDDESCRIPTION WHERE REF.IDREF IN(" & PNstring.ToString & ")"
        End If
        Return dbAccess.executeRequeteSelect(request)
    End Function

#Region "qty and available stock managment"

    ''' <summary>
    ''' Returns a CInfosWithCertif, typed as Object. It holds getInfosStock's dataset and, for each
    ''' distinct IDLIGNEENTREE in its DEPOT table, the receipt-line certification loaded with
    ''' eCertifFrom.RECE.
    ''' </summary>
    Public Function getInfosStockWithCertif() As Object
        Dim cert As New CInfosWithCertif
        cert.dts = getInfosStock()
        Dim certs As New Dictionary(Of Integer, CCert)
        For Each r As DataRow In cert.dts.Tables("DEPOT").Rows
            Dim id As Integer = CInt(r("IDLIGNEENTREE"))
            ' Several stock rows can come from the same entry line, so each line's certification
            ' is loaded only once.
            If certs.ContainsKey(id) Then
                Continue For
            End If
            Dim ligneRec As New CLigneReceipt
            ligneRec.IDLigne = id
            ligneRec.setAccesBD(dbAccess)
            ligneRec.getCertifications(CLigneReceipt.eCertifFrom.RECE)
            ' The dictionary stores the result of Copy() rather than ligneRec.Certif itself.
            certs.Add(id, ligneRec.Certif.Copy())
        Next
        cert.dic = certs
        Return cert
    End Function

    ''' <summary>
    ''' Same pattern for vendor prices. For each distinct IDPRIXCAT in the first table of
    ''' getInfosVendors, it loads one CCertif_prixCat result, which means one load per price line.
    ''' </summary>
    Public Function getInfosVendorsWithCertif(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As CInfosWithCertif
        Dim cert As New CInfosWithCertif
        cert.dts = getInfosVendors(Spread, Filtre, IDUser, DisplayAll)
        Dim certs As New Dictionary(Of Integer, CCert)

        For Each r As DataRow In cert.dts.Tables(0).Rows
            Dim id As Integer = CInt(r("IDPRIXCAT"))
            If certs.ContainsKey(id) Then
                Continue For
            End If
            Dim certifPrixCat As New CCertif_prixCat(dbAccess)
            certs.Add(id, certifPrixCat.load(id))
        Next
        cert.dic = certs
        Return cert
    End Function

    ''' <summary>
    ''' Vendor price lines for this PN with the vendor's approval state from vvendorcertification.
    ''' Lines whose price is null or zero are excluded.
    ''' </summary>
    Public Function getInfosVendors(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet
        Tool.setAccesBD(dbAccess)

        Return dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "PRIXCAT.IDDEVISE, CATALOGUE.IDTIERS, PRIXCAT.IDCOND, PRIXCAT.IDUOM, prixcat.IDPRIXCAT, vc.approved",
                                                                     "FROM PRIXCAT LEFT JOIN CATALOGUE ON CATALOGUE.IDCAT = PRIXCAT.IDCAT LEFT JOIN TIERS ON TIERS.IDTIERS = CATALOGUE.IDTIERS LEFT JOIN DEVISE ON PRIXCAT.IDDEVISE = DEVISE.IDDEVISE LEFT JOIN INFOSFOUR ON TIERS.IDTIERS = INFOSFOUR.IDTIERS LEFT JOIN COND ON PRIXCAT.IDCOND = COND.IDCOND left join vvendorcertification vc on vc.idtiers = catalogue.idtiers LEFT JOIN UOM ON PRIXCAT.IDUOM = UOM.IDUOM ",
                                                                     Filtre,
                                                                     "WHERE ISNULL(PRIXCAT.PRIX, 0) <> 0 AND CATALOGUE.IDREF =  " & IDRef.ToString,
                                                                     True, DisplayAll))

    End Function

    ''' <summary>
    ''' Returns the stock-by-line view for this PN as table DEPOT. When DEPOT has rows, the dataset
    ''' also holds the SITE subtotals, a Certifications table for those lines, and a SiteDepots
    ''' relation from SITE.IDSITE to DEPOT.IDSITE. With no rows, only the empty DEPOT table is
    ''' returned, so callers must not expect SITE or Certifications then.
    ''' </summary>
    Public Function getInfosStock() As DataSet
        Dim resultat As New DataSet
        Dim sbdetails As New StringBuilder
        Dim sbdepots As New StringBuilder

        Dim t1 As DataTable = dbAccess.executeRequeteSelect("select * from DETAILSTOCKPARLGNE_PNINFO_SUBLINE where IDREF =" & IDRef.ToString).Tables(0).Copy
        t1.TableName = "DEPOT"

        If t1.Rows.Count > 0 Then
            ' Appends every id except the last followed by ", ", then the last id alone, so the IN
            ' list has no trailing comma.
            For i As Integer = 0 To t1.Rows.Count - 2
                sbdetails.Append(t1.Rows(i)("IDLIGNEENTREE")).Append(", ")
                sbdepots.Append(t1.Rows(i)("IDDEPOT")).Append(", ")
            Next
            sbdetails.Append(t1.Rows(t1.Rows.Count - 1)("IDLIGNEENTREE"))
            sbdepots.Append(t1.Rows(t1.Rows.Count - 1)("IDDEPOT"))

            Dim t2 As DataTable = dbAccess.executeRequeteSelect("SELECT LGNE.IDLGNE, CERTIFICATION.IDCERTIFICATION, CERTIFICATION.LIBELLE, CERTIF_LGNE.FICHIER FROM LGNE INNER JOIN CERTIF_LGNE ON LGNE.IDLGNE = CERTIF_LGNE.IDDOCPARENT LEFT JOIN CERTIFICATION ON CERTIF_LGNE.IDCERTIF = CERTIFICATION.IDCERTIFICATION WHERE LGNE.IDLGNE IN (" & sbdetails.ToString & ")").Tables(0).Copy
            t2.TableName = "Certifications"
            Dim t3 As DataTable = dbAccess.executeRequeteSelect("select * from DETAILSTOCKPARLGNE_PNINFO_SUBTOTAL where IDREF =" & IDRef.ToString).Tables(0).Copy
            t3.TableName = "SITE"
            resultat.Tables.Add(t3)
            resultat.Tables.Add(t1)
            resultat.Tables.Add(t2)
            ' Relations.Add creates constraints by default, so every DEPOT.IDSITE must have a
            ' matching SITE row and SITE.IDSITE must be unique, or the call throws.
            resultat.Relations.Add("SiteDepots", resultat.Tables("SITE").Columns("IDSITE"), resultat.Tables("DEPOT").Columns("IDSITE"))
        Else
            resultat.Tables.Add(t1)
        End If
        Return resultat
    End Function

    ''' <summary>
    ''' Default available lines for one PN at one site, read from LIGNEDISPOPARDEFAUT.
    ''' </summary>
    Public Function getInfosQteStock(ByVal IDPN As Integer, ByVal IDSite As Integer) As DataSet
        Tool.setAccesBD(dbAccess)
        Return dbAccess.executeRequeteSelect("SELECT * FROM LIGNEDISPOPARDEFAUT WHERE IDREF = " & IDPN.ToString & " AND IDSITE = " & IDSite.ToString)
    End Function
    Public Function ModifyPrice(ByVal Idlgne As Integer, price As Decimal, iddevise As Integer) As Boolean
        dbAccess.executeRequeteSelect("UPDATE LGNE set iddevise=" & iddevise & ", prix=" & price & " where idlgne=" & Idlgne & "")
        Return True
    End Function
    ''' <summary>
    ''' Returns the number of LGNESTOCK rows for the PN, not a summed quantity.
    ''' </summary>
    Public Function getQteEnStock(ByVal IDPN As Integer) As Integer
        Return CInt(dbAccess.executeRequeteSelectUnique("SELECT COUNT(*) FROM LGNESTOCK WHERE IDREF=" & IDPN.ToString))
    End Function

    ''' <summary>
    ''' Per-UOM variant of getInfosQteStock, read from LIGNEDISPOPARDEFAUTPARUOM; the array overload
    ''' below builds on it.
    ''' </summary>
    Public Function getInfosQteStockParUOM(ByVal IDPN As Integer, ByVal IDSite As Integer) As DataSet
        Tool.setAccesBD(dbAccess)
        Return dbAccess.executeRequeteSelect("SELECT * FROM LIGNEDISPOPARDEFAUTPARUOM WHERE IDREF = " & IDPN.ToString & " AND IDSITE = " & IDSite.ToString)
    End Function

    ''' <summary>
    ''' Calls the array overload, then loads each distinct nonzero idlgnecertif once through
    ''' CCertif_lgne and flags that certificate as isFromOtherTable before storing it.
    ''' </summary>
    Public Function getInfosQteStockWithCertif(ByVal idpn As Integer(), ByVal idsite As Integer) As CDatasetWithCertif
        Dim ds As DataSet = getInfosQteStock(idpn, idsite)
        Dim diclgnecertif As New Dictionary(Of Integer, CCert)
        For Each r As DataRow In ds.Tables(0).Rows
            Dim idlgnecertif As Integer = CInt(r("idlgnecertif"))
            ' 0 means the row has no certificate line; a repeated id is already in the dictionary.
            If idlgnecertif = 0 OrElse diclgnecertif.ContainsKey(idlgnecertif) Then
                Continue For
            End If
            Dim certifLgne As New CCertif_lgne(dbAccess)
            Dim cert As CCert = certifLgne.load(idlgnecertif)
            cert.isFromOtherTable = True
            diclgnecertif.Add(idlgnecertif, cert)

        Next
        Dim resultat As New CDatasetWithCertif
        resultat.dts = ds
        resultat.certifs = diclgnecertif
        Return resultat
    End Function

    ''' <summary>
    ''' Runs the per-UOM query once per PN and merges every result into the first dataset, so one
    ''' table ends up with the rows of all PNs. IDPN must not be empty, because the loop starts with
    ''' IDPN(0).
    ''' </summary>
    Public Function getInfosQteStock(ByVal IDPN() As Integer, ByVal IDSite As Integer) As DataSet
        Dim Resultat As New DataSet
        Dim tempo As DataSet
        Dim PNstring As New StringBuilder

        PNstring.Append(IDPN(0))
        For i As Integer = 1 To IDPN.GetUpperBound(0)
            PNstring.Append(", ").Append(IDPN(i))
        Next

        Tool.setAccesBD(dbAccess)

        For i As Integer = 0 To IDPN.GetUpperBound(0)
            tempo = New DataSet()
            tempo = getInfosQteStockParUOM(IDPN(i), IDSite)

            If i = 0 Then
                ' The first result becomes the container; each later table is merged into it by
                ' table name, which matches because every table comes from the same query.
                Resultat = tempo
            Else
                Resultat.Merge(tempo.Tables(0))
            End If
        Next
        Return Resultat
    End Function

#End Region

#Region "Vendor : purchase orders / quotatoins / RFQs"

    ''' <summary>
    ''' Repair catalogue lines for this PN with their currency, service (PRESTATION) and UOM ids,
    ''' through the spread filter.
    ''' </summary>
    Public Function getInfosVendorsRepair(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet
        Tool.setAccesBD(dbAccess)
        Return dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "PRIXCATREPARATION.IDDEVISE, CATALOGUEREPARATION.IDTIERS, PRIXCATREPARATION.IDPRESTATION, PRIXCATREPARATION.IDUOM", "FROM PRIXCATREPARATION LEFT JOIN CATALOGUEREPARATION ON CATALOGUEREPARATION.IDCAT = PRIXCATREPARATION.IDCAT LEFT JOIN TIERS ON TIERS.IDTIERS = CATALOGUEREPARATION.IDTIERS LEFT JOIN DEVISE ON PRIXCATREPARATION.IDDEVISE = DEVISE.IDDEVISE LEFT JOIN INFOSFOUR ON TIERS.IDTIERS = INFOSFOUR.IDTIERS LEFT JOIN PRESTATION ON PRIXCATREPARATION.IDPRESTATION = PRESTATION.IDPRESTATION LEFT JOIN UOM ON PRIXCATREPARATION.IDUOM = UOM.IDUOM ", Filtre, "WHERE CATALOGUEREPARATION.IDREF =  " & IDRef.ToString, True, DisplayAll))
    End Function

    'par PN
    Public Sub getCatalogue(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, Optional ByVal DisplayAll As Boolean = False)
        ' Fills Catalogue with one CPriceList per row of the price-list query for this PN, each
        ' with its certification. Optional columns are read only when the spread returned them.
        ' With no rows, Catalogue keeps its previous value.
        Dim ds As DataSet
        Dim i As Integer

        Dim pc As New CPriceList
        pc.setAccesBD(dbAccess)
        ds = pc.getPriceList(0, IDRef, Spread, Filtre, IDUser, DisplayAll)
        If ds.Tables(0).Rows.Count > 0 Then
            ReDim Catalogue(ds.Tables(0).Rows.Count - 1)
            For i = 0 To ds.Tables(0).Rows.Count - 1
                Catalogue(i) = New CPriceList()
                Catalogue(i).IDCat = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("IDCAT"), 0)
                Catalogue(i).IDPrixCat = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("IDPRIXCAT"), 0)
                Catalogue(i).IDTiers = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("IDTIERS"), 0)
                Catalogue(i).Code = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("CODE"), "")
                Catalogue(i).Nom = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("NOM"), "")
                If (ds.Tables(0).Columns.Contains("LIBELLE")) Then Catalogue(i).Description = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("LIBELLE"), "")
                If (ds.Tables(0).Columns.Contains("MOQ")) Then Catalogue(i).MOQ = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("MOQ"), 0)
                If (ds.Tables(0).Columns.Contains("IDCOND")) Then Catalogue(i).IDCond = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("IDCOND"), 0)
                If (ds.Tables(0).Columns.Contains("IDUOM")) Then Catalogue(i).IDUOM = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("IDUOM"), 0)
                If (ds.Tables(0).Columns.Contains("BORNEMIN")) Then Catalogue(i).BorneMin = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("BORNEMIN"), 0)
                If (ds.Tables(0).Columns.Contains("BORNEMAX")) Then Catalogue(i).BorneMax = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("BORNEMAX"), 0)
                If (ds.Tables(0).Columns.Contains("PRIX")) Then Catalogue(i).Prix = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("PRIX"), 0)
                If (ds.Tables(0).Columns.Contains("IDDEVISE")) Then Catalogue(i).IDDevise = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("IDDEVISE"), 0)
                If (ds.Tables(0).Columns.Contains("DELAIS")) Then Catalogue(i).Delais = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("DELAIS"), 0)
                If (ds.Tables(0).Columns.Contains("DATEPRIX")) Then Catalogue(i).DatePrix = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("DATEPRIX"), Nothing)
                ' issupplier is read with no column check and no DBNull default, so the price-list
                ' query must always return it non-null.
                Catalogue(i).isSupplier = CBool(ds.Tables(0).Rows(i)("issupplier"))

                ' One getCertif call per price line; the copied result is kept on the line.
                Catalogue(i).Certif = pc.getCertif(Catalogue(i).IDPrixCat).Copy()
            Next
        End If
        ds = Nothing
    End Sub
#End Region

    'par PN
    Public Sub GetInfosKit(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, Optional ByVal DisplayAll As Boolean = True)
        ' Fills ComponentsKit from CComponentKit.getListe for this kit. Each component then loads
        ' its own UOM and characteristics through further database calls. With no rows, the array
        ' keeps its previous value.
        Dim i As Integer
        Dim ds As DataSet
        Dim CPNKit As New CComponentKit
        Dim uomTool As CUOM


        CPNKit.setAccesBD(dbAccess)
        ds = CPNKit.getListe(IDRef, Spread, Filtre, IDUser, DisplayAll)
        If ds.Tables(0).Rows.Count > 0 Then
            uomTool = New CUOM
            uomTool.setAccesBD(dbAccess)

            ReDim ComponentsKit(ds.Tables(0).Rows.Count - 1)
            For i = 0 To ds.Tables(0).Rows.Count - 1
                ComponentsKit(i) = New CComponentKit()
                ComponentsKit(i).IDRef = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("IDREF"), 0)
                If (ds.Tables(0).Columns.Contains("PN")) Then ComponentsKit(i).PN = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("PN"), 0)
                If (ds.Tables(0).Columns.Contains("QTE")) Then ComponentsKit(i).Qte = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("QTE"), 0)
                If (ds.Tables(0).Columns.Contains("IDUOM")) Then ComponentsKit(i).IDUOM = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("IDUOM"), 0)
                If (ds.Tables(0).Columns.Contains("RANG")) Then ComponentsKit(i).RANG = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("RANG"), 0)
                ComponentsKit(i).setAccesBD(dbAccess)
                ComponentsKit(i).getUOM()
                ComponentsKit(i).getCaracteristiques(IDRef, True)
            Next
        End If
        ds = Nothing
    End Sub

    'par PN
    Public Function GetInfosKit(ByVal IDPN As Integer) As Integer()
        ' Returns the component ids of kit IDPN. When the kit has no components, PNs is never
        ' ReDim'd and the function returns Nothing.
        Dim dt As DataTable = dbAccess.executeRequeteSelect("SELECT KIT.IDREF FROM KIT WHERE KIT.IDKIT = " & IDPN.ToString).Tables(0)
        Dim i As Integer
        Dim PNs() As Integer

        If dt.Rows.Count > 0 Then
            ReDim PNs(dt.Rows.Count - 1)
            For i = 0 To dt.Rows.Count - 1
                PNs(i) = Converter.ConvertDBNull(dt.Rows(i)("IDREF"), 0)
            Next
        End If
        dt = Nothing
        Return PNs
    End Function

#Region " UOM management "

    ''' <summary>
    ''' Unit list for this PN from CUOM.getListe. When that list is empty, the UOM row with id 1 is
    ''' returned instead.
    ''' </summary>
    Public Function GetListeUOM() As DataSet
        Dim uomTool As New CUOM
        Dim Ret As DataSet
        uomTool.setAccesBD(dbAccess)
        Ret = uomTool.getListe(IDRef)
        If Ret.Tables(0).Rows.Count = 0 Then
            Ret = dbAccess.executeRequeteSelect("SELECT IDUOM, LIBELLE FROM UOM WHERE IDUOM=" & 1)
        End If
        Return Ret
    End Function

    'par PN
    Public Sub GetInfosOtherUOM(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, Optional ByVal DisplayAll As Boolean = False, Optional ByVal getUOMBase As Boolean = False)
        ' Fills the UOM array. With getUOMBase True it uses CUOM's unfiltered list for the PN;
        ' otherwise it uses the spread query. Optional columns are read only when present, and
        ' with no rows the array keeps its previous value.
        Dim i As Integer
        Dim ds As DataSet
        Dim uoma As New CUOM

        uoma.setAccesBD(dbAccess)
        If getUOMBase Then
            ds = uoma.getListe(IDRef)
        Else
            ds = uoma.getListe(IDRef, Spread, Filtre, IDUser, DisplayAll)
        End If
        If ds.Tables(0).Rows.Count > 0 Then
            ReDim UOM(ds.Tables(0).Rows.Count - 1)
            For i = 0 To ds.Tables(0).Rows.Count - 1
                UOM(i) = New CUOM()
                UOM(i).IDUOM = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("IDUOM"), 0)
                If (ds.Tables(0).Columns.Contains("LIBELLE")) Then UOM(i).UOM = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("LIBELLE"), "")
                If (ds.Tables(0).Columns.Contains("VALEUR")) Then UOM(i).Valeur = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("VALEUR"), 0)
                If (ds.Tables(0).Columns.Contains("COEFUOM")) Then UOM(i).COEFUOM = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("COEFUOM"), 0)
                If (ds.Tables(0).Columns.Contains("DIVISIBLE")) Then UOM(i).Divisible = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("DIVISIBLE"), False)
                If (ds.Tables(0).Columns.Contains("UNITEMESURE")) Then UOM(i).unite = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("UNITEMESURE"), "")
                If (ds.Tables(0).Columns.Contains("COEF")) Then UOM(i).coef = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("COEF"), 0)
                If (ds.Tables(0).Columns.Contains("COEFBASE")) Then UOM(i).COEFBASE = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("COEFBASE"), 0)
            Next
        End If
        ds = Nothing
    End Sub

#End Region

#Region "Averrant bug fix in quantities on transactions concerning a PN"

    ''' <summary>
    ''' Recomputes the reservations of every customer order line that reserves entry lines of this
    ''' PN. Each line gets its ordered quantity converted to the base UOM. Example: QTE 10 in a
    ''' selling UOM whose UOMPN.VALEUR is 5 gives 2; with no UOMPN row the divisor is 1 and the
    ''' quantity stays 10.
    ''' </summary>
    Private Sub ConvertUOMBaseReseStock(ByVal idOldUOMBase As Integer)
        Dim request As String = "select distinct resestock.idlgncmdclient, lgncmdclient.QTE /isnull((select valeur from uompn where idref = " & Me.IDRef & " and iduom = lgncmdclient.iduomv),1) as qteuombase, " _
            & "lgncmdclient.IDTIERSORIGINE, lgncmdclient.IDCOND, lgncmdclient.IDUOMA, lgncmdclient.selection " _
            & "from resestock left join lgne on lgne.idlgne = resestock.idlgne left join lgncmdclient on lgncmdclient.idlgncmdclient = resestock.idlgncmdclient " _
            & "where resestock.idlgncmdclient in (select distinct idlgncmdclient from resestock left join lgne on lgne.idlgne = resestock.idlgne " _
            & "where lgne.idref = " & Me.IDRef & ") group by resestock.idlgncmdclient,lgncmdclient.iduomv,lgncmdclient.QTE,lgncmdclient.IDTIERSORIGINE,lgncmdclient.IDCOND,lgncmdclient.IDUOMA,lgncmdclient.selection "

        ' The inner select keeps order lines with any reservation on an entry line of this PN; the
        ' grouping gives one row per order line.
        Dim ds As DataSet = dbAccess.executeRequeteSelect(request)

        For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
            Dim ligne As New CLigneRequisition
            ligne.setAccesBD(dbAccess)

            Dim IDLgncmdclient As Integer = CInt(ds.Tables(0).Rows(i)("IDLGNCMDCLIENT"))
            Dim qtenew As Decimal = CDec(ds.Tables(0).Rows(i)("QTEUOMBASE"))
            Dim conditionnement As Integer = CInt(ds.Tables(0).Rows(i)("IDCOND"))
            Dim idUomA As Integer = CInt(ds.Tables(0).Rows(i)("IDUOMA"))
            Dim idclient As Integer = CInt(ds.Tables(0).Rows(i)("IDTIERSORIGINE"))
            Dim selection As Boolean = CBool(ds.Tables(0).Rows(i)("Selection"))

            ligne.RecomputeResaForThisLgnCMDClient(IDLgncmdclient, qtenew, IDRef, conditionnement, idclient, idUomA, selection)
        Next
    End Sub

    ''' <summary>
    ''' Converts the stored quantities of LGNE, LGNS and LGNFACTURE lines for this PN to the current
    ''' base UOM through CUOMConverter, then recomputes reservations. Returns True when the three
    ''' converters together report more than zero.
    ''' </summary>
    Public Function ConvertUOMBase(ByVal IDUser As Integer, ByVal idOldUOMBase As Integer) As Boolean
        Dim count As Integer = 0
        Dim arr As New ArrayList
        arr.Add(New CUOMConverter("LGNE", "QTE", "QTEUOMBASE", "VLGNE_CALCULUOM", Me.IDRef))
        arr.Add(New CUOMConverter("LGNS", "QTE", "QTEUOMBASE", "VLGNS_CALCULUOM", Me.IDRef))
        arr.Add(New CUOMConverter("LGNFACTURE", "QTE", "QTEUOMBASE", "VLGNFACTURE_CALCULUOM", Me.IDRef))

        For Each uomConverter As CUOMConverter In arr
            uomConverter.setAccesBD(dbAccess)
            count = count + uomConverter.ConvertUOMBase()
        Next
        ' The reservation step runs after all three table conversions, whatever count they
        ' returned.
        ConvertUOMBaseReseStock(idOldUOMBase)

        Return count > 0
    End Function

#End Region

    ''' <summary>
    ''' Inserts this PN as a new REF row, then saves every child list against the new id. Throws
    ''' DuplicateNameException when another REF already uses the same PN.
    ''' </summary>
    Public Sub SaveNew(ByVal IDUser As Integer)
        If Me.DejaPresent Then Throw New DuplicateNameException()

        Tool.setAccesBD(dbAccess)
        ' IDRef is replaced before anything else, so the REF insert and every child save below use
        ' the new id.
        Me.IDRef = Tool.getFirstID("REF", "IDREF")
        ' Each character listed in BD_InterfChar is removed from a local copy of PN. That copy
        ' goes into TRIM while the PN column keeps the original. Example: if the setting held
        ' "-/", "AB-12/3" would give a TRIM of "AB123".
        Dim BD_InterfCar As String = Me.Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT VALEUR FROM PTEDONNEEDIVERS WHERE NOM = 'BD_InterfChar'"), "")
        Dim PN As String = Me.PN
        If Not BD_InterfCar Is Nothing Then
            For i As Integer = 0 To BD_InterfCar.Length - 1
                PN = PN.Replace(BD_InterfCar(i), "")
            Next
        End If
        Me.StringBuilder = New StringBuilder()
        Me.StringBuilder.Append("INSERT INTO REF(IDREF, IDDESCRIPTION, IDFAMILLE, PN, SUIVIPEREMPTION, SUIVITPSSTOCK, SERIALISE, REPARABLE, INGREDIENT, DANGEREUX, OUTILLAGE, CALIBRAGE, KIT, ETOPS, CIVIL, MILITAIRE, GO, HAUTEUR, LARGEUR, LONGUEUR, IDUNITEDIM, POIDS, IDUNITEPOIDS, HAUTEURBOITE, LARGEURBOITE, LONGUEURBOITE, IDUNITEDIMBOITE, POIDSBOITE, IDUNITEPOIDSBOITE, BOITE, IDMILSPEC, IDOTANSPEC, IDAUTRESPEC, IDLICENCEIMPORT, IDTITRETARIF, IDDOCUMENTATION, NUMDOCUMENTATION, IDFABRICANT, IDCHAPITREATA, COMMENTPOTAUTO, IDUOMBASE, TRIM, [USER], DATE, UNITCANBESPLIT, ROTABLE, UNITCANBECOMBINED, COMMENTAIRE) VALUES(")
        Me.StringBuilder.Append(Me.IDRef).Append(", ")
        Me.StringBuilder.Append(Me.IDDescription).Append(", ")
        ' Text values are written between double quotes with embedded double quotes doubled.
        ' Example: a PN of A"1 becomes "A""1".
        Me.StringBuilder.Append(Me.IDFamille).Append(", """)
        Me.StringBuilder.Append(Replace(Me.PN, """", """""")).Append(""", ")
        ' Convert.ToSingle turns True into 1 and False into 0 for the flag columns.
        Me.StringBuilder.Append(Convert.ToSingle(Me.SuiviPeremption)).Append(", ")
        Me.StringBuilder.Append(Convert.ToSingle(Me.SuiviTempsStockage)).Append(", ")
        Me.StringBuilder.Append(Convert.ToSingle(Me.Serialise)).Append(", ")

        ' When Reparable is True, every PN listed as an interchange target of this one is marked
        ' repairable as well. Clearing the flag does not reset those targets.
        If Reparable Then
            dbAccess.executeRequeteAction("update ref set reparable = " & Convert.ToSingle(Me.Reparable) & " where idref in (select idref2 from interchange where idref1 = " & IDRef & ") ")
        End If

        Me.StringBuilder.Append(Convert.ToSingle(Me.Reparable)).Append(", ")
        Me.StringBuilder.Append(Convert.ToSingle(Me.Ingredient)).Append(", ")
        Me.StringBuilder.Append(Convert.ToSingle(Me.Dangereux)).Append(", ")
        Me.StringBuilder.Append(Convert.ToSingle(Me.Outillage)).Append(", ")
        Me.StringBuilder.Append(Convert.ToSingle(Me.Calibrage)).Append(", ")
        Me.StringBuilder.Append(Convert.ToSingle(Me.Kit)).Append(", ")
        Me.StringBuilder.Append(Convert.ToSingle(Me.ETOPS)).Append(", ")
        Me.StringBuilder.Append(Convert.ToSingle(Me.Civil)).Append(", ")
        Me.StringBuilder.Append(Convert.ToSingle(Me.Militaire)).Append(", ")
        Me.StringBuilder.Append(Me.GoNoGoGoIf).Append(", ")
        Me.StringBuilder.Append(Me.Dimensions.Hauteur).Append(", ")
        Me.StringBuilder.Append(Me.Dimensions.Largeur).Append(", ")
        Me.StringBuilder.Append(Me.Dimensions.Longueur).Append(", ")
        Me.StringBuilder.Append(Me.Dimensions.IDUniteDimension).Append(", ")
        Me.StringBuilder.Append(Me.Dimensions.Poids).Append(", ")
        Me.StringBuilder.Append(Me.Dimensions.IDUnitePoids).Append(", ")
        Me.StringBuilder.Append(Me.Dimensions.HauteurBoite).Append(", ")
        Me.StringBuilder.Append(Me.Dimensions.LargeurBoite).Append(", ")
        Me.StringBuilder.Append(Me.Dimensions.LongueurBoite).Append(", ")
        Me.StringBuilder.Append(Me.Dimensions.IDUniteDimensionBoite).Append(", ")
        Me.StringBuilder.Append(Me.Dimensions.PoidsBoite).Append(", ")
        Me.StringBuilder.Append(Me.Dimensions.IDUnitePoidsBoite).Append(", ")
        Me.StringBuilder.Append(Convert.ToSingle(Me.Dimensions.Box)).Append(", ")
        Me.StringBuilder.Append((Me.IDMilSpec)).Append(", ")
        Me.StringBuilder.Append((Me.IDOTANSpec)).Append(", ")
        Me.StringBuilder.Append((Me.IDAutreSpec)).Append(", ")
        Me.StringBuilder.Append((Me.IDLicenceImport)).Append(", ")
        Me.StringBuilder.Append((Me.IDTitreTarifDouane)).Append(", ")
        Me.StringBuilder.Append((Me.IDDocumentation)).Append(", """)
        Me.StringBuilder.Append(Replace(Me.NumeroDocumentation, """", """""")).Append(""", ")
        Me.StringBuilder.Append(Me.IDFabricant).Append(", ")
        Me.StringBuilder.Append(Me.IDATA).Append(", """)
        Me.StringBuilder.Append(Replace(Me.CommentPotAuto, """", """""")).Append(""", ")
        Me.StringBuilder.Append(Me.IDUOMBase).Append(", """)
        Me.StringBuilder.Append(Replace(PN, """", """""")).Append(""", ")
        Me.StringBuilder.Append(IDUser).Append(", """)
        ' The current date is written with the current culture's format, between double quotes
        ' like the text values.
        Me.StringBuilder.Append(Date.Now).Append(""", ")
        Me.StringBuilder.Append(Convert.ToSingle(Me.UnitCanBeSplit)).Append(", ")
        Me.StringBuilder.Append(Convert.ToSingle(Me.Rotable)).Append(", ")
        Me.StringBuilder.Append(Convert.ToSingle(Me.UnitCanBeCombined)).Append(", """)
        Me.StringBuilder.Append(Replace(Me.Commentaire, """", """""")).Append(""")")
        dbAccess.executeRequeteAction(Me.StringBuilder.ToString)

        ' Child lists are saved only after the REF row exists. Kit components are saved only when
        ' Kit is True, and the catalogue receives the new IDRef.
        Me.EnregistrePotentiels(IDUser)
        Me.EnregistreInterchanges(IDUser)
        If Me.Kit Then Me.EnregistreComponentsKit(IDUser)
        Me.EnregistreUOM(IDUser)
        Me.EnregistreEffectivites(IDUser)
        Me.EnregistreCaracteristiques(IDUser)
        Me.EnregistreDepots(IDUser)
        Me.EnregistreCatalogue(IDUser, Me.IDRef)
    End Sub

    ''' <summary>
    ''' Deletes this PN when Tool.DejaUtilise reports no usage, and returns that usage list when it
    ''' reports some; nothing is deleted in that case. After a delete, ret was never assigned, so
    ''' the function returns Nothing.
    ''' </summary>
    Public Function del() As ArrayList
        Dim usage As ArrayList
        Dim ret As ArrayList

        Dim fm As New CFileManager_SPM()

        If PN = "" Then
            PN = CStr(dbAccess.executeRequeteSelectUnique("select pn from ref where idref = " & IDRef))
        End If
        Tool.setAccesBD(dbAccess)
        usage = Tool.DejaUtilise(Me.IDRef, "REF")
        If usage.Count > 0 Then
            ret = usage
        Else
            Try
                ' A PN with no photo folder is still deleted, because DirectoryNotFoundException
                ' from deleteFolder is ignored. Other exceptions stop the delete before any row is
                ' removed.
                fm.deleteFolder(PN)
            Catch ex As DirectoryNotFoundException

            End Try
            Me.StringBuilder = New StringBuilder()
            Me.StringBuilder.Append("DELETE FROM REFEFFECTIVITE WHERE REFEFFECTIVITE.IDREF = ").Append(Me.IDRef)
            dbAccess.executeRequeteAction(Me.StringBuilder.ToString)
            Me.StringBuilder = New StringBuilder()
            Me.StringBuilder.Append("DELETE FROM REF WHERE REF.IDREF = ").Append(Me.IDRef)
            dbAccess.executeRequeteAction(Me.StringBuilder.ToString)
            Me.StringBuilder = New StringBuilder()
            Me.StringBuilder.Append("DELETE FROM POTAUTO WHERE POTAUTO.IDREF = ").Append(Me.IDRef)
            dbAccess.executeRequeteAction(Me.StringBuilder.ToString)
            Me.StringBuilder = New StringBuilder()
            Me.StringBuilder.Append("DELETE FROM INTERCHANGE WHERE INTERCHANGE.IDREF1 = ").Append(Me.IDRef)
            dbAccess.executeRequeteAction(Me.StringBuilder.ToString)
            ' Uses the Kit field as held by this object, so KIT rows where this PN is the kit are
            ' removed only when Kit was loaded or set to True.
            If Kit Then
                Me.StringBuilder = New StringBuilder()
                Me.StringBuilder.Append("DELETE FROM KIT WHERE IDKIT = ").Append(Me.IDRef)
                dbAccess.executeRequeteAction(Me.StringBuilder.ToString)
            End If
            Me.StringBuilder = New StringBuilder()
            Me.StringBuilder.Append("DELETE FROM UOMPN WHERE UOMPN.IDREF = ").Append(Me.IDRef)
            dbAccess.executeRequeteAction(Me.StringBuilder.ToString)
            Me.StringBuilder = New StringBuilder()
            Me.StringBuilder.Append("DELETE FROM STOCK WHERE STOCK.IDREF = ").Append(Me.IDRef)
            dbAccess.executeRequeteAction(Me.StringBuilder.ToString)
        End If
        Return ret
    End Function

    ''' <summary>
    ''' Updates the existing REF row, then reconciles every child list. Unlike SaveNew, kit
    ''' components are saved whatever Kit holds, and the catalogue is saved with newidref left at 0.
    ''' </summary>
    Public Sub modify(ByVal IDUser As Integer)
        ' Same duplicate check as SaveNew; the query excludes this IDRef, so keeping an unchanged
        ' PN is allowed.
        If Me.DejaPresent Then Throw New DuplicateNameException()
        Dim BD_InterfCar As String = Me.Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT VALEUR FROM PTEDONNEEDIVERS WHERE NOM = 'BD_InterfChar'"), "")
        Dim PN As String = Me.PN
        If Not BD_InterfCar Is Nothing Then
            For i As Integer = 0 To BD_InterfCar.Length - 1
                PN = PN.Replace(BD_InterfCar(i), "")
            Next
        End If
        Me.StringBuilder = New StringBuilder
        Me.StringBuilder.Append("UPDATE REF SET IDDESCRIPTION = ").Append(Me.IDDescription).Append(", ")
        Me.StringBuilder.Append("IDFAMILLE = ").Append(Me.IDFamille).Append(", ")
        Me.StringBuilder.Append("PN = """).Append(Replace(Me.PN, """", """""")).Append(""", ")
        Me.StringBuilder.Append("SUIVIPEREMPTION = ").Append(Convert.ToSingle(Me.SuiviPeremption)).Append(", ")
        Me.StringBuilder.Append("SUIVITPSSTOCK = ").Append(Convert.ToSingle(Me.SuiviTempsStockage)).Append(", ")
        Me.StringBuilder.Append("SERIALISE = ").Append(Convert.ToSingle(Me.Serialise)).Append(", ")

        If Reparable Then
            dbAccess.executeRequeteAction("update ref set reparable = " & Convert.ToSingle(Me.Reparable) & " where idref in (select idref2 from interchange where idref1 = " & IDRef & ") ")
        End If


        Me.StringBuilder.Append("REPARABLE = ").Append(Convert.ToSingle(Me.Reparable)).Append(", ")
        Me.StringBuilder.Append("INGREDIENT = ").Append(Convert.ToSingle(Me.Ingredient)).Append(", ")
        Me.StringBuilder.Append("DANGEREUX = ").Append(Convert.ToSingle(Me.Dangereux)).Append(", ")
        Me.StringBuilder.Append("OUTILLAGE = ").Append(Convert.ToSingle(Me.Outillage)).Append(", ")
        Me.StringBuilder.Append("CALIBRAGE = ").Append(Convert.ToSingle(Me.Calibrage)).Append(", ")
        Me.StringBuilder.Append("KIT = ").Append(Convert.ToSingle(Me.Kit)).Append(", ")
        Me.StringBuilder.Append("ETOPS = ").Append(Convert.ToSingle(Me.ETOPS)).Append(", ")
        Me.StringBuilder.Append("CIVIL = ").Append(Convert.ToSingle(Me.Civil)).Append(", ")
        Me.StringBuilder.Append("MILITAIRE = ").Append(Convert.ToSingle(Me.Militaire)).Append(", ")
        Me.StringBuilder.Append("GO = ").Append(Me.GoNoGoGoIf).Append(", ")
        Me.StringBuilder.Append("HAUTEUR = ").Append(Me.Dimensions.Hauteur).Append(", ")
        Me.StringBuilder.Append("LARGEUR = ").Append(Me.Dimensions.Largeur).Append(", ")
        Me.StringBuilder.Append("LONGUEUR = ").Append(Me.Dimensions.Longueur).Append(", ")
        Me.StringBuilder.Append("IDUNITEDIM = ").Append(Me.Dimensions.IDUniteDimension).Append(", ")
        Me.StringBuilder.Append("POIDS = ").Append(Me.Dimensions.Poids).Append(", ")
        Me.StringBuilder.Append("IDUNITEPOIDS = ").Append(Me.Dimensions.IDUnitePoids).Append(", ")
        Me.StringBuilder.Append("HAUTEURBOITE = ").Append(Me.Dimensions.HauteurBoite).Append(", ")
        Me.StringBuilder.Append("LARGEURBOITE = ").Append(Me.Dimensions.LargeurBoite).Append(", ")
        Me.StringBuilder.Append("LONGUEURBOITE = ").Append(Me.Dimensions.LongueurBoite).Append(", ")
        Me.StringBuilder.Append("IDUNITEDIMBOITE = ").Append(Me.Dimensions.IDUniteDimensionBoite).Append(", ")
        Me.StringBuilder.Append("POIDSBOITE = ").Append(Me.Dimensions.PoidsBoite).Append(", ")
        Me.StringBuilder.Append("IDUNITEPOIDSBOITE = ").Append(Me.Dimensions.IDUnitePoidsBoite).Append(", ")
        Me.StringBuilder.Append("BOITE = ").Append(Convert.ToSingle(Me.Dimensions.Box)).Append(", ")
        Me.StringBuilder.Append("IDFABRICANT = ").Append(Me.IDFabricant).Append(", ")
        Me.StringBuilder.Append("IDCHAPITREATA = ").Append(Me.IDATA).Append(", ")
        Me.StringBuilder.Append("COMMENTPOTAUTO = """).Append(Replace(Me.CommentPotAuto, """", """""")).Append(""", ")
        Me.StringBuilder.Append("IDUOMBASE = ").Append(Me.IDUOMBase).Append(", ")
        Me.StringBuilder.Append("TRIM = """).Append(Replace(PN, """", """""")).Append(""", ")
        Me.StringBuilder.Append("IDMILSPEC = ").Append(Me.IDMilSpec).Append(", ")
        Me.StringBuilder.Append("IDOTANSPEC = ").Append(Me.IDOTANSpec).Append(", ")
        Me.StringBuilder.Append("IDAUTRESPEC = ").Append(Me.IDAutreSpec).Append(", ")
        Me.StringBuilder.Append("IDDOCUMENTATION = ").Append(Me.IDDocumentation).Append(", ")
        Me.StringBuilder.Append("IDTITRETARIF = ").Append(Me.IDTitreTarifDouane).Append(", ")
        Me.StringBuilder.Append("IDLICENCEIMPORT = ").Append(Me.IDLicenceImport).Append(", ")
        Me.StringBuilder.Append("UNITCANBESPLIT = ").Append(Convert.ToSingle(Me.UnitCanBeSplit)).Append(", ")
        Me.StringBuilder.Append("ROTABLE = ").Append(Convert.ToSingle(Me.Rotable)).Append(", ")
        Me.StringBuilder.Append("UNITCANBECOMBINED = ").Append(Convert.ToSingle(Me.UnitCanBeCombined)).Append(", ")
        Me.StringBuilder.Append("COMMENTAIRE = """).Append(Replace(Me.Commentaire, """", """""")).Append(""", ")

        Me.StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
        Me.StringBuilder.Append("DATE = """).Append(Date.Now).Append(""" ")
        Me.StringBuilder.Append("WHERE REF.IDREF = ").Append(Me.IDRef)

        dbAccess.executeRequeteAction(Me.StringBuilder.ToString)

        Me.EnregistrePotentiels(IDUser)
        Me.EnregistreInterchanges(IDUser)
        Me.EnregistreComponentsKit(IDUser)
        Me.EnregistreUOM(IDUser)
        Me.EnregistreEffectivites(IDUser)
        Me.EnregistreCaracteristiques(IDUser)
        Me.EnregistreDepots(IDUser)
        Me.EnregistreCatalogue(IDUser)
    End Sub

    ''' <summary>
    ''' Replaces the connection used by this object and by later Tool calls. It is needed after
    ''' deserialization and when several objects must share one CDBAccess.
    ''' </summary>
    Public Sub setAccesBD(ByVal dbAccess As CDBAccess)
        Me.dbAccess = dbAccess
    End Sub

    ''' <summary>
    ''' Returns True when another REF row already has this PN. A result of 0 counts as no duplicate,
    ''' and the current IDRef is excluded from the search.
    ''' </summary>
    Private Function DejaPresent() As Boolean
        Me.StringBuilder = New StringBuilder()
        Me.StringBuilder.Append("SELECT REF.IDREF FROM REF WHERE REF.PN = """).Append(Replace(Me.PN, """", """""")).Append(""" AND REF.IDREF <> ").Append(Me.IDRef)
        Dim i As Integer

        i = CInt(dbAccess.executeRequeteSelectUnique(Me.StringBuilder.ToString))
        Return (i <> 0)
    End Function

#Region " General informations in form"

    ''' <summary>
    ''' Reloads the REF fields, stock totals, effectivities and ALTexist for IDRef. When no REF row
    ''' matches, the scalar fields keep their current values.
    ''' </summary>
    Public Sub GetGeneralInfos()
        Dim ds As New DataSet
        Dim i As Integer

        ' CALCULQTEPN runs first, so the VSTOCK_TOTAL columns in the select below are read after
        ' it.
        CalculQte()

        Me.StringBuilder = New StringBuilder()
        ' The KIT and NHA joins can return one row per parent kit, but only the first row is read,
        ' so NHA holds a single parent PN.
        Me.StringBuilder.Append("SELECT REF.IDREF, REF.IDDESCRIPTION, DESCRIPTION.LIBELLE, REF.IDFAMILLE, REF.PN, REF.SUIVIPEREMPTION, REF.SUIVITPSSTOCK, REF.SERIALISE, REF.REPARABLE, REF.INGREDIENT, REF.DANGEREUX, REF.OUTILLAGE, REF.CALIBRAGE, REF.KIT, REF.ETOPS, REF.CIVIL, REF.MILITAIRE, REF.GO, (SELECT COUNT(*) FROM UOMPN WHERE IDREF = REF.IDREF) as NBOTHERUOM,REF.HAUTEUR, REF.LARGEUR, REF.LONGUEUR, REF.IDUNITEDIM, REF.POIDS, REF.IDUNITEPOIDS, REF.HAUTEURBOITE, REF.LARGEURBOITE, REF.LONGUEURBOITE, REF.IDUNITEDIMBOITE, REF.POIDSBOITE, REF.IDUNITEPOIDSBOITE, REF.BOITE, REF.IDFABRICANT, TIERS.CODE + ' - ' + TIERS.NOM AS FABRICANT, REF.IDCHAPITREATA, CHAPITREATA.LIBELLE AS CHAPITREATA, REF.COMMENTPOTAUTO, REF.IDUOMBASE, UOM.LIBELLE AS UOMBASE,UOM.UNITEMESURE as UOMBASEUNITE,UOM.COEF AS COEF, vstock_total.QTESTOCK, vstock_total.QTERESE, vstock_total.QTECMD,vstock_total.qtedis, NHA.PN AS NHA, REF.IDMILSPEC, MILSPEC.LIBELLE AS MILSPEC, REF.IDOTANSPEC, OTANSPEC.LIBELLE AS OTANSPEC, REF.IDAUTRESPEC, AUTRESPEC.LIBELLE AS AUTRESPEC, REF.IDDOCUMENTATION, DOCUMENTATION.LIBELLE AS DOCUMENTATION, REF.IDLICENCEIMPORT, LICENCEIMPORT.LIBELLE AS LICENCEIMPORT, REF.IDTITRETARIF, TITRETARIF.LIBELLE AS TITRETARIF, REF.NUMDOCUMENTATION, REF.UNITCANBESPLIT, REF.UNITCANBECOMBINED, REF.COMMENTAIRE, ref.rotable FROM REF LEFT JOIN DESCRIPTION ON REF.IDDESCRIPTION = DESCRIPTION.IDDESCRIPTION LEFT JOIN TIERS ON REF.IDFABRICANT = TIERS.IDTIERS LEFT JOIN VSTOCK_TOTAL ON VSTOCK_TOTAL.IDREF=REF.IDREF LEFT JOIN KIT ON KIT.IDREF = REF.IDREF LEFT JOIN REF AS NHA ON KIT.IDKIT = NHA.IDREF LEFT JOIN UOM ON REF.IDUOMBASE = UOM.IDUOM LEFT JOIN MILSPEC ON REF.IDMILSPEC = MILSPEC.IDMILSPEC LEFT JOIN OTANSPEC ON REF.IDOTANSPEC = OTANSPEC.IDOTANSPEC LEFT JOIN AUTRESPEC ON REF.IDAUTRESPEC = AUTRESPEC.IDAUTRESPEC LEFT JOIN DOCUMENTATION ON REF.IDDOCUMENTATION = DOCUMENTATION.IDDOCUMENTATION LEFT JOIN TITRETARIF ON REF.IDTITRETARIF = TITRETARIF.IDTITRETARIF LEFT JOIN LICENCEIMPORT ON REF.IDLICENCEIMPORT = LICENCEIMPORT.IDLICENCEIMPORT LEFT JOIN CHAPITREATA ON REF.IDCHAPITREATA = CHAPITREATA.IDCHAPITREATA WHERE REF.IDREF = ").Append(Me.IDRef)
        ds = dbAccess.executeRequeteSelect(Me.StringBuilder.ToString)

        If ds.Tables(0).Rows.Count > 0 Then
            Me.IDDescription = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("IDDESCRIPTION"), 0)
            Me.Description = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("LIBELLE"), "")
            Me.IDFamille = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("IDFAMILLE"), 0)
            Me.PN = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("PN"), "")
            Me.SuiviPeremption = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("SUIVIPEREMPTION"), False)
            Me.SuiviTempsStockage = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("SUIVITPSSTOCK"), False)
            Me.Serialise = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("SERIALISE"), False)
            Me.Reparable = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("REPARABLE"), False)
            Me.Rotable = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("ROTABLE"), False)
            Me.Ingredient = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("INGREDIENT"), False)
            Me.Dangereux = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("DANGEREUX"), False)
            Me.Outillage = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("OUTILLAGE"), False)
            Me.Calibrage = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("CALIBRAGE"), False)
            Me.Kit = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("KIT"), False)
            Me.ETOPS = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("ETOPS"), False)
            Me.Civil = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("CIVIL"), False)
            Me.Militaire = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("MILITAIRE"), False)
            Me.GoNoGoGoIf = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("GO"), 0)
            Me.Dimensions.Hauteur = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("HAUTEUR"), 0)
            Me.Dimensions.Largeur = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("LARGEUR"), 0)
            Me.Dimensions.Longueur = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("LONGUEUR"), 0)
            Me.Dimensions.IDUniteDimension = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("IDUNITEDIM"), 0)
            Me.Dimensions.Poids = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("POIDS"), 0)
            Me.Dimensions.IDUnitePoids = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("IDUNITEPOIDS"), 0)
            Me.Dimensions.HauteurBoite = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("HAUTEURBOITE"), 0)
            Me.Dimensions.LargeurBoite = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("LARGEURBOITE"), 0)
            Me.Dimensions.LongueurBoite = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("LONGUEURBOITE"), 0)
            Me.Dimensions.IDUniteDimensionBoite = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("IDUNITEDIMBOITE"), 0)
            Me.Dimensions.PoidsBoite = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("POIDSBOITE"), 0)
            Me.Dimensions.IDUnitePoidsBoite = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("IDUNITEPOIDSBOITE"), 0)
            Me.Dimensions.Box = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("BOITE"), False)
            Me.IDFabricant = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("IDFABRICANT"), 0)
            Me.Fabricant = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("FABRICANT"), "")
            Me.IDATA = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("IDCHAPITREATA"), 0)
            Me.ATA = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("CHAPITREATA"), "")
            Me.CommentPotAuto = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("COMMENTPOTAUTO"), "")
            Me.IDUOMBase = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("IDUOMBASE"), 0)
            Me.UOMBase = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("UOMBASE"), "")
            Me.UOMBaseUNITE = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("UOMBASEUNITE"), "")
            ' The alias COEF is read as "Coef"; DataRow lookup by column name falls back to a
            ' case-insensitive match.
            Me.UOMBaseCOEF = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("Coef"), 0)
            Me.NombreOtherUOM = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("NBOTHERUOM"), 0)
            Me.QteStock = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("QTESTOCK"), 0)
            Me.QteReservee = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("QTERESE"), 0)
            Me.QteCommande = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("QTECMD"), 0)
            Me.QteNonConformite = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("QTEDIS"), 0)
            Me.NHA = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("NHA"), "")
            Me.IDMilSpec = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("IDMILSPEC"), 0)
            Me.MilSpec = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("MILSPEC"), "")
            Me.IDOTANSpec = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("IDOTANSPEC"), 0)
            Me.OTANSpec = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("OTANSPEC"), "")
            Me.IDAutreSpec = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("IDAUTRESPEC"), 0)
            Me.AutreSpec = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("AUTRESPEC"), "")
            Me.IDDocumentation = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("IDDOCUMENTATION"), 0)
            Me.Documentation = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("DOCUMENTATION"), "")
            Me.NumeroDocumentation = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("NUMDOCUMENTATION"), "")
            Me.IDLicenceImport = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("IDLICENCEIMPORT"), 0)
            Me.LicenceImport = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("LICENCEIMPORT"), "")
            Me.IDTitreTarifDouane = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("IDTITRETARIF"), 0)
            Me.TitreTarifDouane = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("TITRETARIF"), "")

            Me.UnitCanBeSplit = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("UNITCANBESPLIT"), False)
            Me.UnitCanBeCombined = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("UNITCANBECOMBINED"), False)
            Me.Commentaire = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(0)("COMMENTAIRE"), "")
        End If

        'par PN
        ds = dbAccess.executeRequeteSelect("SELECT EFFECTIVITE.IDEFFECTIVITE, EFFECTIVITE.LIBELLE FROM REFEFFECTIVITE INNER JOIN EFFECTIVITE ON REFEFFECTIVITE.IDEFFECTIVITE = EFFECTIVITE.IDEFFECTIVITE WHERE REFEFFECTIVITE.IDREF = " & Me.IDRef.ToString)
        ' Effectivite is redimensioned only when rows exist, so with none it keeps any earlier
        ' entries.
        If ds.Tables(0).Rows.Count > 0 Then
            ReDim Me.Effectivite(ds.Tables(0).Rows.Count - 1)
            For i = 0 To ds.Tables(0).Rows.Count - 1
                Me.Effectivite(i).IDEffectivite = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(i)("IDEFFECTIVITE"), 0)
                Me.Effectivite(i).Effectivite = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(i)("LIBELLE"), "")
            Next
        End If

        ' Sum of the available base-UOM quantity over this PN's interchange targets. ALTexist
        ' becomes True only when that sum is above 0.
        Me.ALTexist = dbAccess.executeRequeteSelectUnique("select isnull(sum(isnull(lgnedispo.qtedispouombase,0)),0) from  interchange left join lgnedispo on lgnedispo.idref=interchange.idref2 where isnull(lgnedispo.qtedispouombase,0)>0 and interchange.idref1=" + IDRef.ToString()) > 0

        ds = Nothing
    End Sub

#End Region

#Region " PN Definition's Tab "

    ' -------------------------------------------------------------------------------
    ' PN definition's tab
    ' -------------------------------------------------------------------------------
#Region " Potential data recovery "
    'par PN
    Public Sub GetInfosPotentiels()
        ' Fills Potentiels from CPotentiel.getListe for this PN. With no rows, the array is left
        ' as it was.
        Dim i As Integer
        Dim ds As DataSet
        Dim CPN As New CPotentiel

        CPN.setAccesBD(dbAccess)
        ds = CPN.getListe(Me.IDRef)
        If ds.Tables(0).Rows.Count > 0 Then
            ReDim Potentiels(ds.Tables(0).Rows.Count - 1)
            For i = 0 To ds.Tables(0).Rows.Count - 1
                Potentiels(i) = New CPotentiel()
                Potentiels(i).IDPot = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("IDPOTAUTO"), 0)
                Potentiels(i).IDTypeActionMaintenance = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("IDTYPEACTIONMAINT"), 0)
                Potentiels(i).Type = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("TYPE"), "")
                Potentiels(i).Valeur = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("VALEUR"), 0)
            Next
        End If
    End Sub

#End Region

    'par PN
    Public Sub GetInfosCaracteristiques()
        ' Fills Caracteristiques with the label and default value of each CARACTREF row. It then
        ' calls GetInfos on each characteristic, which adds its own queries per row.
        Dim Caracteristique As New CCharacteristic
        Dim i As Integer
        Dim ds As DataSet

        Caracteristique.setAccesBD(dbAccess)
        ds = dbAccess.executeRequeteSelect("SELECT CARACT.IDCARACT, CARACT.LIBELLE, CARACTREF.VALEURDEF FROM CARACTREF INNER JOIN CARACT ON CARACTREF.IDCARACT = CARACT.IDCARACT WHERE CARACTREF.IDREF = " & Me.IDRef.ToString)
        If ds.Tables(0).Rows.Count > 0 Then
            ReDim Me.Caracteristiques(ds.Tables(0).Rows.Count - 1)
            For i = 0 To ds.Tables(0).Rows.Count - 1
                Me.Caracteristiques(i).Caracteristique = New CCharacteristic
                Me.Caracteristiques(i).Caracteristique.setAccesBD(dbAccess)
                Me.Caracteristiques(i).Caracteristique.IDCaracteristique = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(i)("IDCARACT"), 0)
                Me.Caracteristiques(i).Caracteristique.Caracteristique = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(i)("LIBELLE"), "")
                Me.Caracteristiques(i).Valeur = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(i)("VALEURDEF"), Nothing)
                Me.Caracteristiques(i).Caracteristique.GetInfos()
            Next
        End If
    End Sub

#Region " Potential registration "

    ''' <summary>
    ''' Per entry: a Type of Nothing or "" deletes it, since a VB String compared with Nothing is
    ''' also equal to "". A nonzero IDPot modifies the entry, and anything else is saved as a new
    ''' potential for IDRef.
    ''' </summary>
    Private Sub EnregistrePotentiels(ByVal IDUser As Integer)
        Dim i As Integer

        If Not Me.Potentiels Is Nothing Then
            For i = 0 To Me.Potentiels.GetUpperBound(0)
                Me.Potentiels(i).setAccesBD(dbAccess)
                If Me.Potentiels(i).Type = Nothing Then
                    Me.Potentiels(i).del()
                ElseIf Me.Potentiels(i).IDPot <> 0 Then
                    Me.Potentiels(i).modify(IDUser)
                Else
                    Me.Potentiels(i).save(Me.IDRef, IDUser)
                End If
            Next
        End If
    End Sub

#End Region

#Region "Interchange management"
    ''' <summary>
    ''' Fills Interchanges for this PN. The other PN's id comes from IDREF2, and the other columns
    ''' are read only when the spread returned them.
    ''' </summary>
    Public Sub GetInfosInterchanges(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, Optional ByVal DisplayAll As Boolean = False)
        Dim i As Integer
        Dim ds As DataSet
        Dim Interchangea As New CInterchange

        Interchangea.setAccesBD(dbAccess)
        ds = Interchangea.getListe(Me.IDRef, Spread, Filtre, IDUser, DisplayAll)
        If ds.Tables(0).Rows.Count > 0 Then
            ReDim Me.Interchanges(ds.Tables(0).Rows.Count - 1)
            For i = 0 To ds.Tables(0).Rows.Count - 1
                Me.Interchanges(i) = New CInterchange()
                Me.Interchanges(i).IDRef = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(i)("IDREF2"), 0)
                If (ds.Tables(0).Columns.Contains("PN")) Then Me.Interchanges(i).PN = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(i)("PN"), 0)
                If (ds.Tables(0).Columns.Contains("IDDOCSCAN")) Then Me.Interchanges(i).IDDocScan = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(i)("IDDOCSCAN"), 0)
                If (ds.Tables(0).Columns.Contains("IDRELATION")) Then Me.Interchanges(i).IDRelation = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(i)("IDRELATION"), 0)
                If (ds.Tables(0).Columns.Contains("COMMENTAIRE")) Then Me.Interchanges(i).Commentaire = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(i)("COMMENTAIRE"), "")
            Next
        End If
    End Sub
#End Region

#Region " Interchange registration "

    ''' <summary>
    ''' Per entry: an empty PN removes the link in both directions. Otherwise the presence of the
    ''' IDREF1 = IDRef, IDREF2 = entry row decides between modify and save.
    ''' </summary>
    Private Sub EnregistreInterchanges(ByVal IDUser As Integer)
        Dim i, LgRes As Integer

        If Not Me.Interchanges Is Nothing Then
            For i = 0 To Me.Interchanges.GetUpperBound(0)
                Me.Interchanges(i).setAccesBD(dbAccess)
                If Me.Interchanges(i).PN = "" Then
                    dbAccess.executeRequeteAction("DELETE FROM INTERCHANGE WHERE IDREF1 = " & Me.IDRef & " AND IDREF2 = " & Me.Interchanges(i).IDRef)
                    dbAccess.executeRequeteAction("DELETE FROM INTERCHANGE WHERE IDREF1 = " & Me.Interchanges(i).IDRef & " AND IDREF2 =" & Me.IDRef)
                Else
                    LgRes = CInt(dbAccess.executeRequeteSelectUnique("SELECT 1 FROM INTERCHANGE WHERE IDREF1 = " & Me.IDRef & " AND IDREF2 = " & Me.Interchanges(i).IDRef))
                    ' For an Integer, Nothing means 0, so a found row (1) leads to modify and a
                    ' missing row leads to save.
                    If LgRes <> Nothing Then
                        Me.Interchanges(i).modify(Me.IDRef, IDUser)
                    Else
                        Me.Interchanges(i).save(Me.IDRef, IDUser)
                    End If
                End If
            Next
        End If
    End Sub

#End Region

#Region " Kit registration "

    ''' <summary>
    ''' Same scheme as the interchanges, applied to KIT rows keyed by IDKIT = IDRef and IDREF =
    ''' component.
    ''' </summary>
    Private Sub EnregistreComponentsKit(ByVal IDUser As Integer)
        Dim i, LgRes As Integer

        If Not Me.ComponentsKit Is Nothing Then
            For i = 0 To Me.ComponentsKit.GetUpperBound(0)
                Me.ComponentsKit(i).setAccesBD(dbAccess)
                If Me.ComponentsKit(i).PN = "" Then
                    dbAccess.executeRequeteAction("DELETE FROM KIT WHERE IDKIT = " & Me.IDRef & " AND IDREF = " & Me.ComponentsKit(i).IDRef)
                Else
                    LgRes = CInt(dbAccess.executeRequeteSelectUnique("SELECT 1 FROM KIT WHERE IDKIT = " & Me.IDRef & " AND IDREF = " & Me.ComponentsKit(i).IDRef))
                    If LgRes <> Nothing Then
                        Me.ComponentsKit(i).modify(Me.IDRef, IDUser)
                    Else
                        Me.ComponentsKit(i).save(Me.IDRef, IDUser)
                    End If
                End If
            Next
        End If
    End Sub

#End Region

#Region " UOM registration "

    ''' <summary>
    ''' Reconciles the UOM array with UOMPN in two passes. First pass: a stored row whose IDUOM is
    ''' in the array is kept when COEFUOM, COEFBASE, VALEUR and DIVISIBLE all match, modified from
    ''' the array when any differs, and deleted when the array lacks it. Second pass: array entries
    ''' without a stored row are saved. Example: stored {2, 3}, array {3 with a new VALEUR, 5} gives
    ''' 2 deleted, 3 modified, 5 saved.
    ''' </summary>
    Private Sub EnregistreUOM(ByVal IDUser As Integer)
        Dim existing As Boolean
        Dim uomTool As CUOM
        Dim rowsuom As DataSet
        Dim i, j As Integer

        If Not Me.UOM Is Nothing Then
            uomTool = New CUOM()
            uomTool.setAccesBD(dbAccess)

            rowsuom = dbAccess.executeRequeteSelect("select iduom,valeur,COEFBASE,COEFUOM,divisible from uompn where idref = " & Me.IDRef)

            For i = 0 To (rowsuom.Tables(0).Rows.Count - 1)
                existing = False

                For j = 0 To Me.UOM.GetUpperBound(0)
                    ' Each field is compared with the stored row value. And, unlike AndAlso,
                    ' evaluates all four comparisons even after one fails.
                    If Me.UOM(j).IDUOM = rowsuom.Tables(0).Rows(i)("IDUOM") Then
                        If Me.UOM(j).COEFUOM = rowsuom.Tables(0).Rows(i)("COEFUOM") _
                            And Me.UOM(j).COEFBASE = rowsuom.Tables(0).Rows(i)("COEFBASE") _
                            And Me.UOM(j).Valeur = rowsuom.Tables(0).Rows(i)("VALEUR") _
                            And Me.UOM(j).Divisible = rowsuom.Tables(0).Rows(i)("DIVISIBLE") Then
                            existing = True
                            Exit For
                        Else
                            existing = True
                            Me.UOM(j).setAccesBD(dbAccess)
                            Me.UOM(j).modify(Me.IDRef, IDUser)
                            Exit For
                        End If

                    End If
                Next
                If Not existing Then
                    dbAccess.executeRequeteAction("DELETE FROM UOMPN WHERE IDREF = " & Me.IDRef & " AND IDUOM = " & rowsuom.Tables(0).Rows(i)("IDUOM"))
                End If
            Next

            For i = 0 To Me.UOM.GetUpperBound(0)
                existing = False
                For j = 0 To rowsuom.Tables(0).Rows.Count - 1
                    If Me.UOM(i).IDUOM = rowsuom.Tables(0).Rows(j)("IDUOM") Then
                        existing = True
                        Exit For
                    End If
                Next

                If Not existing Then
                    Me.UOM(i).setAccesBD(dbAccess)
                    Me.UOM(i).save(Me.IDRef, IDUser)
                End If

            Next
        Else
            ' With no UOM array loaded, rows are deleted only when NombreOtherUOM says the PN has
            ' none. An unloaded array therefore leaves existing UOMPN rows in place when the count
            ' is above 0.
            If Me.NombreOtherUOM = 0 Then
                dbAccess.executeRequeteAction("DELETE FROM UOMPN WHERE IDREF = " & Me.IDRef)
            End If
        End If
    End Sub

#End Region

#Region " Effectivity registration "

    ''' <summary>
    ''' Per entry: an empty label deletes the REFEFFECTIVITE row for that IDEffectivite, and any
    ''' other entry is inserted as a new row stamped with the user and the current date.
    ''' </summary>
    Private Sub EnregistreEffectivites(ByVal IDUser As Integer)
        Dim i As Integer

        If Not Me.Effectivite Is Nothing Then
            For i = 0 To Me.Effectivite.GetUpperBound(0)
                If Effectivite(i).Effectivite = "" Then
                    dbAccess.executeRequeteAction("DELETE FROM REFEFFECTIVITE WHERE IDREF = " & Me.IDRef & " AND IDEFFECTIVITE = " & Me.Effectivite(i).IDEffectivite)
                Else
                    dbAccess.executeRequeteSelectUnique("INSERT INTO REFEFFECTIVITE(IDREF, IDEFFECTIVITE, [USER], DATE) VALUES(" & Me.IDRef & ", " & Me.Effectivite(i).IDEffectivite & ", " & IDUser & ", """ & DateTime.Now.ToString & """)")
                End If
            Next
        End If
    End Sub

#End Region

#Region " Characteristic registration "

    ''' <summary>
    ''' Per entry: an empty label deletes the CARACTREF row. Otherwise, when SELECT 1 finds an
    ''' existing row it is updated; if not, a new row is inserted. Both cases stamp the user and the
    ''' date.
    ''' </summary>
    Private Sub EnregistreCaracteristiques(ByVal IDUser As Integer)
        Dim i As Integer

        If Not Me.Caracteristiques Is Nothing Then
            For i = 0 To Me.Caracteristiques.GetUpperBound(0)
                If Me.Caracteristiques(i).Caracteristique.Caracteristique = "" Then
                    dbAccess.executeRequeteAction("DELETE FROM CARACTREF WHERE IDREF = " & Me.IDRef & " AND IDCARACT = " & Me.Caracteristiques(i).Caracteristique.IDCaracteristique)
                Else
                    If dbAccess.executeRequeteSelectUnique("SELECT 1 FROM CARACTREF WHERE IDCARACT = " & Me.Caracteristiques(i).Caracteristique.IDCaracteristique & " AND IDREF = " & Me.IDRef) = 1 Then
                        dbAccess.executeRequeteSelectUnique("UPDATE CARACTREF SET VALEURDEF = """ & Replace(Me.Caracteristiques(i).Valeur, """", """""") & """, [USER] = " & IDUser & ", DATE = """ & DateTime.Now.ToString _
                            & """ WHERE IDREF = " & Me.IDRef & " AND IDCARACT = " & Me.Caracteristiques(i).Caracteristique.IDCaracteristique)
                    Else
                        dbAccess.executeRequeteSelectUnique("INSERT INTO CARACTREF(IDREF, IDCARACT, VALEURDEF, [USER], DATE) VALUES(" & Me.IDRef & ", " & Me.Caracteristiques(i).Caracteristique.IDCaracteristique & ", """ & Replace(Me.Caracteristiques(i).Valeur, """", """""") & """, " & IDUser & ", """ & DateTime.Now.ToString & """)")
                    End If
                End If
            Next
        End If
    End Sub

#End Region

#Region "Catalog Registration"

    ''' <summary>
    ''' The order of the tests matters. An empty Code deletes the line even when ids are set.
    ''' IDTiers 0 saves with the second argument True. A known IDPrixCat modifies the line. The rest
    ''' are saved with newidref, which SaveNew passes as the new IDRef and modify leaves at 0.
    ''' </summary>
    Private Sub EnregistreCatalogue(ByVal IDUser As Integer, Optional ByVal newidref As Integer = 0)
        Dim i As Integer

        If Not Me.Catalogue Is Nothing Then
            For i = 0 To Me.Catalogue.GetUpperBound(0)
                Me.Catalogue(i).setAccesBD(dbAccess)
                If Me.Catalogue(i).Code = "" Then
                    Me.Catalogue(i).del()
                ElseIf Me.Catalogue(i).IDTiers = 0 Then
                    Me.Catalogue(i).save(IDUser, True)
                ElseIf Me.Catalogue(i).IDPrixCat <> 0 Then
                    Me.Catalogue(i).modify(IDUser)
                Else
                    Me.Catalogue(i).save(IDUser, False, newidref)
                End If
            Next
        End If
    End Sub

#End Region

#End Region

#Region " Quotation tab "

    ' -------------------------------------------------------------------------------
    ' Quotation tab
    ' -------------------------------------------------------------------------------
#Region "Recovery of PN's quotations"
    'par PN
    Public Function GetInfosQuotation(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, Optional ByVal DisplayAll As Boolean = False) As DataSet
        ' Customer quotation lines of this PN, restricted to TYPECMD 'ACH' and grouped through the
        ' extra GROUP BY argument.
        Tool.setAccesBD(dbAccess)
        Return dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "DEVISCLIENT.IDDEVISCLIENT", "FROM LGNDEVISCLIENT INNER JOIN DEVISCLIENT ON LGNDEVISCLIENT.IDDEVISCLIENT = DEVISCLIENT.IDDEVISCLIENT AND LGNDEVISCLIENT.IDREF = " & Me.IDRef & " INNER JOIN TIERS ON DEVISCLIENT.IDCLIENT = TIERS.IDTIERS LEFT JOIN COND ON LGNDEVISCLIENT.IDCOND = COND.IDCOND LEFT JOIN LGNCMDCLIENT ON LGNDEVISCLIENT.IDLGNCMDCLIENT = LGNCMDCLIENT.IDLGNCMDCLIENT LEFT JOIN CMDCLIENT ON LGNCMDCLIENT.IDCMDCLIENT = CMDCLIENT.IDCMDCLIENT LEFT JOIN UOM ON LGNDEVISCLIENT.IDUOMV = UOM.IDUOM LEFT JOIN STATUT ON DEVISCLIENT.IDSTATUT = STATUT.IDSTATUT LEFT JOIN DEVISE ON LGNDEVISCLIENT.IDDEVISEV = DEVISE.IDDEVISE INNER JOIN TYPECMD ON DEVISCLIENT.IDTYPE = TYPECMD.IDTYPECMD", Filtre, "WHERE TYPECMD.LIBELLE = 'ACH'", True, DisplayAll, , "GROUP BY COND.LIBELLE, UOM.LIBELLE, STATUT.LIBELLE"))
    End Function
#End Region

#Region " Quotation form's data recovery "
    ''' <summary>
    ''' Returns TableQUOT with this PN's customer quotation lines of type ACH. When that table has
    ''' rows, a Certifications table is added as well; the ids gathered in sbid only decide whether
    ''' it is added.
    ''' </summary>
    Public Function getFrmInfosQuot(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, Optional ByVal DisplayAll As Boolean = False) As DataSet
        Dim dsReturn As New DataSet
        Dim dt As New DataTable
        Dim tableQuot As DataTable
        Dim sbid As New System.Text.StringBuilder

        Tool.setAccesBD(dbAccess)
        dt = dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "DEVISCLIENT.IDDEVISCLIENT, LGNDEVISCLIENT.IDLGNDEVISCLIENT", _
                                "FROM CMDCLIENT RIGHT OUTER JOIN LGNCMDCLIENT ON CMDCLIENT.IDCMDCLIENT = LGNCMDCLIENT.IDCMDCLIENT RIGHT OUTER JOIN LGNDEVISCLIENT INNER JOIN DEVISCLIENT " _
                                + "ON LGNDEVISCLIENT.IDDEVISCLIENT = DEVISCLIENT.IDDEVISCLIENT INNER JOIN TYPECMD ON DEVISCLIENT.IDTYPE = TYPECMD.IDTYPECMD ON LGNCMDCLIENT.IDLGNCMDCLIENT = LGNDEVISCLIENT.IDLGNCMDCLIENT LEFT OUTER JOIN TIERS ON DEVISCLIENT.IDCLIENT = TIERS.IDTIERS LEFT OUTER JOIN " _
                                + "COND ON LGNDEVISCLIENT.IDCOND = COND.IDCOND LEFT OUTER JOIN UOM ON LGNDEVISCLIENT.IDUOMV = UOM.IDUOM LEFT OUTER JOIN STATUT ON DEVISCLIENT.IDSTATUT = STATUT.IDSTATUT LEFT OUTER JOIN DEVISE ON LGNDEVISCLIENT.IDDEVISEV = DEVISE.IDDEVISE LEFT OUTER JOIN " _
                                + "CRITICITE ON DEVISCLIENT.IDCRITICITE = CRITICITE.IDCRITICITE", Filtre, "WHERE TYPECMD.LIBELLE = 'ACH' AND LGNDEVISCLIENT.IDREF = " + IDRef.ToString(), True, DisplayAll, "", "GROUP BY COND.LIBELLE, UOM.LIBELLE, STATUT.LIBELLE")).Tables(0).Copy

        tableQuot = dt
        tableQuot.TableName = "TableQUOT"
        dsReturn.Tables.Add(tableQuot)

        For Each ligneQuots As DataRow In tableQuot.Rows
            ' The first id is appended bare and each later one with a leading ", ", giving a list
            ' such as "3, 8, 11".
            If sbid.Length = 0 Then
                sbid.Append(ligneQuots("IDLGNDEVISCLIENT"))
            Else
                sbid.Append(", ").Append(ligneQuots("IDLGNDEVISCLIENT"))
            End If
        Next

        If sbid.Length > 0 Then
            Dim tableCertifsQuot As DataTable
            tableCertifsQuot = dbAccess.executeRequeteSelect("SELECT CERTIFICATION.LIBELLE, CERTIF_LGNE.IDDOCPARENT as IDLGNDEVISCLIENT, CERTIF_LGNE.FICHIER, CERTIFICATION.IDCERTIFICATION FROM CERTIF_LGNE LEFT OUTER JOIN CERTIFICATION ON CERTIF_LGNe.IDCERTIF = CERTIFICATION.IDCERTIFICATION WHERE CERTIF_LGNe.iddocparent = -1").Tables(0).Copy
            tableCertifsQuot.TableName = "Certifications"
            dsReturn.Tables.Add(tableCertifsQuot)
        End If

        Return dsReturn
    End Function
#End Region

#End Region

#Region " RFQ tab "

    ' -------------------------------------------------------------------------------
    ' RFQ tab
    ' -------------------------------------------------------------------------------
#Region "Recovery of PN's RFQ's"

    ''' <summary>
    ''' Returns TableRFQ with the vendor RFQ lines of this PN (type ACH). When there are lines, it
    ''' adds a Certifications table for those lines, exposing iddocparent as IDLGNDEVISFOUR so it
    ''' matches TableRFQ.
    ''' </summary>
    Public Function getFrmInfosRFQ(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, Optional ByVal DisplayAll As Boolean = False) As DataSet
        Dim dsReturn As New DataSet
        Dim dt As New DataTable
        Dim tableRFQ As DataTable
        Dim sbid As New System.Text.StringBuilder

        Tool.setAccesBD(dbAccess)
        dt = dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "DEVISFOUR.IDDEVISFOUR, LGNDEVISFOUR.IDLGNDEVISFOUR", _
            "FROM CMDFOUR RIGHT OUTER JOIN LGNCMDFOUR ON CMDFOUR.IDCMDFOUR = LGNCMDFOUR.IDCMDFOUR RIGHT OUTER JOIN LGNDEVISFOUR INNER JOIN DEVISFOURPRINCIPAL " _
            + "ON LGNDEVISFOUR.IDDEVISFOUR = DEVISFOURPRINCIPAL.IDDEVISFOURPRINCIPAL INNER JOIN DEVISFOUR ON " _
            + "DEVISFOUR.IDDEVISFOURPRINCIPAL = DEVISFOURPRINCIPAL.IDDEVISFOURPRINCIPAL AND LGNDEVISFOUR.IDFOUR = DEVISFOUR.IDFOUR INNER JOIN " _
            + "TIERS ON DEVISFOUR.IDFOUR = TIERS.IDTIERS ON LGNCMDFOUR.IDLGNCMDFOUR = LGNDEVISFOUR.IDLGNCMDFOUR " _
            + "LEFT OUTER JOIN CRITICITE ON DEVISFOUR.IDCRITICITE = CRITICITE.IDCRITICITE LEFT OUTER JOIN TYPECMD ON " _
            + "DEVISFOUR.IDTYPE = TYPECMD.IDTYPECMD LEFT OUTER JOIN COND ON LGNDEVISFOUR.IDCOND = COND.IDCOND LEFT OUTER JOIN " _
            + "UOM ON LGNDEVISFOUR.IDUOM = UOM.IDUOM LEFT OUTER JOIN STATUT ON DEVISFOUR.IDSTATUT = STATUT.IDSTATUT LEFT OUTER JOIN " _
            + "DEVISE ON LGNDEVISFOUR.IDDEVISE = DEVISE.IDDEVISE", Filtre, "WHERE TYPECMD.LIBELLE = 'ACH' AND LGNDEVISFOUR.IDREF = " + IDRef.ToString(), True, DisplayAll, "", "GROUP BY COND.LIBELLE, UOM.LIBELLE, STATUT.LIBELLE")).Tables(0).Copy

        tableRFQ = dt
        tableRFQ.TableName = "TableRFQ"
        dsReturn.Tables.Add(tableRFQ)
        For Each ligneRFQs As DataRow In tableRFQ.Rows
            If sbid.Length = 0 Then
                sbid.Append(ligneRFQs("IDLGNDEVISFOUR"))
            Else
                sbid.Append(", ").Append(ligneRFQs("IDLGNDEVISFOUR"))
            End If
        Next

        If sbid.Length > 0 Then
            Dim tableCertifsRFQ As DataTable
            tableCertifsRFQ = dbAccess.executeRequeteSelect("SELECT CERTIFICATION.LIBELLE, CERTIF_LGNDEVISFOUR.iddocparent as IDLGNDEVISFOUR, CERTIF_LGNDEVISFOUR.FICHIER, CERTIFICATION.IDCERTIFICATION FROM CERTIF_LGNDEVISFOUR LEFT OUTER JOIN CERTIFICATION ON CERTIF_LGNDEVISFOUR.IDCERTIF = CERTIFICATION.IDCERTIFICATION " _
                           + "WHERE CERTIF_LGNDEVISFOUR.iddocparent IN (" + sbid.ToString + ")").Tables(0).Copy
            tableCertifsRFQ.TableName = "Certifications"
            dsReturn.Tables.Add(tableCertifsRFQ)
        End If

        Return dsReturn
    End Function
#End Region
#End Region

#Region " Requirement tab "

    ' -------------------------------------------------------------------------------
    ' Requirement tab
    ' -------------------------------------------------------------------------------
#Region "Recovery of PN's requirements"

    ''' <summary>
    ''' Returns TableREQ with the selected customer order lines of this PN (type ACH). It also
    ''' returns the certifications of the entry lines linked to them, mapped back to IDLGNCMDCLIENT
    ''' through vlgncmdclient_lgne.
    ''' </summary>
    Public Function getFrmInfosReq(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, Optional ByVal DisplayAll As Boolean = False) As DataSet
        Dim dsReturn As New DataSet
        Dim dt As New DataTable
        Dim tableREQ As DataTable
        Dim sbid As New System.Text.StringBuilder

        Tool.setAccesBD(dbAccess)
        dt = dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "CMDCLIENT.IDCMDCLIENT, LGNCMDCLIENT.IDLGNCMDCLIENT", _
            "FROM LGNCMDCLIENT INNER JOIN CMDCLIENT ON LGNCMDCLIENT.IDCMDCLIENT = CMDCLIENT.IDCMDCLIENT AND LGNCMDCLIENT.SELECTION = 1 INNER JOIN " _
            + "TYPECMD ON CMDCLIENT.IDTYPE = TYPECMD.IDTYPECMD LEFT OUTER JOIN TIERS ON CMDCLIENT.IDCLIENT = TIERS.IDTIERS LEFT OUTER JOIN " _
            + "COND ON LGNCMDCLIENT.IDCOND = COND.IDCOND LEFT OUTER JOIN UOM ON LGNCMDCLIENT.IDUOMV = UOM.IDUOM LEFT OUTER JOIN " _
            + "STATUT ON CMDCLIENT.IDSTATUT = STATUT.IDSTATUT LEFT OUTER JOIN DEVISE ON LGNCMDCLIENT.IDDEVISEV = DEVISE.IDDEVISE LEFT OUTER JOIN " _
            + "CRITICITE ON CMDCLIENT.IDCRITICITE = CRITICITE.IDCRITICITE", Filtre, "WHERE TYPECMD.LIBELLE = 'ACH' AND LGNCMDCLIENT.IDREF = " + IDRef.ToString(), True, DisplayAll, "", "GROUP BY COND.LIBELLE, UOM.LIBELLE, STATUT.LIBELLE")).Tables(0).Copy

        tableREQ = dt
        tableREQ.TableName = "TableREQ"
        dsReturn.Tables.Add(tableREQ)
        For Each ligneREQ As DataRow In tableREQ.Rows
            If sbid.Length = 0 Then
                sbid.Append(ligneREQ("IDLGNCMDCLIENT"))
            Else
                sbid.Append(", ").Append(ligneREQ("IDLGNCMDCLIENT"))
            End If
        Next

        If sbid.Length > 0 Then
            Dim tableCertifsREQ As DataTable = dbAccess.executeRequeteSelect("SELECT CERTIFICATION.LIBELLE, vlgncmdclient_lgne.IDLGNCMDCLIENT, CERTIF_lgne.FICHIER, CERTIFICATION.IDCERTIFICATION FROM CERTIF_lgne LEFT OUTER JOIN CERTIFICATION ON CERTIF_lgne.IDCERTIF = CERTIFICATION.IDCERTIFICATION left join vlgncmdclient_lgne on vlgncmdclient_lgne.idlgne=CERTIF_lgne.iddocparent WHERE vlgncmdclient_lgne.IDLGNCMDCLIENT IN (" + sbid.ToString + ")").Tables(0).Copy
            tableCertifsREQ.TableName = "Certifications"
            dsReturn.Tables.Add(tableCertifsREQ)
        End If

        Return dsReturn

    End Function
#End Region

#End Region

#Region " PO tab "

    ' -------------------------------------------------------------------------------
    ' PO tab
    ' -------------------------------------------------------------------------------
#Region "Recovery of PN's PO's"

    ''' <summary>
    ''' Returns TablePO with the selected vendor order lines of this PN (type ACH). When there are
    ''' lines, it adds their certifications, with IDDOCPARENT exposed as IDLGNCMDFOUR.
    ''' </summary>
    Public Function getFrmInfosPO(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, Optional ByVal DisplayAll As Boolean = False) As DataSet
        Dim dsReturn As New DataSet
        Dim dt As New DataTable
        Dim tablePO As DataTable
        Dim sbid As New System.Text.StringBuilder
        ' Grouping columns passed to CreerRequeteFiltre. Under SQL grouping rules, any
        ' non-aggregated column the spread adds to the select must also be listed here.
        Dim strGroups As String = "group by CMDFOUR.IDCMDFOUR, LGNCMDFOUR.IDLGNCMDFOUR , CMDFOUR.NUMDOC, STATUT.LIBELLE, tiers.code, tiers.nom, " & _
 "lgncmdfour.prixunit, devise.libelle, UOM.libelle, cond.libelle, lgncmdfour.delais, tiers_2.code, tiers_2.nom , tiers_1.code, tiers_1.nom, " & _
 "criticite.libelle, cmdfour.datecmd, lgncmdfour.bornemin, lgncmdfour.bornemax"

        Tool.setAccesBD(dbAccess)
        dt = dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "CMDFOUR.IDCMDFOUR, LGNCMDFOUR.IDLGNCMDFOUR", _
            "FROM LGNCMDFOUR INNER JOIN CMDFOUR ON LGNCMDFOUR.IDCMDFOUR = CMDFOUR.IDCMDFOUR AND LGNCMDFOUR.SELECTION = 1 INNER JOIN " _
            + "TYPECMD ON CMDFOUR.IDTYPE = TYPECMD.IDTYPECMD LEFT OUTER JOIN TIERS TIERS_2 ON LGNCMDFOUR.IDTIERSDEST = " _
            + "TIERS_2.IDTIERS LEFT OUTER JOIN STOCK ON LGNCMDFOUR.IDREF = STOCK.IDREF AND LGNCMDFOUR.IDDEPOTRECE = STOCK.IDDEPOT " _
            + "LEFT OUTER JOIN TIERS TIERS_1 ON STOCK.IDDEPOT = TIERS_1.IDTIERS LEFT OUTER JOIN TIERS ON CMDFOUR.IDFOUR = TIERS.IDTIERS " _
            + "LEFT OUTER JOIN COND ON LGNCMDFOUR.IDCOND = COND.IDCOND LEFT OUTER JOIN UOM ON LGNCMDFOUR.IDUOM = UOM.IDUOM LEFT OUTER JOIN " _
            + "STATUT ON CMDFOUR.IDSTATUT = STATUT.IDSTATUT LEFT OUTER JOIN DEVISE ON LGNCMDFOUR.IDDEVISE = DEVISE.IDDEVISE LEFT OUTER JOIN " _
            + "CRITICITE ON CMDFOUR.IDCRITICITE = CRITICITE.IDCRITICITE", Filtre, "WHERE TYPECMD.LIBELLE = 'ACH' AND LGNCMDFOUR.IDREF = " + IDRef.ToString(), True, DisplayAll, "", strGroups)).Tables(0).Copy

        tablePO = dt
        tablePO.TableName = "TablePO"
        dsReturn.Tables.Add(tablePO)
        For Each lignePO As DataRow In tablePO.Rows
            If sbid.Length = 0 Then
                sbid.Append(lignePO("IDLGNCMDFOUR"))
            Else
                sbid.Append(", ").Append(lignePO("IDLGNCMDFOUR"))
            End If
        Next

        If sbid.Length > 0 Then
            Dim tableCertifsPO As DataTable
            tableCertifsPO = dbAccess.executeRequeteSelect("SELECT CERTIFICATION.LIBELLE, CERTIF_LGNCMDFOUR.IDDOCPARENT as IDLGNCMDFOUR, CERTIF_LGNCMDFOUR.FICHIER, CERTIFICATION.IDCERTIFICATION FROM CERTIF_LGNCMDFOUR LEFT OUTER JOIN CERTIFICATION ON CERTIF_LGNCMDFOUR.IDCERTIF = CERTIFICATION.IDCERTIFICATION " _
                           + "WHERE CERTIF_LGNCMDFOUR.IDDOCPARENT IN (" + sbid.ToString + ")").Tables(0).Copy
            tableCertifsPO.TableName = "Certifications"
            dsReturn.Tables.Add(tableCertifsPO)
        End If

        Return dsReturn
    End Function

#End Region
#End Region

#Region "Recovery of PN's requirements"
    'par PN
    Public Function GetInfosRequisition(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, Optional ByVal DisplayAll As Boolean = False) As DataSet
        ' Customer order lines for this PN, read from VPN_LIST_CUSTOMERORDER through the spread
        ' filter.
        Tool.setAccesBD(dbAccess)
        Return dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "IDRef", "FROM VPN_LIST_CUSTOMERORDER", Filtre, "WHERE IDREF = " & IDRef.ToString, True, DisplayAll))
    End Function

#End Region

#Region "Recovery of PN's RFQ's"
    'par PN
    Public Function GetInfosRFQ(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, Optional ByVal DisplayAll As Boolean = False) As DataSet
        ' RFQ lines of this PN that are selected and belong to the supplier of their DEVISFOUR
        ' (DEVISFOUR.IDFOUR = LGNDEVISFOUR.IDFOUR).
        Tool.setAccesBD(dbAccess)
        Return dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "DEVISFOUR.IDDEVISFOUR", "FROM LGNDEVISFOUR INNER JOIN DEVISFOURPRINCIPAL ON LGNDEVISFOUR.IDDEVISFOUR = DEVISFOURPRINCIPAL.IDDEVISFOURPRINCIPAL INNER JOIN DEVISFOUR ON DEVISFOUR.IDDEVISFOURPRINCIPAL = DEVISFOURPRINCIPAL.IDDEVISFOURPRINCIPAL INNER JOIN TIERS ON DEVISFOUR.IDFOUR = TIERS.IDTIERS LEFT JOIN COND ON LGNDEVISFOUR.IDCOND = COND.IDCOND LEFT JOIN LGNCMDFOUR ON LGNDEVISFOUR.IDLGNCMDFOUR = LGNCMDFOUR.IDLGNCMDFOUR LEFT JOIN CMDFOUR ON LGNCMDFOUR.IDCMDFOUR = CMDFOUR.IDCMDFOUR LEFT JOIN UOM ON LGNDEVISFOUR.IDUOM = UOM.IDUOM LEFT JOIN STATUT ON DEVISFOUR.IDSTATUT = STATUT.IDSTATUT LEFT JOIN DEVISE ON LGNDEVISFOUR.IDDEVISE = DEVISE.IDDEVISE", Filtre, "WHERE LGNDEVISFOUR.IDREF = " & IDRef.ToString & " AND LGNDEVISFOUR.SELECTION = 1 AND DEVISFOUR.IDFOUR = LGNDEVISFOUR.IDFOUR", True, DisplayAll))
    End Function
#End Region

#Region "Recovery of PN's PO's"
    'par PN
    Public Function GetInfosPO(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, Optional ByVal DisplayAll As Boolean = False) As DataSet
        ' Vendor order lines for this PN, read from VPN_LIST_VENDORORDER through the spread
        ' filter.
        Tool.setAccesBD(dbAccess)
        Return dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "IDRef", "FROM VPN_LIST_VENDORORDER", Filtre, "WHERE IDREF = " & IDRef.ToString, True, DisplayAll))
    End Function
#End Region

    'par PN
    Private Sub CalculQte()
        ' Runs the CALCULQTEPN procedure for IDRef through the select call. GetGeneralInfos calls
        ' it before reading the stock totals.
        dbAccess.executeRequeteSelect("EXEC CALCULQTEPN " & IDRef)
    End Sub

#Region " stock details tab "

#Region " Stock form's data recovery "

    ''' <summary>
    ''' Fills Depots from the STOCK rows of this PN. Optional columns are read only when the spread
    ''' returned them, and with no rows the array keeps its previous value.
    ''' </summary>
    Public Sub GetInfosDepots(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, Optional ByVal DisplayAll As Boolean = False)
        Dim i As Integer
        Dim ds As DataSet

        Tool.setAccesBD(dbAccess)
        ds = dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "STOCK.IDDEPOT", "FROM STOCK INNER JOIN TIERS ON STOCK.IDDEPOT = TIERS.IDTIERS LEFT JOIN LOCALISATION ON STOCK.IDLOCALISATION = LOCALISATION.IDLOCALISATION", Filtre, "WHERE STOCK.IDREF = " & Me.IDRef.ToString, True, DisplayAll))
        If ds.Tables(0).Rows.Count > 0 Then
            ReDim Me.Depots(ds.Tables(0).Rows.Count - 1)
            For i = 0 To ds.Tables(0).Rows.Count - 1
                Me.Depots(i) = New SStore()
                Me.Depots(i).IDDepot = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(i)("IDDEPOT"), 0)
                If (ds.Tables(0).Columns.Contains("TIERS")) Then Me.Depots(i).Nom = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(i)("TIERS"), "")
                If (ds.Tables(0).Columns.Contains("IDLOCALISATION")) Then Me.Depots(i).IDLocalisation = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(i)("IDLOCALISATION"), 0)
                If (ds.Tables(0).Columns.Contains("LIBELLE")) Then Me.Depots(i).Localisation = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(i)("LIBELLE"), "")
                If (ds.Tables(0).Columns.Contains("QTEMINI")) Then Me.Depots(i).QteMin = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(i)("QTEMINI"), 0)
                If (ds.Tables(0).Columns.Contains("QTEMAXI")) Then Me.Depots(i).QteMax = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(i)("QTEMAXI"), 0)
                If (ds.Tables(0).Columns.Contains("QTEREAPPRO")) Then Me.Depots(i).QteReappro = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(i)("QTEREAPPRO"), 0)
                If (ds.Tables(0).Columns.Contains("QTECMD")) Then Me.Depots(i).QteCmd = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(i)("QTECMD"), 0)
                If (ds.Tables(0).Columns.Contains("QTESTOCK")) Then Me.Depots(i).QteStock = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(i)("QTESTOCK"), 0)
                If (ds.Tables(0).Columns.Contains("QTEDIS")) Then Me.Depots(i).QteDiscrepancy = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(i)("QTEDIS"), 0)
                If (ds.Tables(0).Columns.Contains("QTERESE")) Then Me.Depots(i).QteRes = Me.Converter.ConvertDBNull(ds.Tables(0).Rows(i)("QTERESE"), 0)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Sets every STOCK row of this depot that uses the given localisation back to localisation 1,
    ''' whatever its PN.
    ''' </summary>
    Private Sub DesaffecteLocalisationSurUnDepot(ByVal idlocalisation As Integer, ByVal iddepot As Integer)
        Dim requestString As String

        requestString = "update stock set idlocalisation=1 where idlocalisation=" & idlocalisation & " and iddepot=" & iddepot
        dbAccess.executeRequeteAction(requestString)

    End Sub

#End Region

#Region " Stock registration "

    ''' <summary>
    ''' Per store: an empty Nom deletes its STOCK row. Otherwise the localisation is freed in that
    ''' depot, and then the row is updated or inserted with the store's localisation and minimum,
    ''' maximum and reorder quantities. A depot localisation thus ends up held only by this PN. New
    ''' rows start with zero stock, ordered and reserved quantities.
    ''' </summary>
    Private Sub EnregistreDepots(ByVal IDUser As Integer)
        Dim i As Integer
        Dim LgRes As Integer
        Dim sb1, sb2 As System.Text.StringBuilder

        If Not Me.Depots Is Nothing Then
            For i = 0 To Me.Depots.GetUpperBound(0)
                If Me.Depots(i).Nom = "" Then
                    dbAccess.executeRequeteAction("DELETE FROM STOCK WHERE IDREF = " & Me.IDRef & " AND IDDEPOT = " & Me.Depots(i).IDDepot)
                Else
                    LgRes = CInt(dbAccess.executeRequeteSelectUnique("SELECT 1 FROM STOCK WHERE IDREF = " & Me.IDRef & " AND IDDEPOT = " & Me.Depots(i).IDDepot))
                    ' This must run before the update or insert; reversing the order would reset
                    ' this PN's own new localisation to 1. When the localisation is already 1, the
                    ' reset changes nothing.
                    DesaffecteLocalisationSurUnDepot(Me.Depots(i).IDLocalisation, Me.Depots(i).IDDepot)

                    If LgRes <> Nothing Then
                        sb1 = New System.Text.StringBuilder()
                        sb1.Append("UPDATE STOCK SET IDLOCALISATION = ").Append(Me.Depots(i).IDLocalisation)
                        sb1.Append(", QTEMINI = ").Append(Me.Depots(i).QteMin)
                        sb1.Append(", QTEMAXI = ").Append(Me.Depots(i).QteMax)
                        sb1.Append(", QTEREAPPRO = ").Append(Me.Depots(i).QteReappro)
                        sb1.Append(", [USER] = ").Append(IDUser)
                        sb1.Append(", DATE = """).Append(DateTime.Now)
                        sb1.Append(""" WHERE IDREF = ").Append(Me.IDRef).Append(" AND IDDEPOT = ").Append(Me.Depots(i).IDDepot)

                        dbAccess.executeRequeteAction(sb1.ToString)
                    Else
                        sb2 = New System.Text.StringBuilder()
                        sb2.Append("INSERT INTO STOCK(IDREF, IDDEPOT, IDLOCALISATION, QTEMINI, QTEMAXI, QTEREAPPRO, QTESTOCK, QTECMD, QTERESE, [USER], DATE) VALUES(")
                        sb2.Append(Me.IDRef).Append(", ")
                        sb2.Append(Me.Depots(i).IDDepot).Append(", ")
                        sb2.Append(Me.Depots(i).IDLocalisation).Append(", ")
                        sb2.Append(Me.Depots(i).QteMin).Append(", ")
                        sb2.Append(Me.Depots(i).QteMax).Append(", ")
                        sb2.Append(Me.Depots(i).QteReappro).Append(", ")
                        sb2.Append(0).Append(", ")
                        sb2.Append(0).Append(", ")
                        sb2.Append(0).Append(", ")
                        sb2.Append(IDUser).Append(", """)
                        sb2.Append(DateTime.Now).Append(""")")
                        dbAccess.executeRequeteAction(sb2.ToString)
                    End If
                End If
            Next
        End If
    End Sub

#End Region

#End Region

#Region " Quantity details tab "

#Region "Positions in stock"

    ''' <summary>
    ''' One row per PN that has at least one STOCK row. The extra condition on SPREADCOLONNE.HEADER
    ''' leaves the Header_Location column out of the spread.
    ''' </summary>
    Public Function getStock(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, Optional ByVal DisplayAll As Boolean = False) As DataSet
        Tool.setAccesBD(dbAccess)
        Return dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "REF.IDREF", "FROM REF LEFT JOIN DESCRIPTION ON REF.IDDESCRIPTION = DESCRIPTION.IDDESCRIPTION INNER JOIN STOCK ON REF.IDREF = STOCK.IDREF", Filtre, "", True, DisplayAll, "SPREADCOLONNE.HEADER <> 'Header_Location'", "GROUP BY REF.IDREF, REF.PN, DESCRIPTION.LIBELLE"))
    End Function

#End Region

#Region "Recovery of quantities detail"

    ''' <summary>
    ''' Returns Details, the entry lines of this PN that still hold quantity. When there are any, it
    ''' also returns a Certifications table for those lines, keyed by IDLGNE.
    ''' </summary>
    Public Function getDetailsStock(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet
        Dim dsReturn As DataSet
        Dim tableStock As DataTable
        Dim sbid As New System.Text.StringBuilder
        Dim fromReq As String = "FROM LGNEdispo LEFT JOIN ES ON LGNEdispo.IDLGNE = ES.IDLGNE " _
                + "LEFT JOIN LGNS ON ES.IDLGNS = LGNS.IDLGNS LEFT JOIN UOMPN AS UOMPNS ON LGNS.IDUOM = UOMPNS.IDUOM " _
                + "AND LGNS.IDREF = UOMPNS.IDREF LEFT JOIN RESESTOCK ON LGNEdispo.IDLGNE = RESESTOCK.IDLGNE " _
                + "LEFT JOIN UOMPN AS UOMPNE ON LGNEdispo.IDUOM = UOMPNE.IDUOM AND LGNEdispo.IDREF = UOMPNE.IDREF " _
                + "LEFT JOIN UOM ON LGNEdispo.IDUOM = UOM.IDUOM LEFT JOIN TIERS AS DEPOT ON LGNEdispo.IDDEPOT = DEPOT.IDTIERS " _
                + "LEFT JOIN COND ON LGNEdispo.IDCOND = COND.IDCOND LEFT JOIN DEVISE ON LGNEdispo.IDDEVISE = DEVISE.IDDEVISE LEFT JOIN LGNCMDFOUR ON LGNEdispo.IDLGNCMDFOUR = LGNCMDFOUR.IDLGNCMDFOUR " _
                + "LEFT JOIN CMDFOUR ON LGNCMDFOUR.IDCMDFOUR = CMDFOUR.IDCMDFOUR LEFT JOIN TIERS AS FOUR ON CMDFOUR.IDFOUR = FOUR.IDTIERS"

        Tool.setAccesBD(dbAccess)
        ' The last condition keeps a line when its received quantity in base UOM, minus the sum of
        ' its issues in base UOM, is not zero. Example: 3 received in a UOM with VALEUR 10 makes
        ' 30; issues of 2 in a UOM with VALEUR 10 make 20; 10 remains, so the line is kept. A
        ' missing UOMPN row counts as a factor of 1.
        tableStock = dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "LGNEdispo.IDLGNE, LGNEdispo.IDREF, LGNEdispo.DISCREPANCY, lgnedispo.idcertif", _
        fromReq, Filtre, "WHERE LGNEdispo.IDREF = " + IDRef.ToString(), True, DisplayAll, "", _
    "GROUP BY LGNEdispo.IDLGNE, LGNEdispo.IDREF, LGNEdispo.QTE, UOMPNE.VALEUR, UOMPNS.VALEUR, UOM.LIBELLE, LGNEdispo.PRIX, DEVISE.LIBELLE", "", _
    "LGNEdispo.QTE * ISNULL(UOMPNE.VALEUR, 1) - SUM(ISNULL(LGNS.QTE, 0) * ISNULL(UOMPNS.VALEUR, 1)) <> 0")).Tables(0).Copy
        tableStock.TableName = "Details"

        dsReturn = New DataSet
        If tableStock.Rows.Count > 0 Then
            For numid As Integer = 0 To tableStock.Rows.Count - 2
                sbid.Append(tableStock.Rows(numid)("IDLGNE")).Append(", ")
            Next
            sbid.Append(tableStock.Rows(tableStock.Rows.Count - 1)("IDLGNE"))

            Dim tableCertifsDetails As DataTable
            tableCertifsDetails = dbAccess.executeRequeteSelect("SELECT LGNE.IDLGNE, CERTIFICATION.IDCERTIFICATION, CERTIFICATION.LIBELLE, CERTIF_LGNE.FICHIER FROM LGNE INNER JOIN CERTIF_LGNE ON LGNE.IDLGNE = CERTIF_LGNE.IDdocparent LEFT JOIN CERTIFICATION ON CERTIF_LGNE.IDCERTIF = CERTIFICATION.IDCERTIFICATION " _
                + "WHERE LGNE.IDLGNE IN (" + sbid.ToString + ")").Tables(0).Copy
            tableCertifsDetails.TableName = "Certifications"
            dsReturn.Tables.Add(tableStock)
            dsReturn.Tables.Add(tableCertifsDetails)
        Else
            dsReturn.Tables.Add(tableStock)
        End If
        Return dsReturn
    End Function

#End Region

#End Region

#Region " pn history "

    ''' <summary>
    ''' History rows for this PN, newest first. The Site and Depot variants below use the same
    ''' loader with one more equality filter.
    ''' </summary>
    Public Function getPNHistory_Stock() As dts_vpn_history
        Dim ds As New CDataSetAdapter(2105, dbAccess)
        Dim dts As New dts_vpn_history()
        ds.load(dts.TBL_VPN_HISTORY, , "idref = " & IDRef & " order by datehistory desc")
        Return dts
    End Function

    Public Function getPNHistory_Site(ByVal idsite As Integer) As dts_vpn_history
        Dim ds As New CDataSetAdapter(2105, dbAccess)
        Dim dts As New dts_vpn_history()
        ds.load(dts.TBL_VPN_HISTORY, , "idref = " & IDRef & " and idsite = " & idsite & " order by datehistory desc")
        Return dts
    End Function

    Public Function getPNHistory_Depot(ByVal iddepot As Integer) As dts_vpn_history
        Dim ds As New CDataSetAdapter(2105, dbAccess)
        Dim dts As New dts_vpn_history()
        ds.load(dts.TBL_VPN_HISTORY, , "idref = " & IDRef & " and iddepot = " & iddepot & " order by datehistory desc")
        Return dts
    End Function

    ''' <summary>
    ''' Receipts (ENTREE 1) and shipments (ENTREE 0) of this PN, combined with UNION ALL and sorted
    ''' newest first. A receipt or shipment without its own date takes the line's DATE. Quantities
    ''' are summed per document, price and UOM.
    ''' </summary>
    Public Function getPNHistory(ByVal Spread As String, ByVal IDUser As Integer) As DataSet
        Return dbAccess.executeRequeteSelect(
            "(SELECT 1 AS ENTREE, RECE.IDRECE AS IDIO, CMDFOUR.IDCMDFOUR AS IDCMD, " _
            & "TIERS.CODE + ' - ' + TIERS.NOM AS DEPOT, CASE WHEN RECE.DATERECE IS NULL THEN LGNESEL.DATE ELSE RECE.DATERECE END AS DATE, " _
            & "TYPEE.LIBELLE AS TYPE, SUM(LGNESEL.QTE) AS QTE, UOM.LIBELLE AS UOM, LGNESEL.PRIX, DEVISE.LIBELLE AS DEVISE, " _
            & "CMDFOUR.NUMDOC AS [ORDER], RECE.NUMDOC AS NUMERO FROM LGNESEL LEFT JOIN TIERS ON " _
            & "LGNESEL.IDDEPOT = TIERS.IDTIERS LEFT JOIN UOM ON LGNESEL.IDUOM = UOM.IDUOM LEFT JOIN RECE ON LGNESEL.IDRECE = RECE.IDRECE LEFT JOIN " _
            & "TYPEE ON RECE.IDTYPEE = TYPEE.IDTYPEE LEFT JOIN DEVISE ON LGNESEL.IDDEVISE = DEVISE.IDDEVISE LEFT JOIN LGNCMDFOUR ON LGNESEL.IDLGNCMDFOUR = LGNCMDFOUR.IDLGNCMDFOUR " _
            & "LEFT JOIN CMDFOUR ON LGNCMDFOUR.IDCMDFOUR = CMDFOUR.IDCMDFOUR " _
            & "WHERE LGNESEL.IDREF = " & Me.IDRef & "GROUP BY RECE.IDRECE, TIERS.CODE + ' - ' + TIERS.NOM, CMDFOUR.IDCMDFOUR, RECE.DATERECE, " _
            & "CASE WHEN RECE.DATERECE IS NULL THEN LGNESEL.DATE ELSE RECE.DATERECE END, TYPEE.LIBELLE, " _
            & "UOM.LIBELLE, LGNESEL.PRIX, DEVISE.LIBELLE, CMDFOUR.NUMDOC, RECE.NUMDOC " _
            & "UNION ALL SELECT 0 AS ENTREE, EXP.IDEXP AS IDIO, CMDCLIENT.IDCMDCLIENT AS IDCMD, " _
            & "TIERS.CODE + ' - ' + TIERS.NOM AS DEPOT, CASE WHEN EXP.DATEEXP IS NULL THEN LGNSSEL.DATE ELSE EXP.DATEEXP END AS DATE, " _
            & "TYPES.LIBELLE AS TYPE, SUM(LGNSSEL.QTE) AS QTE, UOM.LIBELLE AS UOM, LGNCMDCLIENT.PRIXUNITV, DEVISE.LIBELLE AS DEVISE, " _
            & "CMDCLIENT.NUMDOC AS [ORDER], EXP.NUMDOC AS NUMERO FROM LGNSSEL LEFT JOIN ES ON LGNSSEL.IDLGNS = ES.IDLGNS LEFT JOIN LGNE ON ES.IDLGNE = LGNE.IDLGNE " _
            & "LEFT JOIN LGNEXPCLIENT ON LGNSSEL.IDLGNS = LGNEXPCLIENT.IDLGNS LEFT JOIN LGNCMDCLIENT ON LGNEXPCLIENT.IDLGNCMDCLIENT = LGNCMDCLIENT.IDLGNCMDCLIENT " _
            & "LEFT JOIN TIERS ON LGNE.IDDEPOT = TIERS.IDTIERS LEFT JOIN UOM ON LGNSSEL.IDUOM = UOM.IDUOM LEFT JOIN EXP ON LGNEXPCLIENT.IDEXP = EXP.IDEXP LEFT JOIN " _
            & "TYPES ON LGNSSEL.IDTYPES = TYPES.IDTYPES LEFT JOIN DEVISE ON LGNCMDCLIENT.IDDEVISEV = DEVISE.IDDEVISE LEFT JOIN CMDCLIENT ON LGNCMDCLIENT.IDCMDCLIENT = CMDCLIENT.IDCMDCLIENT " _
            & "WHERE LGNSSEL.IDREF = " & Me.IDRef & "GROUP BY EXP.IDEXP, CMDCLIENT.IDCMDCLIENT, TIERS.CODE + ' - ' + TIERS.NOM, EXP.DATEEXP, " _
            & "CASE WHEN EXP.DATEEXP IS NULL THEN LGNSSEL.DATE ELSE EXP.DATEEXP END, TYPES.LIBELLE, " _
            & "UOM.LIBELLE, LGNCMDCLIENT.PRIXUNITV, DEVISE.LIBELLE, CMDCLIENT.NUMDOC, EXP.NUMDOC) " _
            & "ORDER BY DATE DESC ")
    End Function

#End Region

#Region "Authorized stores list"

    Public Function getListeDepots(ByVal IDSite As Integer) As DataSet
        ' Depots where this PN has a STOCK row and which are linked to IDSite as type 'D' in
        ' RELATIONTIERS, ordered by depot code.
        Return dbAccess.executeRequeteSelect("SELECT STOCK.IDDEPOT, TIERS.CODE + ' - ' + TIERS.NOM AS DEPOT FROM STOCK INNER JOIN TIERS " _
                       + "ON TIERS.IDTIERS = STOCK.IDDEPOT WHERE STOCK.IDREF = " & IDRef.ToString & " AND STOCK.IDDEPOT IN(SELECT " _
                       + "TIERS.IDTIERS FROM TIERS INNER JOIN RELATIONTIERS ON RELATIONTIERS.IDTIERS2 = TIERS.IDTIERS AND RELATIONTIERS.TYPE = 'D' " _
                       + "WHERE RELATIONTIERS.IDTIERS1 = " & IDSite.ToString & ") ORDER BY TIERS.CODE ASC")

    End Function

#End Region

#Region "Available quatity in stock"

    Public Sub RefreshStockQty()
        dbAccess.openBase()
        Dim dt As DataTable = dbAccess.executeRequeteSelect("SELECT IDREF, IDDEPOT, IDLOCALISATION FROM STOCK").Tables(0)

        dbAccess.closeBase()
    End Sub

#End Region

#Region "pn integration"

    ''' <summary>
    ''' Updates only PN, expiry tracking, serialisation, repairability, base UOM, TRIM, user and
    ''' date, then saves Depots. The other child lists are left untouched, and it throws on a
    ''' duplicate PN like modify does.
    ''' </summary>
    Public Sub modifyReintegration(ByVal IDUser As Integer)
        If Me.DejaPresent Then Throw New DuplicateNameException()
        Dim BD_InterfCar As String = Me.Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT VALEUR FROM PTEDONNEEDIVERS WHERE NOM = 'BD_InterfChar'"), "")
        Dim PN As String = Me.PN
        If Not BD_InterfCar Is Nothing Then
            For i As Integer = 0 To BD_InterfCar.Length - 1
                PN = PN.Replace(BD_InterfCar(i), "")
            Next
        End If
        Me.StringBuilder = New StringBuilder()
        Me.StringBuilder.Append("UPDATE REF SET ")

        Me.StringBuilder.Append("PN = """).Append(Replace(Me.PN, """", """""")).Append(""", ")
        Me.StringBuilder.Append("SUIVIPEREMPTION = ").Append(Convert.ToSingle(Me.SuiviPeremption)).Append(", ")
        Me.StringBuilder.Append("SERIALISE = ").Append(Convert.ToSingle(Me.Serialise)).Append(", ")
        Me.StringBuilder.Append("REPARABLE = ").Append(Convert.ToSingle(Me.Reparable)).Append(", ")
        Me.StringBuilder.Append("IDUOMBASE = ").Append(Me.IDUOMBase).Append(", ")
        Me.StringBuilder.Append("TRIM = """).Append(Replace(PN, """", """""")).Append(""", ")

        Me.StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
        Me.StringBuilder.Append("DATE = """).Append(Date.Now).Append(""" ")
        Me.StringBuilder.Append("WHERE REF.IDREF = ").Append(Me.IDRef)

        dbAccess.executeRequeteAction(Me.StringBuilder.ToString)

        Me.EnregistreDepots(IDUser)

    End Sub

#End Region

#Region "affect a store to a pn list"

    'par PN
    Public Shared Sub declareStore(ByVal IDRef() As Integer, ByVal IDSite As Integer, ByVal idDepot As Integer, ByRef dbAccess As CDBAccess)
        ' Inserts STOCK rows at localisation 1 in idDepot for the listed PNs that have no row
        ' there yet, using a single INSERT ... SELECT. Ids of 0 or less are skipped. Example: {5,
        ' 0, 7} with 7 already stocked inserts a row for 5 only.
        Dim req As New System.Text.StringBuilder

        Dim [declare] As Boolean = False
        req.Append("")
        For i As Integer = 0 To IDRef.GetUpperBound(0)
            If IDRef(i) <= 0 Then
                Continue For
            End If
            Dim obj As Object = dbAccess.executeRequeteSelectUnique("SELECT IDDEPOT from STOCK where IDDEPOT=" & idDepot & " and IDREF=" & IDRef(i))
            If obj Is Nothing Then
                If [declare] Then
                    req.Append(", ")
                End If
                req.Append(IDRef(i))
                [declare] = True
            End If
        Next
        ' No statement runs when every listed PN already has a row or was skipped.
        If [declare] Then
            dbAccess.executeRequeteAction("INSERT INTO STOCK(IDDEPOT, IDREF, IDLOCALISATION) SELECT " & idDepot & ", IDREF, " & 1 & " FROM REF WHERE IDREF IN (" & req.ToString & ")")
        End If
    End Sub

    'par PN
    Public Function declareDefaultStore(ByVal IDRef() As Integer, ByVal IDSite As Integer) As Integer
        ' Looks up the site's default depot (RELATIONTIERS type 'D', DEFAUT 1). Returns -1 when
        ' there is none, and 0 after declaring the PNs in it.
        Dim idDepot As Integer = Me.Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT IDTIERS2 FROM RELATIONTIERS WHERE IDTIERS1 = " & IDSite & " AND RELATIONTIERS.TYPE = 'D' AND RELATIONTIERS.DEFAUT = 1"), 0)
        If idDepot = 0 Then
            Return -1
        Else
            declareStore(IDRef, IDSite, idDepot, dbAccess)
            Return 0
        End If
    End Function

    'par PN
    Public Function GetIdFromPN(ByVal PnList As ArrayList, ByVal flagIgnoreUnknownPN As Boolean, ByVal idsite As Integer) As Integer()
        ' Maps PN texts to REF ids in list order. A text matching exactly one REF gives its id; no
        ' match or several matches give 0, or the text is dropped when flagIgnoreUnknownPN is
        ' True. Example: ["A","B","C"] with B unknown gives [idA, idC] when ignoring and [idA, 0,
        ' idC] otherwise. Returns Nothing when no entry is kept.
        Dim dt As DataSet
        Dim pnValue As String
        Dim IDPN(PnList.Count - 1) As Integer
        Dim i As Integer = 0

        For Each pnValue In PnList
            dt = dbAccess.executeRequeteSelect("SELECT IDREF FROM REF WHERE PN = """ & Replace(pnValue, """", """""") & """")
            If dt.Tables(0).Rows.Count = 1 Then
                IDPN(i) = CInt(dt.Tables(0).Rows(0)(0))
                i = i + 1
            Else
                If Not flagIgnoreUnknownPN Then
                    IDPN(i) = 0
                    i = i + 1
                End If
            End If
        Next

        If i = 0 Then
            Return Nothing
        End If

        ' Shrinks the array to the i entries actually written.
        ReDim Preserve IDPN(i - 1)

        ' Also declares the kept PNs in the site's default depot; declareStore skips the 0
        ' placeholders.
        Me.declareDefaultStore(IDPN, idsite)

        Return IDPN
    End Function
#End Region

    'par PN
    Public Function GetNextID(ByVal idRef As Integer) As Integer
        ' Returns the next PN in ascending PN text order. When the query result is not above 0,
        ' idRef itself is returned, so navigating past the last PN stays on it.
        Tool.setAccesBD(dbAccess)
        Dim req As String = "SELECT TOP 1 IDREF FROM REF WHERE PN > (SELECT PN FROM REF WHERE IDREF=" + idRef.ToString() + ") ORDER BY PN ASC"
        Dim result As Integer = CInt(dbAccess.executeRequeteSelectUnique(req))

        If Not result > 0 Then
            result = idRef
        End If

        Return result
    End Function

    'par PN
    Public Function GetPreviousID(ByVal idRef As Integer) As Integer
        ' Returns the previous PN in descending PN text order, with the same fallback to idRef.
        Tool.setAccesBD(dbAccess)
        Dim req As String = "SELECT TOP 1 IDREF FROM REF WHERE PN < (SELECT PN FROM REF WHERE IDREF=" + idRef.ToString() + ") ORDER BY PN DESC"
        Dim result As Integer = CInt(dbAccess.executeRequeteSelectUnique(req))
        If Not result > 0 Then
            result = idRef
        End If

        Return result
    End Function

    ''' <summary>
    ''' Returns the STOCK localisation of a PN in a depot. When no row exists, it inserts one at
    ''' localisation 1 and calls itself again, and that second call finds the new row. More than one
    ''' row throws.
    ''' </summary>
    Public Shared Function GetLocalisationFromDepotAndPN(ByVal idref As Integer, ByVal iddepot As Integer, ByRef dbAccess As CDBAccess) As DataSet
        Dim resultat As DataSet

        Dim req As String = "SELECT STOCK.IDLOCALISATION, LOCALISATION.LIBELLE FROM STOCK LEFT JOIN LOCALISATION " _
                    & "ON LOCALISATION.IDLOCALISATION=STOCK.IDLOCALISATION WHERE " _
                    & "idref = " & idref.ToString & " And iddepot = " & iddepot.ToString

        resultat = dbAccess.executeRequeteSelect(req)

        If resultat.Tables(0).Rows.Count = 0 Then
            Dim request As String = "insert into stock (iddepot, idlocalisation, idref) values (" & iddepot & ", " & 1 & ", " & idref & ")"
            dbAccess.executeRequeteAction(request)
            Return GetLocalisationFromDepotAndPN(idref, iddepot, dbAccess)
        Else
            If Not (resultat.Tables.Count = 1 AndAlso resultat.Tables(0).Rows.Count = 1) Then
                Throw New Exception("++++++++++++++++++++" & Chr(13) & "Erreur dans méthode GetLocalisationFromDepotAndPN de la classe CPN" & Chr(13) & "++++++++++++++++++++")
            Else
                Return resultat
            End If
        End If
    End Function

    Public Function getInfosUOMPNUsed(ByVal idPN As Integer) As Object
        ' Counts the distinct non-1 UOMs used on LGNS lines and on LGNE lines separately, then
        ' adds the two counts, so a UOM used on both sides counts twice. Example: LGNS uses {3}
        ' and LGNE uses {3, 4}, which gives 3.
        Dim req As String = "select (select count(distinct iduom) from lgns where iduom <> 1 and idref = " &
                            idPN.ToString & ") + (select count(distinct iduom) from lgne where iduom <> 1 and idref = " &
                            idPN.ToString & ")"

        Dim resInt As Integer = CInt(dbAccess.executeRequeteSelectUnique(req))

        Return resInt
    End Function


#Region "import pn"

    ''' <summary>
    ''' Checks each imported PN text after trimming and upper-casing it. It sets PNISFound and IDRef
    ''' when REF has the PN, and PNISValid when every character belongs to the set stored in
    ''' PTEDONNEEDIVERS entry 8, which is used as a regex character class. An empty text is invalid,
    ''' because + needs at least one character.
    ''' </summary>
    Friend Function isPNValid(ByVal pns As ArrayList) As List(Of CImportPN)
        Dim lareturn As New List(Of CImportPN)
        For Each Str As String In pns
            Str = Str.Trim.ToUpper
            Dim importPN As New CImportPN
            Dim request As String = "select isnull(idref,0) from ref where PN = '" & Str.Replace("'", "''") & "'"
            Dim reqresult As Integer = CInt(dbAccess.executeRequeteSelectUnique(request))
            ' A missing REF row gives 0 here, which marks the PN as not found.
            If reqresult <= 0 Then
                importPN.PNISFound = False
            Else
                importPN.PNISFound = True
                importPN.IDRef = reqresult
            End If
            request = "select valeur from ptedonneedivers where idptedonneedivers = 8"
            ' ismatch is True when the text does not match, so the branches read inversely:
            ' ismatch False means valid. PN is stored in both branches.
            Dim ismatch As Boolean = Not (System.Text.RegularExpressions.Regex.IsMatch(Str, "^[" & dbAccess.executeRequeteSelectUnique(request) & "]+$", System.Text.RegularExpressions.RegexOptions.IgnoreCase))
            If ismatch = False Then
                importPN.PNISValid = True
                importPN.PN = Str
            Else
                importPN.PNISValid = False
                importPN.PN = Str
            End If
            lareturn.Add(importPN)
        Next
        Return lareturn
    End Function

    Friend Function getListeAllCOND() As DataSet
        Tool.setAccesBD(dbAccess)
        Return dbAccess.executeRequeteSelect("select * from cond")
    End Function

    Friend Function isCONDExiste(ByVal lib_cond As String) As Boolean
        Tool.setAccesBD(dbAccess)
        ' True when at least one COND row has this label.
        Return CBool(dbAccess.executeRequeteSelectUnique("SELECT count(*) FROM cond where LIBELLE = '" & Replace(lib_cond, "'", "''") & "'"))
    End Function

    Friend Function getListeAllFamilly() As DataSet
        Tool.setAccesBD(dbAccess)
        Return dbAccess.executeRequeteSelect("select * from famille")
    End Function
    Friend Function isFamillyExiste(ByVal lib_famille As String) As Integer
        Tool.setAccesBD(dbAccess)
        ' Returns the id of the FAMILLE row with this label.
        Return CInt(dbAccess.executeRequeteSelectUnique("SELECT isnull(idfamille,0) from famille where LIBELLE = '" & Replace(lib_famille, "'", "''") & "'"))
    End Function

    Friend Function getListeAllEffectivite() As DataSet
        Tool.setAccesBD(dbAccess)
        Return dbAccess.executeRequeteSelect("select * from effectivite")
    End Function
    Friend Function isEffectiviteExiste(ByVal lib_effectivite As String) As Integer
        Tool.setAccesBD(dbAccess)
        ' Returns the id of the EFFECTIVITE row with this label.
        Return CInt(dbAccess.executeRequeteSelectUnique("SELECT ideffectivite from effectivite where LIBELLE = '" & Replace(lib_effectivite, "'", "''") & "'"))
    End Function

    Friend Function ThisDescriptionForPN(ByVal nomPN As String, ByVal DESC As String) As Boolean
        Tool.setAccesBD(dbAccess)
        ' True when a REF with this PN has a description with this label.
        Return CBool(dbAccess.executeRequeteSelectUnique("select count(*) from ref left join description on ref.iddescription = description.iddescription where description.Libelle = '" & DESC.Replace("'", "''") & "' and ref.PN ='" & Replace(nomPN, "'", "''") & "'"))
    End Function

    ''' <summary>
    ''' Applies an import dataset in two passes and returns counts of added, existing and invalid
    ''' PNs. Pass one gives every row a description id, creating or reusing a DESCRIPTION, and
    ''' applies requested description changes to existing PNs. Pass two inserts the rows that were
    ''' not found, are valid and have a description. Pass two relies on the DESCISFOUND and IDDESC
    ''' values written by pass one.
    ''' </summary>
    Friend Function insertPNImport(ByVal dsImport As DataSet, ByVal IDUser As Integer) As CImportPN_Result
        Tool.setAccesBD(dbAccess)

        Dim reg As String = CStr(Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT VALEUR FROM PTEDONNEEDIVERS WHERE NOM = 'BD_InterfChar'"), ""))
        Dim addedPN As Integer = 0
        Dim existingPN As Integer = 0
        Dim invalidPN As Integer = 0

        Dim i As Integer

        '       --------------------------------
        '       DESCRIPTION
        '       --------------------------------
        For i = 0 To dsImport.Tables(0).Rows.Count - 1
            Dim descisFound As Boolean = CBool(dsImport.Tables(0).Rows(i)("DESCISFOUND"))
            ' Read before the row is changed, so only rows whose DESCTOUPDATE was already set
            ' update REF.
            Dim descToupdate As Boolean = CBool(dsImport.Tables(0).Rows(i)("DESCTOUPDATE"))

            If Not (descisFound) Then
                Tool.setAccesBD(Me.dbAccess)
                Dim strDesc As String = qt(dsImport.Tables(0).Rows(i)("DESC").ToString)
                ' Reuses an existing description with the same label; otherwise it creates one
                ' with the next IDDESCRIPTION.
                Dim nbDesc As Integer = CInt(Me.dbAccess.executeRequeteSelectUnique(" select iddescription from description where libelle = '" & strDesc.Replace("'", "''") & "'"))

                Dim idDesc As Integer
                If nbDesc = 0 Then
                    idDesc = Tool.getFirstID("DESCRIPTION", "IDDESCRIPTION")
                    dbAccess.executeRequeteAction("insert into description (IDDESCRIPTION,LIBELLE,[USER],[DATE]) values(" & idDesc & " ,'" & strDesc.Replace("'", "''") & "'," & IDUser & ", '" & Date.Now & "')")
                Else
                    idDesc = nbDesc
                End If
                dsImport.Tables(0).Rows(i)("DESCISFOUND") = True
                dsImport.Tables(0).Rows(i)("IDDESC") = idDesc
            End If

            If descToupdate Then
                Dim pnName As String = CStr(dsImport.Tables(0).Rows(i)("PN"))
                Dim idDesc As Integer = CInt(dsImport.Tables(0).Rows(i)("IDDESC"))
                dbAccess.executeRequeteAction("update REF set iddescription = " & idDesc & "  where PN ='" & pnName.Replace("'", "''") & "'")
            End If

        Next

        '       --------------------------------
        '       PN
        '       --------------------------------

        For i = 0 To dsImport.Tables(0).Rows.Count - 1
            Dim PNisFound As Boolean = CBool(dsImport.Tables(0).Rows(i)("PNISFOUND"))
            Dim PNisValid As Boolean = CBool(dsImport.Tables(0).Rows(i)("PNISVALID"))
            Dim descisFound As Boolean = CBool(dsImport.Tables(0).Rows(i)("DESCISFOUND"))

            ' Rows are counted in this order: a found PN counts as existing even when invalid, an
            ' unfound invalid PN counts as invalid, and only unfound valid rows with a description
            ' are inserted and counted as added.
            If (Not (PNisFound) AndAlso PNisValid AndAlso descisFound) Then
                Dim newpn As String = CStr(dsImport.Tables(0).Rows(i)("PN"))
                ' TRIM for imports drops dashes first, then each BD_InterfChar character, and is
                ' then trimmed and upper-cased. Example: " ab-12 " gives "AB12".
                Dim trimpn As String = Replace((CStr(dsImport.Tables(0).Rows(i)("PN"))), "-", "")
                Dim iddesc As Integer = CInt(dsImport.Tables(0).Rows(i)("IDDESC"))
                Dim idfam As Integer = CInt(dsImport.Tables(0).Rows(i)("IDFAMILLE"))
                Dim idfab As Integer = CInt(dsImport.Tables(0).Rows(i)("IDFABRIQUANT"))
                Dim iduom As Integer = CInt(dsImport.Tables(0).Rows(i)("IDUOM"))
                Dim ideffectivite As Integer = CInt(dsImport.Tables(0).Rows(i)("IDEFFECTIVITE"))
                Dim serialisable As Boolean = CBool(dsImport.Tables(0).Rows(i)("SERIALISABLE"))
                Dim isReparable As Boolean = CBool(dsImport.Tables(0).Rows(i)("REPARABLE"))
                Dim isRotable As Boolean = CBool(dsImport.Tables(0).Rows(i)("ROTABLE"))

                Dim comment As String = "PN added by PN Import"

                If Not reg Is Nothing Then
                    For idx As Integer = 0 To reg.Length - 1
                        trimpn = trimpn.Replace(reg(idx).ToString, "")
                    Next
                End If

                Dim newIDRef As Integer = Tool.getFirstID("REF", "IDREF")
                StringBuilder = New StringBuilder()
                StringBuilder.Append("INSERT INTO REF(IDREF, IDDESCRIPTION, IDFAMILLE, PN, SERIALISE, REPARABLE, IDFABRICANT, IDUOMBASE, TRIM, [USER], DATE,  ROTABLE, COMMENTAIRE) VALUES(")
                StringBuilder.Append(newIDRef).Append(", ")
                StringBuilder.Append(iddesc).Append(", ")
                StringBuilder.Append(idfam).Append(", '")
                StringBuilder.Append(newpn.Trim.ToUpper.Replace("'", "''")).Append("', ")
                StringBuilder.Append(Convert.ToSingle(serialisable)).Append(", ")
                StringBuilder.Append(Convert.ToSingle(isReparable)).Append(", ")
                StringBuilder.Append(CConvert.ValueToDbString(idfab, 0)).Append(", ")
                StringBuilder.Append(iduom).Append(", '")
                StringBuilder.Append(trimpn.Trim.ToUpper.Replace("'", "''")).Append("', ")
                StringBuilder.Append(IDUser).Append(", '")
                StringBuilder.Append(Date.Now).Append("', ")
                StringBuilder.Append(Convert.ToSingle(isRotable)).Append(", ")
                StringBuilder.Append(CConvert.ValueToDbString(comment, "")).Append(")")

                dbAccess.executeRequeteAction(StringBuilder.ToString)

                ' Each imported PN gets one REFEFFECTIVITE row with the row's IDEFFECTIVITE, the
                ' user and the server date.
                dbAccess.executeRequeteAction("insert into refeffectivite values (" & newIDRef & ", " & ideffectivite & ", " & IDUser & ", getdate())")
                addedPN += 1
            ElseIf (PNisFound) Then
                existingPN += 1
            ElseIf (Not PNisValid) Then
                invalidPN += 1
            End If
        Next

        Dim res As New CImportPN_Result
        res.Added = addedPN
        res.Existing = existingPN
        res.invalid = invalidPN

        Return res
    End Function

#End Region

    ''' <summary>
    ''' Characteristic entry; an empty Caracteristique label marks it for deletion on save.
    ''' </summary>
    <Serializable()> Public Structure SCaracteristique
        Public Caracteristique As CCharacteristic
        Public Valeur As String
    End Structure

    ''' <summary>
    ''' Part and box dimensions and weights, stored in the REF columns HAUTEUR to IDUNITEPOIDSBOITE;
    ''' Box maps to BOITE.
    ''' </summary>
    <Serializable()> Public Structure SDimension
        Public Box As Boolean
        Public Longueur As Decimal
        Public Largeur As Decimal
        Public Hauteur As Decimal
        Public Poids As Decimal
        Public IDUniteDimension As Integer
        Public IDUnitePoids As Integer
        Public LongueurBoite As Decimal
        Public LargeurBoite As Decimal
        Public HauteurBoite As Decimal
        Public PoidsBoite As Decimal
        Public IDUniteDimensionBoite As Integer
        Public IDUnitePoidsBoite As Integer
    End Structure

    ''' <summary>
    ''' Effectivity id and label; an empty label marks the entry for deletion on save.
    ''' </summary>
    <Serializable()> Public Structure SEffectivite
        Public IDEffectivite As Integer
        Public Effectivite As String
    End Structure

    ''' <summary>
    ''' A store entry for the PN. An empty Nom deletes it on save. Only IDLocalisation, QteMin,
    ''' QteMax and QteReappro are written; the other quantities are only loaded.
    ''' </summary>
    <Serializable()> Public Structure SStore
        Public Nom As String
        Public IDDepot As Integer
        Public IDLocalisation As Integer
        Public Localisation As String
        Public QteMin As Decimal
        Public QteMax As Decimal
        Public QteReappro As Decimal
        Public QteStock As Decimal
        Public QteDiscrepancy As Decimal
        Public QteCmd As Decimal
        Public QteRes As Decimal
    End Structure

    ''' <summary>
    ''' Bin handling mode for the stock import preview and update methods;
    ''' getBinNumberPreview_StockImport shows what each value yields per PN.
    ''' </summary>
    Public Enum eBinUpdateMode
        DontCreate = 0
        CreateNew = 1
        CreateAll = 2
        ' Names used by the client, on the values above where they mean the same.
        letPreviousPosition = DontCreate
        createAndSetNewPosition = CreateNew
        forceCreateAndSetNewPosition = CreateAll
    End Enum

End Class
