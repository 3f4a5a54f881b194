Option Explicit On

Imports AMS_DBTools
Imports PeldeRex
Imports TalvoVia.Third

Namespace Third
''' <summary>
''' Holds one vendor's own fields together with arrays of its sites, forwarders, certifications,
''' price entries, related vendors and categories. The get* methods fill these members from the
''' database, and save or modify write them back. In most arrays an element whose name or code is
''' empty tells the matching Enregistre* routine to delete that link instead of writing it.
''' setAccesBD must run before any method that queries, because every query goes through the
''' inherited dbAccess.
''' </summary>
<Serializable()> _
Public Class CVendor
    Inherits CThird

#Region "Propriétés"
    'Credibilite du vendeur
    Public IDCredibilite As Integer
    'remise que fait le vendeur
    Public Remise As Decimal
    'Montant minimal de commande pour l'achat
    Public MLV As Decimal
    'Montant minimal de commande sur le N° de devis
    Public MOV As Decimal
    'Vrai si le fournisseur est un vendeur direct sinon faux
    Public Direct As Boolean
    'Site Web du vendeur HTTP://www.google.com
    Public SiteWeb As String
#Region "Transitaire 1,n"
    'Information du/des transistaire(s)
    Public Transitaires() As STransitaire
#End Region
#Region "Certification 1,n"
    'Informations sur les certifications possedees par le vendeur
    Public Certifications() As SCertification
#End Region
#Region "Catalogue 1,n"
    ''' <summary>
    ''' Each entry is saved by EnregistreCatalogue according to its state. An empty PN deletes the
    ''' entry. An IDRef of 0 creates the reference. A non-zero IDPrixCat modifies the existing
    ''' price. Any other entry is saved as a new catalogue line.
    ''' </summary>
    Public Catalogue() As CPriceList
#End Region
#Region "Fournisseur De 1,n"
    'Le vendeur représente pour ce ou ces fournisseur(s)
    Public DistributeurDe() As SFournisseur
#End Region
#Region "Fourni Par 1,n"
    'Le vendeur se fait représenter par ce ou ces fournisseur(s)
    Public DistribuePar() As SFournisseur
#End Region
    'Ensemble des coordonnees du sites du vendeur 1,n
    Public CoordSite() As Third.CCoordonnees
    'Principale coordonnée du siège social du vendeur 0,1
    Public CoordPrinc As Third.CCoordonnees
    'Ensemble des categories reliées au vendeur (utile uniquement en modif) 1,n
    Public Categories() As Integer
#Region "Dénomination sociale"
    ''' <summary>
    ''' A value equal to Nothing (the Date default) means not approved. In that case save and modify
    ''' write null into both DATEAPPROVED and IDUSERAPPROVED, whatever IDUserApproved holds.
    ''' </summary>
    Public DateApproved As Date
    ''' <summary>
    ''' Written only when DateApproved is set. getGeneralInfos turns a null column into 0.
    ''' </summary>
    Public IDUserApproved As Integer
    ''' <summary>
    ''' Filled only by getGeneralInfos as the approving user's first name and last name joined by a
    ''' space. No save path writes it.
    ''' </summary>
    Public UserApproved As String
#End Region

    ''' <summary>
    ''' Shared scratch buffer for building SQL text. Each method assigns a new builder before
    ''' appending, so no query carries text left over from an earlier one.
    ''' </summary>
    Private StringBuilder As System.Text.StringBuilder
    ''' <summary>
    ''' Created once in the constructor. Each method calls Tool.setAccesBD(Me.dbAccess) just before
    ''' using it, so the tool works on the connection currently set on this object.
    ''' </summary>
    Private Tool As CTools

#End Region

#Region "Structures"
    ''' <summary>
    ''' Used for both DistributeurDe and DistribuePar. On save, an element with an empty Nom deletes
    ''' its relation row, and any other element inserts one.
    ''' </summary>
    <Serializable()> _
    Public Structure SFournisseur
        'Contient les informations sur un fournisseur
        Public IDTiers As Integer
        ''' <summary>
        ''' Filled only when the loading query returns a CODE column.
        ''' </summary>
        Public Code As String
        ''' <summary>
        ''' Besides holding the name, an empty value marks the relation for deletion in
        ''' EnregistreFournisseurDe and EnregistreFourniPar.
        ''' </summary>
        Public Nom As String
    End Structure
    ''' <summary>
    ''' Each element is matched in FOURCERTIF by the vendor's IDINFOSFOUR and IDCertifCode. An empty
    ''' CertifCode makes EnregistreCertifications delete that row.
    ''' </summary>
    <Serializable()> _
    Public Structure SCertification
        'Contient les informations sur une certification
        'IDCertifFourCode de la table CERTIFFOURCODE
        Public IDCertifCode As Integer
        'CertifFourCode de la table CERTIFFOURCODE
        Public CertifCode As String
        'IDCertifFourCat de la table CERTIFFOURCAT
        Public IDCertifType As Integer
        'CertifFourCat de la table CERTIFFOURCAT
        Public CertifType As String
        ''' <summary>
        ''' Left at the Date default when the column is null or absent. EnregistreCertifications
        ''' then writes SQL NULL.
        ''' </summary>
        Public DateDeb As Date
        ''' <summary>
        ''' Same handling as DateDeb: the Date default becomes NULL in the insert or update.
        ''' </summary>
        Public DateFin As Date
        ''' <summary>
        ''' Stored between double quotes in the SQL, with embedded quotes doubled by EchapperTexte.
        ''' </summary>
        Public Commentaire As String
    End Structure
#End Region

    ''' <summary>
    ''' Only the helper tool is created here. dbAccess stays unset until setAccesBD is called.
    ''' </summary>
    Public Sub New()
        Tool = New CTools()
    End Sub

#Region "Surchargeurs"
    ''' <summary>
    ''' Writes the edited TBL_INFOSFOUR table through a CDataSetAdapter built on the same grid
    ''' descriptor as getVendorCertifications, so rows loaded there come back here. Returns the
    ''' error list produced by the adapter's save.
    ''' </summary>
    Public Function saveVendorCertifications(dts As dts_vendorCertifications, iduser As Integer) As ArrayList
        Dim adaptRef = New CDataSetAdapter(3541, Me.dbAccess, CAllGridDescriptor.getInstance, CDataSetAdapter.ETypeFiltrage.NORMAL)
        Dim errlist As ArrayList = adaptRef.save(iduser, dts.TBL_INFOSFOUR, , True)
        Return errlist
    End Function
    ''' <summary>
    ''' The "1=1" filter keeps every row, and the rows are ordered by name ascending. The returned
    ''' dataset is new on each call.
    ''' </summary>
    Public Function getVendorCertifications() As dts_vendorCertifications
        Dim adaptRef = New CDataSetAdapter(3541, Me.dbAccess, CAllGridDescriptor.getInstance, CDataSetAdapter.ETypeFiltrage.NORMAL)
        Dim dtsRef As dts_vendorCertifications = New dts_vendorCertifications
        adaptRef.load(dtsRef.TBL_INFOSFOUR, , " 1=1 order by nom asc ")
        Return (dtsRef)
    End Function
    ''' <summary>
    ''' Loads one certificate per distinct price id; a repeated id is loaded only once. For example,
    ''' [5, 7, 5] gives two loads and a dictionary keyed 5 and 7. An empty list returns an empty
    ''' dictionary without touching the database.
    ''' </summary>
    Public Function getCertifFromIDPrixCat(idPrixCat As List(Of Integer)) As Dictionary(Of Integer, CCert)
        Dim allcert As New Dictionary(Of Integer, CCert)
        For Each item In idPrixCat
            If Not allcert.ContainsKey(item) Then
                ' A fresh loader bound to the current connection is used for each id.
                Dim certRef As New CCertif_prixCat(Me.dbAccess)
                Dim certificat As CCert = certRef.load(item)
                allcert.Add(item, certificat)
            End If
        Next
        Return allcert
    End Function

#End Region
#Region "Stat Delay Vendor"

    ''' <summary>
    ''' Saves the delay table through the adapter. Before saving, any row whose id is null is forced
    ''' to the Added state so that the adapter inserts it rather than treating it as an existing
    ''' row.
    ''' </summary>
    Public Function saveSupplierLeadtimeAnalysis(iduser As Integer, dts As dts_stat_supplier_delay) As ArrayList
        Dim adaptRef = New CDataSetAdapter(3493, Me.dbAccess, CAllGridDescriptor.getInstance, CDataSetAdapter.ETypeFiltrage.NORMAL)
        Dim errlist As ArrayList
        For Each row As dts_stat_supplier_delay.TBL_lgncmdfour_delayRow In dts.TBL_lgncmdfour_delay.Rows
            ' DataRow.SetAdded is allowed only on Unchanged rows. AcceptChanges therefore comes
            ' first to reset the row's state, and SetAdded then marks it for insertion.
            If row.IsidNull Then
                row.AcceptChanges()
                row.SetAdded()
            End If

        Next
        ' The whole table is passed, so rows in the Modified or Deleted state are handed to the
        ' adapter as they are.
        errlist = adaptRef.save(iduser, dts.TBL_lgncmdfour_delay, , False)
        Return errlist
    End Function

    ''' <summary>
    ''' Builds a where clause for one site over a date_po range. A vendor or criticality id of 0 or
    ''' below leaves that filter out. For example, idvendor 0 and idcriticite 3 add only "and
    ''' idcriticite = 3".
    ''' </summary>
    Public Function getSupplierLeadtimeAnalysisDetail(dateDebut As Date, datefin As Date, idsite As Integer, idvendor As Integer, idcriticite As Integer) As dts_stat_supplier_delay
        Dim dts As New dts_stat_supplier_delay
        Dim sqlselect As String
        Dim adaptRef = New CDataSetAdapter(3492, Me.dbAccess, CAllGridDescriptor.getInstance, CDataSetAdapter.ETypeFiltrage.NORMAL)
        ' Both bounds go through toDatePlus1 and both comparisons are inclusive. idsite is always
        ' part of the filter.
        sqlselect = "date_po >= '" & toDatePlus1(dateDebut) & "' and date_po <= '" & toDatePlus1(datefin) & "' and idsite = " & idsite.ToString
        If idvendor > 0 Then
            sqlselect &= " and idfour = " & idvendor.ToString
        End If
        If idcriticite > 0 Then
            sqlselect &= " and idcriticite = " & idcriticite.ToString & " "
        End If
        ' The ordering groups lines by order date, then by order id, then by rank, so the lines of
        ' one order are adjacent.
        sqlselect &= " order by date_po asc, idcmdfour asc, rang asc "
        adaptRef.load(dts.TBL_lgncmdfour_delay, , sqlselect)
        Return dts
    End Function
    ''' <summary>
    ''' The text passed to load is a comma-separated argument list, not a where clause: two quoted
    ''' dates, then the site and criticality ids. For example, site 4 and criticality 0 end the list
    ''' with "4, 0". A criticality of 0 is passed on as is.
    ''' </summary>
    Public Function getSupplierLeadtimeAnalysis(datedebut As Date, datefin As Date, idsite As Integer, idcriticite As Integer) As dts_stat_supplier_delay_stat
        Dim dts As New dts_stat_supplier_delay_stat
        Dim sqlselect As String
        Dim adaptRef = New CDataSetAdapter(3494, Me.dbAccess, CAllGridDescriptor.getInstance, CDataSetAdapter.ETypeFiltrage.NORMAL)
        sqlselect = "'" & toDatePlus1(datedebut) & "', '" & toDatePlus1(datefin) & "', " & idsite.ToString & ", " & idcriticite.ToString
        adaptRef.load(dts.TBL_STAT_delay_per_supliers,, sqlselect)
        Return dts
    End Function

#End Region
#Region "pricelist"

    ''' <summary>
    ''' Imports a vendor price list in two phases. First it clears old data: all of the vendor's
    ''' catalogue and prixcat rows when replaceExisting is set, otherwise only the prices matching
    ''' the imported (idref, idcond, iduom) triples, plus any catalogue row left without prices.
    ''' Then it inserts one catalogue row per distinct IDREF and one prixcat row per price line, and
    ''' attaches certif to each price id. The returned counts are Removed, Updated and Added.
    ''' </summary>
    Public Function updatePriceList(ByVal idtiers As Integer, _
                                   ByVal prices As dts_priceList, _
                                   ByVal replaceExisting As Boolean, _
                                   ByVal iduser As Integer, ByVal certif As CCert) As CPriceList_Result

        Dim result = New CPriceList_Result
        ' The date comes from the first price row and stamps every catalogue and prixcat row
        ' inserted. The prices table must therefore hold at least one row, or Rows(0) throws.
        Dim datePrice As Date = CType(prices.TBL_Price.Rows(0), dts_priceList.TBL_PriceRow).DATEPRICE
        Dim queryString As String

        ' s'il c'est un remplacement
        ' effacer tous les PN de ce fournisseur
        If (replaceExisting) Then
            queryString = "select idcat from catalogue where idtiers = " & idtiers
            Dim ds As DataSet = Me.dbAccess.executeRequeteSelect(queryString)
            If ds.Tables(0).Rows.Count > 0 Then
                Dim liste As String = "("
                For Each row As DataRow In ds.Tables(0).Rows
                    liste &= row.Item("idcat").ToString & ", "
                Next
                ' Removes the trailing separator from the id list. For ids 3 and 8, "(3, 8, "
                ' becomes "(3, 8", and the next line closes it to "(3, 8)".
                liste = liste.Remove(liste.LastIndexOf(", "), 2)
                liste &= ")"

                ' Removed counts catalogue rows (one per reference), not individual prices.
                result.Removed = ds.Tables(0).Rows.Count

                ' Prices go first, then the catalogue rows they point to, so no prixcat row is
                ' left referring to a deleted catalogue.
                queryString = "delete from prixcat where idcat in " & liste
                Me.dbAccess.executeRequeteAction(queryString)

                queryString = "delete from catalogue where idtiers = " & idtiers
                Me.dbAccess.executeRequeteAction(queryString)

            End If

        Else
            '   sinon
            ' verifier s'il y a des prix pour ce PNs

            ' effacer les PrixCat de ces PNs
            ' supprimer les catalogues associés s'il n'ont plus de prix

            'vérifier s'ils existent, et créer la requete des delete si necessaire
            queryString = "select catalogue.idcat, prixcat.idprixcat from catalogue "
            ' The left join keeps catalogue rows of this vendor even when they have no price, with
            ' idprixcat then null.
            queryString &= "left join prixcat on prixcat.idcat = catalogue.idcat "
            queryString &= "where idtiers = " & idtiers & " and ("

            For Each row As dts_priceList.TBL_PriceRow In prices.TBL_Price.Rows
                ' Adds one parenthesised triple per imported row, each followed by "or ". With two
                ' rows this gives "(idref=1 and idcond=2 and iduom=3) or (idref=4 and ...) or ".
                queryString &= String.Format("(idref={0} and idcond={1} and iduom={2}) or ", row.IDREF, row.IDCOND, row.IDUOM)
            Next
            ' Removes only the last "or ", which leaves a valid OR chain inside the parenthesis
            ' opened above.
            queryString = queryString.Remove(queryString.LastIndexOf("or "), 3)
            queryString &= ")"

            Dim dsRef As DataSet = Me.dbAccess.executeRequeteSelect(queryString)
            ' Prices are deleted only when some catalogue row of this vendor matched one of the
            ' imported triples. Otherwise nothing is removed.
            If dsRef.Tables(0).Rows.Count > 0 Then
                queryString = "delete from prixcat where idprixcat in ("

                ' Collects every matched price id into a single IN list, trimmed of its trailing
                ' ", " in the same way as in the replace branch.
                For Each row As DataRow In dsRef.Tables(0).Rows
                    queryString &= row("idprixcat") & ", "
                Next

                'enlever la dernière virgule
                queryString = queryString.Remove(queryString.LastIndexOf(", "), 2)
                queryString &= ")"

                Me.dbAccess.executeRequeteAction(queryString)

            End If

            'y a t'il encore des prix pour un catalogue?
            Dim collectionCatalogue As New ArrayList
            ' Builds the distinct set of catalogue ids that lost prices, so that each one is
            ' checked once.
            For Each row As DataRow In dsRef.Tables(0).Rows
                If Not collectionCatalogue.Contains(row("idcat")) Then collectionCatalogue.Add(row("idcat"))
            Next

            For Each item As String In collectionCatalogue
                ' Counts the prices still attached to this catalogue row after the delete above.
                Dim nombre As Integer = CInt(Me.dbAccess.executeRequeteSelectUnique("select count(idcat) from prixcat where idcat=" & item))
                ' A catalogue row with no price left is removed and counted in Updated. A row that
                ' still has other prices is kept and is not counted.
                If nombre = 0 Then
                    Me.dbAccess.executeRequeteSelect("delete from catalogue where idcat = " & item)
                    result.Updated += 1
                End If
            Next

        End If

        ' Distinct references in the import. Each one gets its own new catalogue row below.
        Dim collectionPN As New ArrayList
        For Each row As dts_priceList.TBL_PriceRow In prices.TBL_Price.Rows
            If Not collectionPN.Contains(row.IDREF) Then collectionPN.Add(row.IDREF)
        Next
        result.Added = collectionPN.Count
        ' Catalogue rows emptied in the non-replace branch are subtracted. For example, 5 distinct
        ' references with 2 emptied rows give Added = 3. In replace mode Updated stays 0, so Added
        ' equals the number of distinct references.
        result.Added -= result.Updated

        ' An empty catalogue gives no max: its first ids are 1.
        Dim idCatParPN As New Hashtable
        ' For each reference, the id is read again just before its insert as max+1, so consecutive
        ' inserts get consecutive ids.
        Dim idCat As Integer
        'créer les éventuels entrées dans catalogue, puis remplir la table prixcat
        For Each item As String In collectionPN
            'créer tout les nouveaux PN

            idCat = CInt(ConvertDBNull(Me.dbAccess.executeRequeteSelectUnique("select max(idcat) + 1 from catalogue"), 1))
            ' The inserted values in order are the new id, the vendor, the reference, null, the
            ' user and the price date. A new catalogue row is created for every distinct
            ' reference, whatever catalogue rows remain for it.
            queryString = "insert into catalogue values (" & idCat.ToString & ", " & idtiers.ToString & ", " & item & ", null, " & iduser.ToString & ", '" & datePrice.ToShortDateString & "')"
            Me.dbAccess.executeRequeteAction(queryString)
            ' The key is the string form of IDREF, because the loop variable is a String. Lookups
            ' below therefore use IDREF.ToString.
            idCatParPN.Add(item, idCat)

        Next

        'verifier qu'il n'y a pas des duplications (même valeurs pour idref, idcond, iduom, minvalue)
        'ensuite vérifier qu'ils n'existent pas déjà
        Dim orderBy As String = "pn asc, minvalue asc"
        ' All price rows, sorted by PN and then by ascending minvalue, so each reference's tiers
        ' are walked from the lowest quantity upward.
        Dim pricesRow() As DataRow = prices.TBL_Price.Select("", orderBy)

        'pour gérer la borne max, on doit aller regarder le prix suivant 
        'et prendre le min du prix suivant en -1
        'pour celà il faut utiliser une boucle for et l'index
        'la derniere ligne n'aura pas de borne max
        Dim i As Integer = 0
        ' Recomputed before every insert from the current max of prixcat. It is also the id later
        ' handed to the certificate save.
        Dim idPrixCat As Integer
        ' Upper quantity bound of the current tier. It stays 0 when no higher tier follows.
        Dim BorneMax As Integer
        Dim rows() As dts_priceList.TBL_PriceRow
        Dim prixRow As dts_priceList.TBL_PriceRow
        Dim count As Integer

        ' Uses an index-driven While loop over the sorted array. Each pass inserts at most one
        ' price and always saves the certificate.
        While i < pricesRow.Length
            'verifier si le prix de ce PN existe déjà
            prixRow = CType(pricesRow(i), dts_priceList.TBL_PriceRow)

            ' ConvertDBNull supplies 1 when prixcat is empty, so the first price id is 1.
            idPrixCat = CInt(ConvertDBNull(Me.dbAccess.executeRequeteSelectUnique("select max(idprixcat) + 1 from prixcat"), 1))
            ' The catalogue id comes from the map filled above. The remaining values are the
            ' condition, unit of measure and currency of this price line.
            queryString = "insert into prixcat values(" & idPrixCat.ToString & ", " & idCatParPN(prixRow.IDREF.ToString).ToString & ", " & prixRow.IDCOND & ", " & prixRow.IDUOM & ", " & prixRow.IDDevise & ", "
            queryString &= prixRow.MINVALUE & ", "

            ' Resets the bound for each line, so a value from an earlier line never carries over.
            BorneMax = 0
            ' Selects the sibling lines by IDREF only. Lines of the same reference with another
            ' IDCOND or IDUOM therefore also take part in setting the bound.
            rows = CType(prices.TBL_Price.Select("idref = " & prixRow.IDREF, "minvalue asc"), dts_priceList.TBL_PriceRow())
            For j As Integer = 0 To rows.Length - 2
                ' The bound is the next distinct minvalue minus 1. For minvalues 1, 10 and 50 the
                ' bounds are 9, 49 and 0. With 10, 10, 50, both lines at 10 get 49, because only
                ' the pair whose next value differs sets the bound.
                If rows(j).MINVALUE = prixRow.MINVALUE And rows(j).MINVALUE <> rows(j + 1).MINVALUE Then
                    BorneMax = rows(j + 1).MINVALUE - 1
                End If
            Next
            queryString &= BorneMax & ", "
            queryString &= prixRow.TARIF & ", " & prixRow.DELAIS & ", '" & datePrice.ToShortDateString & "', " & iduser & ", getdate())"
            ' Looks for an existing price identical on every column written here. If one exists,
            ' the insert is skipped, so importing the same list twice adds no duplicate price
            ' rows.
            count = CInt(Me.dbAccess.executeRequeteSelectUnique("select count(*) from prixcat where idcat=" & idCatParPN(prixRow.IDREF.ToString).ToString & " and IDCOND = " & prixRow.IDCOND & " and IDUOM = " & prixRow.IDUOM & " and IDDEVISE = " & prixRow.IDDevise & " and bornemin = " & prixRow.MINVALUE & " and bornemax = " & BorneMax & " and prix = " & prixRow.TARIF & " and delais = " & prixRow.DELAIS))
            If count = 0 Then
                Me.dbAccess.executeRequeteAction(queryString)
            End If

            Dim crcpc As New CCertif_prixCat(Me.dbAccess)
            ' The same certificate object is reused for every price line. The flag is set to True
            ' before each save.
            certif.isFromOtherTable = True
            ' The certificate is saved against the idPrixCat computed for this line, with the
            ' given user.
            crcpc.save(idPrixCat, certif, iduser)
            i += 1

        End While


        ' Removed is non-zero only in replace mode and Updated only in the other mode. Added is
        ' derived from both as shown above.
        Return result

    End Function

#End Region

#Region "Listes"
    'Liste des fournisseurs
    Public Function getListe(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet
        ' Builds the query with CreerRequeteFiltre from the grid name, the user, the fixed
        ' columns, the joins, the filter and the vendor-type where clause, then runs it.
        Tool.setAccesBD(Me.dbAccess)
        ' The approved column is 1 when the vendor's DATEAPPROVED is set and 0 otherwise. A vendor
        ' without an infosfour row also gets 0, because of the left join.
        Return Me.dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "TIERS.IDTIERS, case when f.dateapproved is null then 0 else 1 end as approved ", _
            "FROM TIERS INNER JOIN TIERSTYPETIERS ON TIERSTYPETIERS.IDTIERS = TIERS.IDTIERS INNER JOIN TYPETIERS ON TIERSTYPETIERS.IDTYPETIERS = TYPETIERS.IDTYPETIERS left join infosfour f on f.idtiers = tiers.idtiers ", Filtre, _
          "WHERE TYPETIERS.LIBELLE = 'F'", True, DisplayAll, "", "", "", ""), -1)
    End Function
    'Liste des fournisseurs dont le vendeur n'est pas encore revendeur
    Public Function getListeDistributorFor(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet
        ' Lists vendors other than this one that are not yet in an 'FD' relation with this vendor
        ' as IDTIERS1. Me.IDTiers must be set before the call.
        Tool.setAccesBD(Me.dbAccess)
        Return Me.dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "TIERS.IDTIERS", _
            "FROM TIERS INNER JOIN TIERSTYPETIERS ON TIERSTYPETIERS.IDTIERS = TIERS.IDTIERS INNER JOIN TYPETIERS ON TIERSTYPETIERS.IDTYPETIERS = TYPETIERS.IDTYPETIERS", Filtre, _
          "WHERE TYPETIERS.LIBELLE = 'F' AND TIERS.IDTIERS <> " & Me.IDTiers & " AND TIERS.IDTIERS NOT IN (SELECT RELATIONTIERS.IDTIERS2 FROM RELATIONTIERS WHERE RELATIONTIERS.IDTIERS1 = " & Me.IDTiers & " AND RELATIONTIERS.TYPE = 'FD')", True, DisplayAll, "", "", "", ""), -1)
    End Function
    'Liste des fournisseurs qui ne representent pas encore le vendeur
    Public Function getListeRepresentedBy(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet
        ' Same exclusion as getListeDistributorFor, but against 'FP' relations.
        Tool.setAccesBD(Me.dbAccess)
        Return Me.dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "TIERS.IDTIERS", _
            "FROM TIERS INNER JOIN TIERSTYPETIERS ON TIERSTYPETIERS.IDTIERS = TIERS.IDTIERS INNER JOIN TYPETIERS ON TIERSTYPETIERS.IDTYPETIERS = TYPETIERS.IDTYPETIERS", Filtre, _
          "WHERE TYPETIERS.LIBELLE = 'F' AND TIERS.IDTIERS <> " & Me.IDTiers & " AND TIERS.IDTIERS NOT IN (SELECT RELATIONTIERS.IDTIERS2 FROM RELATIONTIERS WHERE RELATIONTIERS.IDTIERS1 = " & Me.IDTiers & " AND RELATIONTIERS.TYPE = 'FP')", True, DisplayAll, "", "", "", ""), -1)
    End Function
#End Region

#Region "Sauvegarde"
    ''' <summary>
    ''' Creates the vendor. The steps are: duplicate-code check, tiers row, infosfour row, vendor
    ''' type link, sites, head office address, contacts, forwarders, certifications, catalogue, the
    ''' two vendor relation lists, and finally categories. IDTiers is assigned from saveInfosTiers
    ''' before any child record is written, because every later step keys on it.
    ''' </summary>
    Public Sub save(ByVal IDUser As Integer)
        'Oway check about name before SQL saving
        If Me.DejaPresent = True Then
            ' Raised when another vendor already uses this Code. Nothing has been written at that
            ' point.
            Throw New DuplicateNameException
        End If
        Dim cpt, i As Integer
        'Création du acteur dans la table des tiers
        Me.IDTiers = Me.saveInfosTiers(IDUser)

        'Création du fournisseur dans la table des infosfour
        Tool.setAccesBD(Me.dbAccess)
        ' Id for the new infosfour row, supplied by the tool bound to the current connection.
        cpt = Tool.getFirstID("INFOSFOUR", "IDINFOSFOUR")
        StringBuilder = New System.Text.StringBuilder
        StringBuilder.Append("INSERT INTO INFOSFOUR(IDINFOSFOUR, IDTIERS, IDCREDIBILITE, ")
        StringBuilder.Append("REMISE, MLV, MOV, DIRECT, SITEWEB, DATEAPPROVED, IDUSERAPPROVED, [USER], DATE) VALUES(")
        StringBuilder.Append(cpt).Append(", ")
        StringBuilder.Append(Me.IDTiers).Append(", ")
        StringBuilder.Append(Me.IDCredibilite).Append(", ")
        ' The invariant culture keeps the decimal point as a dot whatever the local settings are.
        ' For example, 12.5 is written as 12.5 and not as 12,5.
        StringBuilder.Append(Me.Remise.ToString(System.Globalization.CultureInfo.InvariantCulture)).Append(", ")
        StringBuilder.Append(Me.MLV.ToString(System.Globalization.CultureInfo.InvariantCulture)).Append(", ")
        StringBuilder.Append(Me.MOV.ToString(System.Globalization.CultureInfo.InvariantCulture)).Append(", ")
        ' Convert.ToSingle turns the Boolean into 1 or 0.
        StringBuilder.Append(Convert.ToSingle(Me.Direct)).Append(", """)
        ' SiteWeb is enclosed in double quotes. EchapperTexte doubles any quote inside it, so a
        ' value like a"b is written as a""b.
        StringBuilder.Append(EchapperTexte(Me.SiteWeb)).Append(""", ")
        ' An unset approval date leaves both approval columns null, even if IDUserApproved holds a
        ' value.
        If (Me.DateApproved = Nothing) Then
            StringBuilder.Append("null").Append(", ")
            StringBuilder.Append("null").Append(", ")
        Else
            ' The date is turned into text by the current culture through string concatenation.
            StringBuilder.Append("'" & Me.DateApproved & "'").Append(", ")
            StringBuilder.Append(Me.IDUserApproved).Append(", ")
        End If
        StringBuilder.Append(IDUser).Append(", """)
        ' The audit date is also written as a double-quoted, culture-formatted text.
        StringBuilder.Append(Date.Now).Append(""")")
        Me.dbAccess.executeRequeteAction(StringBuilder.ToString)

        'Création du fournisseur dans la table des tiers/type tiers
        cpt = CInt(Me.dbAccess.executeRequeteSelectUnique("SELECT IDTYPETIERS FROM TYPETIERS WHERE TYPETIERS.LIBELLE = ""F"""))
        StringBuilder = New System.Text.StringBuilder
        StringBuilder.Append("INSERT INTO TIERSTYPETIERS(IDTIERS, IDTYPETIERS, [USER], DATE) VALUES(")
        StringBuilder.Append(Me.IDTiers).Append(", ")
        StringBuilder.Append(cpt).Append(", ")
        StringBuilder.Append(IDUser).Append(", """)
        StringBuilder.Append(Date.Now).Append(""")")
        Me.dbAccess.executeRequeteAction(StringBuilder.ToString)

        'Coordonnees
        If Not Me.CoordSite Is Nothing Then
            ' Index of the site flagged Defaut. When several sites are flagged, the last one wins.
            ' After all sites are saved, that site is declared the default.
            Dim CoordDefautSel As Integer = -1
            For i = 0 To Me.CoordSite.GetUpperBound(0)
                Me.EnregistreCoordonnees(Me.CoordSite(i), IDUser)
                If Me.CoordSite(i).Defaut Then CoordDefautSel = i
            Next
            If CoordDefautSel <> -1 Then
                ' Runs after the loop, so every site has already gone through
                ' EnregistreCoordonnees before its IDCoord and Type are used here.
                Me.DeclareCoordDefaut(Me.IDTiers, Me.CoordSite(CoordDefautSel).IDCoord, Me.CoordSite(CoordDefautSel).Type, IDUser)
            End If
        End If

        'Création du fournisseur dans la table des coordonnées
        If Not Me.CoordPrinc Is Nothing Then Me.EnregistreCoordonnees(Me.CoordPrinc, IDUser)

        'Enregistrement des contacts
        Me.EnregistreContacts(IDUser)
        'enregistrement des transitaires
        Me.EnregistreTransitaires(IDUser)
        'enregistrement des certifications
        Me.EnregistreCertifications(IDUser)
        'enregistrement du catalogue
        Me.EnregistreCatalogue(IDUser)
        'Enregistrement des fournisseurs dont le vendeur est revendeur
        Me.EnregistreFournisseurDe(IDUser)
        'Enregistrement des fournisseurs qui representent le vendeur
        Me.EnregistreFourniPar(IDUser)

        ' Removes every category link of this tiers whose category belongs to type 'F', and leaves
        ' links of other types alone. The loop below then re-inserts Categories, so after save the
        ' array is the complete vendor category set. A Nothing array leaves none.
        dbAccess.executeRequeteAction("DELETE FROM CATTIERS WHERE IDCATEGORIE IN (SELECT CATTIERS.IDCATEGORIE FROM CATTIERS INNER JOIN CATEGORIE ON CATTIERS.IDCATEGORIE = CATEGORIE.IDCATEGORIE INNER JOIN TYPETIERS ON TYPETIERS.IDTYPETIERS = CATEGORIE.IDTYPETIERS WHERE TYPETIERS.LIBELLE = 'F') AND CATTIERS.IDTIERS = " & Me.IDTiers)
        'Enregistre les catégories
        If Not Me.Categories Is Nothing Then
            For i = 0 To Me.Categories.GetUpperBound(0)
                ' One row per category id, stamped with the user and the current time.
                Me.dbAccess.executeRequeteAction("INSERT INTO CATTIERS(IDCATEGORIE, IDTIERS, [USER], DATE) VALUES(" & Me.Categories(i) & ", " & Me.IDTiers & ", " & IDUser & ", """ & Date.Now & """)")
            Next
        End If
    End Sub
#End Region

#Region "Suppression"
    ''' <summary>
    ''' Deletes the vendor if nothing uses it. On refusal it returns the list of blocking reasons,
    ''' and on success it returns Nothing. Vendor-only data (prices, catalogue, certifications,
    ''' infosfour, vendor categories) is always removed on success. The tiers row itself goes only
    ''' when the vendor type is its sole type.
    ''' </summary>
    Public Function del() As ArrayList
        Dim removeDelete As ArrayList = Nothing
        Tool.setAccesBD(Me.dbAccess)
        ' The usages found by the tool seed the list of reasons that block the deletion.
        Dim DejaPresent As ArrayList = Tool.DejaUtilise(Me.IDTiers, "INFOSFOUR")
        Dim fourniCannotDelete As Boolean
        ' A non-zero result means the same tiers also carries type 'S'. That adds the key
        ' "Error_VendorIsAnOutlet" and blocks the deletion.
        fourniCannotDelete = CBool(dbAccess.executeRequeteSelectUnique("SELECT 1 FROM TIERS INNER JOIN TIERSTYPETIERS ON TIERS.IDTIERS = TIERSTYPETIERS.IDTIERS INNER JOIN TYPETIERS ON TIERSTYPETIERS.IDTYPETIERS = TYPETIERS.IDTYPETIERS WHERE TYPETIERS.LIBELLE = 'S' AND TIERS.IDTIERS = " & Me.IDTiers))
        If fourniCannotDelete = True Then
            DejaPresent.Add("Error_VendorIsAnOutlet")
        End If

        ' Any reason at all stops the deletion. The list is returned unchanged and no delete runs.
        If DejaPresent.Count > 0 Then
            ' Le tiers est utilisé : suppression impossible.
            removeDelete = DejaPresent
        Else
            ' On peut delete le tiers.
            'Suppression des prixcat
            Me.StringBuilder = New System.Text.StringBuilder()
            ' Prices are deleted before the catalogue rows, because the subquery finds them
            ' through CATALOGUE.
            Me.StringBuilder.Append("DELETE FROM PRIXCAT WHERE PRIXCAT.IDCAT IN (SELECT IDCAT FROM CATALOGUE WHERE IDTIERS = ").Append(Me.IDTiers).Append(")")
            Me.dbAccess.executeRequeteAction(Me.StringBuilder.ToString)

            'Suppression du catalogue
            Me.StringBuilder = New System.Text.StringBuilder()
            Me.StringBuilder.Append("DELETE FROM CATALOGUE WHERE IDTIERS = ").Append(Me.IDTiers)
            Me.dbAccess.executeRequeteAction(Me.StringBuilder.ToString)

            ' supprimer les certificats correspondant à l'info tiers à supprimer
            Dim idInfosFour As Integer = CInt(dbAccess.executeRequeteSelectUnique("SELECT IDINFOSFOUR FROM INFOSFOUR WHERE IDTIERS = " & Me.IDTiers))
            dbAccess.executeRequeteAction("DELETE FROM FOURCERTIF WHERE IDINFOSFOUR = " & idInfosFour)

            'Suppression des infosfour
            Me.StringBuilder = New System.Text.StringBuilder()
            Me.StringBuilder.Append("DELETE FROM INFOSFOUR WHERE INFOSFOUR.IDTIERS = ").Append(Me.IDTiers)
            Me.dbAccess.executeRequeteAction(Me.StringBuilder.ToString)

            ' Only category links whose category is of type 'F' are removed. Links tied to other
            ' tiers types stay.
            Me.dbAccess.executeRequeteAction("DELETE FROM CATTIERS WHERE IDTIERS = " & Me.IDTiers & " AND IDCATEGORIE IN (SELECT IDCATEGORIE FROM CATEGORIE INNER JOIN TYPETIERS ON CATEGORIE.IDTYPETIERS = TYPETIERS.IDTYPETIERS WHERE TYPETIERS.LIBELLE = 'F')")

            'Nettoyage de RelationTiers
            'Suppression de RelationTiers: FourniPar
            'Suppression de RelationTiers: Distributeur
            'Suppression des tiers-type tiers
            'si le tiers n'est pas client
            Dim cpt As Integer

            ' Counts the type links of the tiers. A count of exactly 1 means the vendor link is
            ' the only one. For example, a tiers that is both customer and vendor counts 2 and
            ' keeps its tiers row.
            Dim isOnlyVendor As Boolean = dbAccess.executeRequeteSelectUnique("SELECT COUNT(IDTIERS) FROM TIERSTYPETIERS WHERE IDTIERS = " & Me.IDTiers) = 1
            If isOnlyVendor Then 'Suppression du fournisseur
                'Suppression des coordonnées du fournisseur
                Me.dbAccess.executeRequeteAction("DELETE FROM COORD WHERE COORD.IDTIERS = " & Me.IDTiers)
                'Suppression des contacts
                Me.dbAccess.executeRequeteAction("DELETE FROM CONTACT WHERE CONTACT.IDTIERS = " & Me.IDTiers)
                ' Drops every relation in which this tiers is IDTIERS1, whatever its type.
                Me.dbAccess.executeRequeteAction("DELETE FROM RELATIONTIERS WHERE IDTIERS1 = " & Me.IDTiers)
                ' Accounts are removed before COMPTETRANS, because the subquery finds them through
                ' COMPTETRANS.
                Me.dbAccess.executeRequeteAction("DELETE FROM COMPTE WHERE IDCOMPTE IN (SELECT IDCOMPTE FROM COMPTETRANS WHERE COMPTETRANS.IDTIERS = " & Me.IDTiers & ")")
                Me.dbAccess.executeRequeteAction("DELETE FROM COMPTETRANS WHERE COMPTETRANS.IDTIERS = " & Me.IDTiers)

                'Suppression du fournisseur
                Me.StringBuilder = New System.Text.StringBuilder()
                ' The tiers row and then its type link are deleted last, after all dependent rows
                ' above.
                Me.StringBuilder.Append("DELETE FROM TIERS WHERE TIERS.IDTIERS = ").Append(Me.IDTiers)
                Me.dbAccess.executeRequeteAction(Me.StringBuilder.ToString)

                'Suppression dans tiers-typetiers
                Me.StringBuilder = New System.Text.StringBuilder()
                Me.StringBuilder.Append("DELETE FROM TIERSTYPETIERS WHERE IDTIERS = ").Append(Me.IDTiers)
                Me.dbAccess.executeRequeteAction(Me.StringBuilder.ToString)

            Else 'Suppression de la relation tiers-type tiers
                ' A tiers that has other types loses only its vendor type link and keeps its tiers
                ' row, addresses and contacts.
                cpt = CInt(Me.dbAccess.executeRequeteSelectUnique("SELECT IDTYPETIERS FROM TYPETIERS WHERE LIBELLE = 'F'"))
                Me.dbAccess.executeRequeteAction("DELETE FROM TIERSTYPETIERS WHERE IDTIERS = " & Me.IDTiers & " AND IDTYPETIERS = " & cpt)

            End If
        End If

        ' Nothing means deleted. A list means nothing was deleted.
        Return removeDelete
    End Function
#End Region

#Region "Modification"
    ''' <summary>
    ''' Updates an existing vendor in the same order as save, but updates the infosfour row by
    ''' IDTiers instead of inserting it. Unlike save, it never declares a default site. IDTiers must
    ''' already identify the vendor. A code used by another vendor raises DuplicateNameException
    ''' before any write.
    ''' </summary>
    Public Sub modify(ByVal IDUser As Integer)
        If Me.DejaPresent = True Then
            Throw New DuplicateNameException
        End If
        Dim i As Integer
        'Modification de l'acteur dans la table des tiers
        Me.modifyInfosTiers(IDUser)

        'Modification du fournisseur dans la table des infosfour
        Me.StringBuilder = New System.Text.StringBuilder()
        ' SITEWEB is double-quoted, with embedded quotes doubled.
        Me.StringBuilder.Append("UPDATE INFOSFOUR SET SITEWEB = """).Append(EchapperTexte(Me.SiteWeb)).Append(""", ")
        Me.StringBuilder.Append("IDCREDIBILITE = ").Append(Me.IDCredibilite).Append(", ")
        ' The invariant culture keeps a dot as the decimal separator in REMISE, MLV and MOV.
        Me.StringBuilder.Append("REMISE = ").Append(Me.Remise.ToString(System.Globalization.CultureInfo.InvariantCulture)).Append(", ")
        Me.StringBuilder.Append("MLV = ").Append(Me.MLV.ToString(System.Globalization.CultureInfo.InvariantCulture)).Append(", ")
        Me.StringBuilder.Append("MOV = ").Append(Me.MOV.ToString(System.Globalization.CultureInfo.InvariantCulture)).Append(", ")
        ' 1 for true, 0 for false.
        Me.StringBuilder.Append("DIRECT = ").Append(Convert.ToSingle(Me.Direct)).Append(", ")
        ' An unset approval date clears both approval columns.
        If (Me.DateApproved = Nothing) Then
            Me.StringBuilder.Append("DATEAPPROVED = null").Append(", ")
            Me.StringBuilder.Append("IDUSERAPPROVED = null").Append(", ")
        Else
            ' StringBuilder.Append(Date) formats the date with the current culture, between single
            ' quotes.
            Me.StringBuilder.Append("DATEAPPROVED = '").Append(Me.DateApproved).Append("', ")
            Me.StringBuilder.Append("IDUSERAPPROVED = ").Append(Me.IDUserApproved).Append(", ")
        End If
        Me.StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
        Me.StringBuilder.Append("DATE = """).Append(Date.Now).Append(""" ")
        ' The update is keyed by IDTIERS, so it touches the infosfour row of this vendor.
        Me.StringBuilder.Append("WHERE INFOSFOUR.IDTIERS = ").Append(Me.IDTiers)
        Me.dbAccess.executeRequeteAction(Me.StringBuilder.ToString)

        'Modification des coordonnées
        If Not Me.CoordSite Is Nothing Then
            ' Each site is passed to EnregistreCoordonnees. No default-site declaration follows
            ' here, unlike in save.
            For i = 0 To Me.CoordSite.GetUpperBound(0)
                Me.EnregistreCoordonnees(Me.CoordSite(i), IDUser)
            Next
        End If

        'Création de l'acteur dans la table des coordonnées
        If Not Me.CoordPrinc Is Nothing Then Me.EnregistreCoordonnees(Me.CoordPrinc, IDUser)

        'Enregistrement des contacts
        Me.EnregistreContacts(IDUser)

        'Enregistrement des transitaires
        Me.EnregistreTransitaires(IDUser)

        'Enregistrement des certifications
        Me.EnregistreCertifications(IDUser)

        'Modification du catalogue
        Me.EnregistreCatalogue(IDUser)

        'Enregistrement des fournisseurs dont le vendeur est revendeur
        Me.EnregistreFournisseurDe(IDUser)

        'Enregistrement des fournisseurs qui representent le vendeur
        Me.EnregistreFourniPar(IDUser)

        ' Category links are replaced exactly as in save: the vendor-type links are cleared, then
        ' the current array is inserted.
        dbAccess.executeRequeteAction("DELETE FROM CATTIERS WHERE IDCATEGORIE IN (SELECT CATTIERS.IDCATEGORIE FROM CATTIERS INNER JOIN CATEGORIE ON CATTIERS.IDCATEGORIE = CATEGORIE.IDCATEGORIE INNER JOIN TYPETIERS ON TYPETIERS.IDTYPETIERS = CATEGORIE.IDTYPETIERS WHERE TYPETIERS.LIBELLE = 'F') AND CATTIERS.IDTIERS = " & Me.IDTiers)
        'Enregistre les catégories
        If Not Me.Categories Is Nothing Then
            For i = 0 To Me.Categories.GetUpperBound(0)
                Me.dbAccess.executeRequeteAction("INSERT INTO CATTIERS(IDCATEGORIE, IDTIERS, [USER], DATE) VALUES(" & Me.Categories(i) & ", " & Me.IDTiers & ", " & IDUser & ", """ & Date.Now & """)")
            Next
        End If
    End Sub
#End Region

#Region "Informations"
    'Charge les informations générales d'un fournisseur 
    Public Sub getGeneralInfos()
        ' Loads the tiers and infosfour fields of this vendor. When no row matches, every field
        ' keeps its previous value. The head office address and the categories are then loaded
        ' through their own methods.
        Dim dtsTmp As DataSet = New DataSet()
        'Informations de la table des tiers, et des infosfour
        StringBuilder = New System.Text.StringBuilder()
        StringBuilder.Append("SELECT TIERS.CODE, TIERS.NOM, TIERS.IDMODEPAIEMENT, ")
        StringBuilder.Append("TIERS.IDDELAISPAIEMENT, TIERS.IDDEVISE, TIERS.IDTVA, TIERS.EXCLUDE_PROCESSINGTIME_STAT, TIERS.COMMENTAIRE, INFOSFOUR.IDCREDIBILITE, INFOSFOUR.REMISE, INFOSFOUR.MLV, ")
        ' The approver's name is built in SQL from utilisateur. Through the left join it is null
        ' when no approver is recorded.
        StringBuilder.Append("INFOSFOUR.MOV, INFOSFOUR.DIRECT, INFOSFOUR.SITEWEB, INFOSFOUR.SITEWEB, INFOSFOUR.DATEAPPROVED, INFOSFOUR.IDUSERAPPROVED, U.PRENOM + ' ' + U.NOM as USERAPPROVED ")
        StringBuilder.Append("FROM INFOSFOUR INNER JOIN TIERS ON INFOSFOUR.IDTIERS = TIERS.IDTIERS left join utilisateur u on u.idutilisateur = infosfour.iduserapproved  WHERE TIERS.IDTIERS = ").Append(Me.IDTiers)

        ' Returns at most one row, since the query is filtered on this tiers id.
        dtsTmp = Me.dbAccess.executeRequeteSelect(StringBuilder.ToString)
        'Recupère le résultat
        If dtsTmp.Tables(0).Rows.Count > 0 Then
            ' Each column goes through ConvertDBNull, so a null becomes "", 0 or False instead of
            ' raising a cast error.
            Me.Code = CStr(ConvertDBNull(dtsTmp.Tables(0).Rows(0).Item("CODE"), ""))
            Me.Nom = CStr(ConvertDBNull(dtsTmp.Tables(0).Rows(0).Item("NOM"), ""))
            Me.IDModePaiement = CInt(ConvertDBNull(dtsTmp.Tables(0).Rows(0).Item("IDMODEPAIEMENT"), 0))
            Me.IDDelaisPaiement = CInt(ConvertDBNull(dtsTmp.Tables(0).Rows(0).Item("IDDELAISPAIEMENT"), 0))
            Me.IDCredibilite = CInt(ConvertDBNull(dtsTmp.Tables(0).Rows(0).Item("IDCREDIBILITE"), 0))
            Me.IDDevise = CInt(ConvertDBNull(dtsTmp.Tables(0).Rows(0).Item("IDDEVISE"), 0))
            Me.IDTVA = CInt(ConvertDBNull(dtsTmp.Tables(0).Rows(0).Item("IDTVA"), 0))
            Me.Remise = CDec(ConvertDBNull(dtsTmp.Tables(0).Rows(0).Item("REMISE"), 0))
            Me.MLV = CDec(ConvertDBNull(dtsTmp.Tables(0).Rows(0).Item("MLV"), 0))
            Me.MOV = CDec(ConvertDBNull(dtsTmp.Tables(0).Rows(0).Item("MOV"), 0))
            Me.Direct = CBool(ConvertDBNull(dtsTmp.Tables(0).Rows(0).Item("DIRECT"), False))
            Me.SiteWeb = CStr(ConvertDBNull(dtsTmp.Tables(0).Rows(0).Item("SITEWEB"), ""))
            Me.Commentaire = CStr(ConvertDBNull(dtsTmp.Tables(0).Rows(0).Item("COMMENTAIRE"), ""))
            Me.ExcludeFromStat = CBool(ConvertDBNull(dtsTmp.Tables(0).Rows(0).Item("EXCLUDE_PROCESSINGTIME_STAT"), False))
            ' A null approval date becomes the Date default, which save and modify later treat as
            ' not approved. The approval state therefore survives a load followed by a save.
            Me.DateApproved = CType(ConvertDBNull(dtsTmp.Tables(0).Rows(0).Item("DATEAPPROVED"), Nothing), Date)
            ' A null approver id becomes 0.
            Me.IDUserApproved = CType(ConvertDBNull(dtsTmp.Tables(0).Rows(0).Item("IDUSERAPPROVED"), Nothing), Integer)
            ' Empty when no user is joined.
            Me.UserApproved = CType(ConvertDBNull(dtsTmp.Tables(0).Rows(0).Item("USERAPPROVED"), ""), String)
        End If
        dtsTmp = Nothing

        Dim coord() As CCoordonnees
        ReDim coord(0)
        ' Informations sur les coordonnees principals
        coord = Me.getInfosCoord("P"c, "", Nothing, 0, False)
        If Not coord Is Nothing Then
            Me.CoordPrinc = Me.getInfosCoord("P"c, "", Nothing, 0, False)(0)
        End If
        coord = Nothing

        ' Categories are loaded last and kept only if any exist.
        Me.getInfosCat()
    End Sub


#Region "Transitaires 1,n"
    'Charge les informations des transitaires
    Public Sub getInfosTrans(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, Optional ByVal DisplayAll As Boolean = False)
        ' Loads forwarders through CForwardAgent. One result row is returned per forwarder and
        ' account pair, and consecutive rows with the same IDTIERS are merged into one
        ' STransitaire with its Comptes array. For example, rows (7, A), (7, B), (9, C) give two
        ' forwarders: 7 with accounts A and B, and 9 with account C. The grouping relies on the
        ' rows of one forwarder being adjacent.
        Dim dts As DataSet
        Dim iT, iC As Integer
        Dim CFA As CForwardAgent = New CForwardAgent()

        CFA.setAccesBD(Me.dbAccess)
        ' The query is restricted to this vendor's IDTiers.
        dts = CFA.getListeByThird(Me.IDTiers, Spread, Filtre, IDUser, DisplayAll)
        'Recupère le résultat
        If dts.Tables(0).Rows.Count > 0 Then
            iC = 0
            ' iT is also advanced inside the account loop, so the For loop moves past the rows
            ' already merged into the current forwarder.
            For iT = 0 To dts.Tables(0).Rows.Count - 1
                'On créé une STransitaire vide
                ReDim Preserve Me.Transitaires(iC)
                'Remplit avec les infos du transitaire
                Me.Transitaires(iC).IDTiers = CInt(ConvertDBNull(dts.Tables(0).Rows(iT).Item("IDTIERS"), 0))
                ' The optional fields are read only when the grid query returned the matching
                ' column.
                If dts.Tables(0).Columns.Contains("NOM") Then Me.Transitaires(iC).Nom = CStr(ConvertDBNull(dts.Tables(0).Rows(iT).Item("NOM"), ""))
                If dts.Tables(0).Columns.Contains("TEL") Then Me.Transitaires(iC).Tel = CStr(ConvertDBNull(dts.Tables(0).Rows(iT).Item("TEL"), ""))
                If dts.Tables(0).Columns.Contains("FAX") Then Me.Transitaires(iC).Fax = CStr(ConvertDBNull(dts.Tables(0).Rows(iT).Item("FAX"), ""))
                If dts.Tables(0).Columns.Contains("MAIL") Then Me.Transitaires(iC).Mail = CStr(ConvertDBNull(dts.Tables(0).Rows(iT).Item("MAIL"), ""))
                If dts.Tables(0).Columns.Contains("VILLE") Then Me.Transitaires(iC).Ville = CStr(ConvertDBNull(dts.Tables(0).Rows(iT).Item("VILLE"), ""))
                If dts.Tables(0).Columns.Contains("DEFAUT") Then Me.Transitaires(iC).Defaut = CBool(ConvertDBNull(dts.Tables(0).Rows(iT).Item("DEFAUT"), False))

                'Charge les comptes associés au transitaire
                Dim iCmpt As Integer = -1
                ' Accounts are collected only when an IDCOMPTE column exists and the current row
                ' has a non-zero account.
                If dts.Tables(0).Columns.Contains("IDCOMPTE") AndAlso ConvertDBNull(dts.Tables(0).Rows(iT).Item("IDCOMPTE"), 0) <> 0 Then
                    While Me.Transitaires(iC).IDTiers = ConvertDBNull(dts.Tables(0).Rows(iT).Item("IDTIERS"), 0)
                        iCmpt += 1
                        ReDim Preserve Me.Transitaires(iC).Comptes(iCmpt)
                        Me.Transitaires(iC).Comptes(iCmpt).IDCompte = CInt(ConvertDBNull(dts.Tables(0).Rows(iT).Item("IDCOMPTE"), 0))
                        Me.Transitaires(iC).Comptes(iCmpt).Libelle = CStr(ConvertDBNull(dts.Tables(0).Rows(iT).Item("COMPTE"), ""))
                        ' Stops at the last row or when the next row belongs to another forwarder.
                        ' Otherwise it steps to the next row, which adds another account to the
                        ' same forwarder.
                        If iT = dts.Tables(0).Rows.Count - 1 OrElse Me.Transitaires(iC).IDTiers <> ConvertDBNull(dts.Tables(0).Rows(iT + 1).Item("IDTIERS"), 0) Then
                            Exit While
                        Else
                            iT += 1
                        End If
                    End While
                End If
                ' The next row handled by the outer loop starts a new forwarder.
                iC += 1
            Next
        End If

        dts = Nothing
        CFA = Nothing

    End Sub
#End Region
    'Charge les catégories associées au fournisseur
    Public Sub getInfosCat()
        ' Only category links whose category belongs to type 'F' are read.
        Dim dts As DataSet = Me.dbAccess.executeRequeteSelect("SELECT CATTIERS.IDCATEGORIE FROM CATTIERS INNER JOIN CATEGORIE ON CATTIERS.IDCATEGORIE = CATEGORIE.IDCATEGORIE INNER JOIN TYPETIERS ON CATEGORIE.IDTYPETIERS = TYPETIERS.IDTYPETIERS WHERE TYPETIERS.LIBELLE = 'F' AND CATTIERS.IDTIERS = " & Me.IDTiers)

        ' When there are no rows, the method exits without touching Categories, so an array from
        ' an earlier load stays as it was.
        If dts.Tables(0).Rows.Count = 0 Then Exit Sub
        ' The array is resized to exactly the number of rows, discarding earlier content.
        ReDim Me.Categories(dts.Tables(0).Rows.Count - 1)
        Dim l As Integer
        For l = 0 To dts.Tables(0).Rows.Count - 1
            Me.Categories(l) = CInt(dts.Tables(0).Rows(l).Item("IDCATEGORIE"))
        Next
    End Sub
#End Region

#Region "Transitaires 1,n"
    'Enregistre les transitaires du vendeur
    Private Sub EnregistreTransitaires(ByVal IDUser As Integer)
        ' Writes the forwarder list. An element with an empty Nom deletes its 'T' relation and its
        ' accounts. Any other element updates or inserts the relation, re-applies the default flag
        ' and then writes its accounts. An account with an empty Libelle is deleted, a known
        ' account is relabelled, and any other account gets a new id plus a COMPTETRANS link.
        If Not Me.Transitaires Is Nothing Then
            Dim TSel As Integer = -1
            Dim IDRel, IDCmpt, i, j As Integer
            For i = 0 To Me.Transitaires.GetUpperBound(0)
                ' An empty name marks the forwarder for removal.
                If Me.Transitaires(i).Nom = "" Then
                    'Suppression de la relation: le transitaire est faux
                    Me.dbAccess.executeRequeteAction("DELETE FROM RELATIONTIERS WHERE TYPE = 'T' AND IDTIERS1 = " & Me.IDTiers & " AND IDTIERS2 = " & Me.Transitaires(i).IDTiers)
                    'Suppression des comptes associés au transitaire
                    Me.dbAccess.executeRequeteAction("DELETE FROM COMPTE WHERE IDCOMPTE IN (SELECT IDCOMPTE FROM COMPTETRANS WHERE COMPTETRANS.IDTRANS = " & Me.Transitaires(i).IDTiers & " AND COMPTETRANS.IDTIERS = " & Me.IDTiers & ")")
                    Me.dbAccess.executeRequeteAction("DELETE FROM COMPTETRANS WHERE COMPTETRANS.IDTRANS = " & Me.Transitaires(i).IDTiers & " AND COMPTETRANS.IDTIERS = " & Me.IDTiers)
                Else
                    ' TSel keeps the index of the latest forwarder flagged Defaut seen so far in
                    ' this loop.
                    If Me.Transitaires(i).Defaut Then TSel = i
                    ' Returns 1 when a relation row already exists between the two tiers. The If
                    ' below treats any non-zero value as true.
                    IDRel = CInt(Me.dbAccess.executeRequeteSelectUnique("SELECT 1 FROM RELATIONTIERS WHERE IDTIERS1 = " & Me.IDTiers & " AND IDTIERS2 = " & Me.Transitaires(i).IDTiers))

                    If IDRel Then
                        'Update de la relation
                        Me.StringBuilder = New System.Text.StringBuilder()
                        ' Rewrites the default flag as 1 or 0, plus the audit user and time, on
                        ' the existing relation.
                        Me.StringBuilder.Append("UPDATE RELATIONTIERS SET DEFAUT = ").Append(Convert.ToSingle(Me.Transitaires(i).Defaut)).Append(", ")
                        Me.StringBuilder.Append(" [USER] = ").Append(IDUser).Append(", ")
                        Me.StringBuilder.Append(" DATE = """).Append(Date.Now).Append("""")
                        Me.StringBuilder.Append(" WHERE IDTIERS1 = ").Append(Me.IDTiers)
                        Me.StringBuilder.Append(" AND IDTIERS2 = ").Append(Me.Transitaires(i).IDTiers)
                        Me.dbAccess.executeRequeteAction(Me.StringBuilder.ToString)
                    Else
                        'Enregistre la relation
                        Me.StringBuilder = New System.Text.StringBuilder()
                        ' A new forwarder relation of type 'T'. Convert.ToByte writes the default
                        ' flag as 1 or 0.
                        Me.StringBuilder.Append("INSERT INTO RELATIONTIERS(IDTIERS1, IDTIERS2, TYPE, DEFAUT, [USER], DATE) VALUES(")
                        Me.StringBuilder.Append(Me.IDTiers).Append(", ")
                        Me.StringBuilder.Append(Me.Transitaires(i).IDTiers)
                        Me.StringBuilder.Append(", 'T', ")
                        Me.StringBuilder.Append(Convert.ToByte(Me.Transitaires(i).Defaut)).Append(", ")
                        Me.StringBuilder.Append(IDUser).Append(", """)
                        Me.StringBuilder.Append(Date.Now).Append(""")")
                        Me.dbAccess.executeRequeteAction(Me.StringBuilder.ToString)
                    End If

                    'Déclaration du transitaire par défaut
                    If TSel <> -1 Then Me.DeclareTransitaireDefaut(Me.IDTiers, Me.Transitaires(TSel).IDTiers, IDUser)

                    'Enregistre les comptes du transitaire 
                    If Not Me.Transitaires(i).Comptes Is Nothing Then
                        ' Binds the tool to the current connection before getFirstID is used for
                        ' new accounts.
                        Tool.setAccesBD(Me.dbAccess)
                        For j = 0 To Me.Transitaires(i).Comptes.GetUpperBound(0)
                            ' An empty label deletes the account and its link, keyed by the
                            ' account id.
                            If Me.Transitaires(i).Comptes(j).Libelle = "" Then
                                'Suppression du compte
                                Me.dbAccess.executeRequeteAction("DELETE FROM COMPTE WHERE IDCOMPTE = " & Me.Transitaires(i).Comptes(j).IDCompte)
                                Me.dbAccess.executeRequeteAction("DELETE FROM COMPTETRANS WHERE IDCOMPTE = " & Me.Transitaires(i).Comptes(j).IDCompte)
                            Else
                                'Enregistre le compte du transitaire
                                IDCmpt = CInt(Me.dbAccess.executeRequeteSelectUnique("SELECT 1 FROM COMPTE WHERE IDCOMPTE = " & Me.Transitaires(i).Comptes(j).IDCompte))
                                If IDCmpt Then
                                    'Update du compte
                                    Me.dbAccess.executeRequeteAction("UPDATE COMPTE SET LIBELLE = """ & EchapperTexte(Me.Transitaires(i).Comptes(j).Libelle) & """, [USER] = " & IDUser & ", DATE = """ & Date.Now & """ WHERE IDCOMPTE = " & Me.Transitaires(i).Comptes(j).IDCompte)
                                Else
                                    ' The new id is written back into the array element, so the
                                    ' in-memory account matches the rows inserted next.
                                    Me.Transitaires(i).Comptes(j).IDCompte = Tool.getFirstID("COMPTE", "IDCOMPTE")
                                    'Création du compte
                                    Me.dbAccess.executeRequeteAction("INSERT INTO COMPTE(IDCOMPTE, LIBELLE, [USER], DATE) VALUES(" & Me.Transitaires(i).Comptes(j).IDCompte & ", """ & EchapperTexte(Me.Transitaires(i).Comptes(j).Libelle) & """, " & IDUser & ", """ & Date.Now & """)")
                                    'Création de la relation entre le compte et le transitaire
                                    Me.dbAccess.executeRequeteAction("INSERT INTO COMPTETRANS(IDTIERS, IDTRANS, IDCOMPTE) VALUES(" & Me.IDTiers & ", " & Me.Transitaires(i).IDTiers & ", " & Me.Transitaires(i).Comptes(j).IDCompte & ")")
                                End If
                            End If
                        Next
                    End If
                End If
            Next
        End If
    End Sub
    'Déclare le transitaire par défaut
    Private Sub DeclareTransitaireDefaut(ByVal IDTiers As Integer, ByVal IDTransitaire As Integer, ByVal IDUser As Integer)
        'Décoche le défaut des autres transitaires
        Me.dbAccess.executeRequeteAction("UPDATE RELATIONTIERS SET DEFAUT = 0, [USER] = " & IDUser & ", DATE = """ & Date.Now & """ WHERE RELATIONTIERS.TYPE = 'T' AND RELATIONTIERS.IDTIERS1 = " & IDTiers)

        'Coche le défaut du transitaire
        Me.dbAccess.executeRequeteAction("UPDATE RELATIONTIERS SET DEFAUT = 1, [USER] = " & IDUser & ", DATE = """ & Date.Now & """ WHERE RELATIONTIERS.IDTIERS1 = " & IDTiers & " AND RELATIONTIERS.IDTIERS2 = " & IDTransitaire)

    End Sub
#End Region

#Region "Certifications 1,n"
    'Charge les informations sur les certifications 
    Public Sub getInfosCertifications(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, Optional ByVal DisplayAll As Boolean = False)
        ' Loads the vendor's certifications through a filtered grid query. The code and category
        ' ids are always read; the other fields are read only when the query returned their
        ' columns. With no rows, Certifications keeps its earlier content.
        Dim DS As DataSet
        Dim l As Integer

        Tool.setAccesBD(Me.dbAccess)
        DS = Me.dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "CERTIFFOURCODE.IDCERTIFFOURCODE, CERTIFFOURCAT.IDCERTIFFOURCAT", _
               "FROM INFOSFOUR LEFT JOIN FOURCERTIF ON INFOSFOUR.IDINFOSFOUR = FOURCERTIF.IDINFOSFOUR INNER JOIN CERTIFFOURCODE ON FOURCERTIF.IDCERTIFFOURCODE = CERTIFFOURCODE.IDCERTIFFOURCODE INNER JOIN CERTIFFOURCAT ON CERTIFFOURCODE.IDCERTIFFOURCAT = CERTIFFOURCAT.IDCERTIFFOURCAT", Filtre, _
               "WHERE INFOSFOUR.IDTIERS = " & Me.IDTiers, True, DisplayAll))
        If DS.Tables(0).Rows.Count > 0 Then ' il y a des certifications
            ' Non-preserving resize, so the array holds exactly the loaded certifications.
            ReDim Me.Certifications(DS.Tables(0).Rows.Count - 1)
            For l = 0 To DS.Tables(0).Rows.Count - 1
                Me.Certifications(l).IDCertifCode = CInt(ConvertDBNull(DS.Tables(0).Rows(l).Item("IDCERTIFFOURCODE"), 0))
                Me.Certifications(l).IDCertifType = CInt(ConvertDBNull(DS.Tables(0).Rows(l).Item("IDCERTIFFOURCAT"), 0))
                If DS.Tables(0).Columns.Contains("CERTIFFOURCODE") Then Me.Certifications(l).CertifCode = CStr(ConvertDBNull(DS.Tables(0).Rows(l).Item("CERTIFFOURCODE"), ""))
                If DS.Tables(0).Columns.Contains("CERTIFFOURCAT") Then Me.Certifications(l).CertifType = CStr(ConvertDBNull(DS.Tables(0).Rows(l).Item("CERTIFFOURCAT"), ""))
                ' A null or absent date stays at the Date default, which EnregistreCertifications
                ' writes back as NULL.
                If DS.Tables(0).Columns.Contains("DATEDEB") Then Me.Certifications(l).DateDeb = CDate(ConvertDBNull(DS.Tables(0).Rows(l).Item("DATEDEB"), CDate(Nothing)))
                If DS.Tables(0).Columns.Contains("DATEFIN") Then Me.Certifications(l).DateFin = CDate(ConvertDBNull(DS.Tables(0).Rows(l).Item("DATEFIN"), CDate(Nothing)))
                If DS.Tables(0).Columns.Contains("COMMENTAIRE") Then Me.Certifications(l).Commentaire = CStr(ConvertDBNull(DS.Tables(0).Rows(l).Item("COMMENTAIRE"), ""))
            Next
        End If
    End Sub
    'Enregistre les certifications du vendeur
    Private Sub EnregistreCertifications(ByVal IDUser As Integer)
        ' Writes each certification against this vendor's infosfour id. An empty CertifCode
        ' deletes the row; any other element is updated when a row for that code exists and
        ' inserted otherwise. The infosfour row must already exist, which is why save calls this
        ' after its infosfour insert.
        If Not Me.Certifications Is Nothing Then
            Dim Sdeb, Sfin As String
            Dim IDInfosFour, IDCertifCode, i As Integer
            ' Read once and reused for every element.
            IDInfosFour = CInt(Me.dbAccess.executeRequeteSelectUnique("SELECT IDINFOSFOUR FROM INFOSFOUR WHERE IDTIERS = " & Me.IDTiers))
            For i = 0 To Me.Certifications.GetUpperBound(0)
                ' An empty code removes the certification row for this code id.
                If Me.Certifications(i).CertifCode = "" Then
                    'Supprime la certification: SUPPRESSION
                    Me.dbAccess.executeRequeteAction("DELETE FROM FOURCERTIF WHERE IDINFOSFOUR = " & IDInfosFour & " AND IDCERTIFFOURCODE = " & Me.Certifications(i).IDCertifCode)
                Else
                    'Regarde si la certification est déjà présente
                    ' Modifie: INSERTION
                    IDCertifCode = CInt(Me.dbAccess.executeRequeteSelectUnique("SELECT 1 FROM FOURCERTIF WHERE IDINFOSFOUR = " & IDInfosFour & " AND IDCERTIFFOURCODE = " & Me.Certifications(i).IDCertifCode))
                    ' The Date default becomes an unquoted NULL. Any other date is written as
                    ' double-quoted text in the current culture.
                    If Me.Certifications(i).DateDeb = Nothing Then Sdeb = "NULL" Else Sdeb = """" & Me.Certifications(i).DateDeb & """"
                    If Me.Certifications(i).DateFin = Nothing Then Sfin = "NULL" Else Sfin = """" & Me.Certifications(i).DateFin & """"

                    ' A non-zero result from the existence check means a row exists, and it is
                    ' updated in place.
                    If IDCertifCode Then
                        'Modifie la certif
                        Me.StringBuilder = New System.Text.StringBuilder()
                        Me.StringBuilder.Append("UPDATE FOURCERTIF SET DATEDEB = ").Append(Sdeb)
                        Me.StringBuilder.Append(", DATEFIN = ").Append(Sfin)
                        Me.StringBuilder.Append(", COMMENTAIRE = """).Append(EchapperTexte(Me.Certifications(i).Commentaire))
                        Me.StringBuilder.Append(""", [USER] = ").Append(IDUser)
                        Me.StringBuilder.Append(", DATE = """).Append(Date.Now)
                        Me.StringBuilder.Append(""" WHERE IDINFOSFOUR = ").Append(IDInfosFour)
                        Me.StringBuilder.Append(" AND IDCERTIFFOURCODE = ").Append(Me.Certifications(i).IDCertifCode)
                        Me.dbAccess.executeRequeteAction(Me.StringBuilder.ToString)
                    Else
                        'Enregistre une certif
                        Me.StringBuilder = New System.Text.StringBuilder()
                        ' The new row takes the infosfour id, the code id, both dates, the escaped
                        ' comment and the audit user and time.
                        Me.StringBuilder.Append("INSERT INTO FOURCERTIF(IDINFOSFOUR, IDCERTIFFOURCODE, DATEDEB, DATEFIN, COMMENTAIRE, [USER], DATE) VALUES(")
                        Me.StringBuilder.Append(IDInfosFour).Append(", ")
                        Me.StringBuilder.Append(Me.Certifications(i).IDCertifCode).Append(", ")
                        Me.StringBuilder.Append(Sdeb).Append(", ")
                        Me.StringBuilder.Append(Sfin).Append(", """)
                        Me.StringBuilder.Append(EchapperTexte(Me.Certifications(i).Commentaire)).Append(""", ")
                        Me.StringBuilder.Append(IDUser).Append(", """)
                        Me.StringBuilder.Append(Date.Now).Append(""")")
                        Me.dbAccess.executeRequeteAction(Me.StringBuilder.ToString)
                    End If
                End If
            Next
        End If
    End Sub
#End Region

#Region "Fournisseurs 1,n"
    'Charge les informations sur les fournisseurs dont le vendeur est revendeur 
    Public Sub getFournisseurDe(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, Optional ByVal DisplayAll As Boolean = False)
        ' Loads the 'FD' relations in which this vendor is IDTIERS1. Each result row becomes one
        ' DistributeurDe element, with Code and Nom read only when their columns are present.
        Dim DS As DataSet
        Dim l As Integer

        Tool.setAccesBD(Me.dbAccess)
        DS = Me.dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "TIERS.IDTIERS", _
               "FROM TIERS INNER JOIN RELATIONTIERS ON TIERS.IDTIERS = RELATIONTIERS.IDTIERS2", Filtre, _
          "WHERE RELATIONTIERS.TYPE = 'FD' AND RELATIONTIERS.IDTIERS1 = " & Me.IDTiers, True, DisplayAll))

        If DS.Tables(0).Rows.Count > 0 Then 'Ajout de 1 rows si requete
            ' Non-preserving resize. When there are no rows, the earlier array is kept.
            ReDim Me.DistributeurDe(DS.Tables(0).Rows.Count - 1)
            For l = 0 To DS.Tables(0).Rows.Count - 1
                Me.DistributeurDe(l).IDTiers = CInt(ConvertDBNull(DS.Tables(0).Rows(l).Item("IDTIERS"), 0))
                If DS.Tables(0).Columns.Contains("CODE") Then Me.DistributeurDe(l).Code = CStr(ConvertDBNull(DS.Tables(0).Rows(l).Item("CODE"), ""))
                If DS.Tables(0).Columns.Contains("NOM") Then Me.DistributeurDe(l).Nom = CStr(ConvertDBNull(DS.Tables(0).Rows(l).Item("NOM"), ""))
            Next
        End If
    End Sub
    'Enregistre les fournisseurs dont le vendeur est revendeur
    Private Sub EnregistreFournisseurDe(ByVal IDUser As Integer)
        ' Each element with an empty Nom deletes its 'FD' relation. Every other element is
        ' inserted as a new 'FD' row with the audit user and time.
        If Not Me.DistributeurDe Is Nothing Then
            Dim i As Integer
            For i = 0 To Me.DistributeurDe.GetUpperBound(0)
                If Me.DistributeurDe(i).Nom = "" Then
                    'Supprimer la relation
                    Me.dbAccess.executeRequeteAction("DELETE FROM RELATIONTIERS WHERE TYPE = 'FD' AND IDTIERS1 = " & Me.IDTiers & " AND IDTIERS2 = " & Me.DistributeurDe(i).IDTiers)
                Else
                    'enregistrer la relation
                    Me.StringBuilder = New System.Text.StringBuilder()
                    Me.StringBuilder.Append("INSERT INTO RELATIONTIERS(IDTIERS1, IDTIERS2, TYPE, [USER], DATE)")
                    Me.StringBuilder.Append(" VALUES(").Append(Me.IDTiers).Append(", ")
                    Me.StringBuilder.Append(Me.DistributeurDe(i).IDTiers).Append(", ")
                    Me.StringBuilder.Append("'FD', ").Append(IDUser)
                    Me.StringBuilder.Append(", """).Append(Date.Now).Append(""")")
                    Me.dbAccess.executeRequeteAction(Me.StringBuilder.ToString)
                End If
            Next
        End If
    End Sub
    'Charge les informations sur les fournisseurs 
    Public Sub getFourniPar(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, Optional ByVal DisplayAll As Boolean = False)
        ' Loads the 'FP' relations of this vendor into DistribuePar, in the same way
        ' getFournisseurDe loads DistributeurDe.
        Dim DS As DataSet
        Dim l As Integer

        Tool.setAccesBD(Me.dbAccess)
        DS = Me.dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "TIERS.IDTIERS", _
               "FROM TIERS INNER JOIN RELATIONTIERS ON TIERS.IDTIERS = RELATIONTIERS.IDTIERS2", Filtre, _
          "WHERE RELATIONTIERS.TYPE = 'FP' AND RELATIONTIERS.IDTIERS1 = " & Me.IDTiers, True, DisplayAll))
        If DS.Tables(0).Rows.Count > 0 Then 'Ajout de 1 rows si requete
            ReDim Me.DistribuePar(DS.Tables(0).Rows.Count - 1)
            For l = 0 To DS.Tables(0).Rows.Count - 1
                Me.DistribuePar(l).IDTiers = CInt(ConvertDBNull(DS.Tables(0).Rows(l).Item("IDTIERS"), 0))
                If DS.Tables(0).Columns.Contains("CODE") Then Me.DistribuePar(l).Code = CStr(ConvertDBNull(DS.Tables(0).Rows(l).Item("CODE"), ""))
                If DS.Tables(0).Columns.Contains("NOM") Then Me.DistribuePar(l).Nom = CStr(ConvertDBNull(DS.Tables(0).Rows(l).Item("NOM"), ""))
            Next
        End If
    End Sub
    'Enregistre les fournisseurs dont le vendeur est revendeur
    Private Sub EnregistreFourniPar(ByVal IDUser As Integer)
        ' Writes DistribuePar as 'FP' relations. An empty Nom deletes the relation, and any other
        ' element is inserted.
        If Not Me.DistribuePar Is Nothing Then
            Dim i As Integer
            For i = 0 To Me.DistribuePar.GetUpperBound(0)
                If Me.DistribuePar(i).Nom = "" Then
                    'Supprimer la relation
                    Me.dbAccess.executeRequeteAction("DELETE FROM RELATIONTIERS WHERE TYPE = 'FP' AND IDTIERS1 = " & Me.IDTiers & " AND IDTIERS2 = " & Me.DistribuePar(i).IDTiers)
                Else
                    'enregistrer la relation
                    Me.StringBuilder = New System.Text.StringBuilder()
                    Me.StringBuilder.Append("INSERT INTO RELATIONTIERS(IDTIERS1, IDTIERS2, TYPE, [USER], DATE)")
                    Me.StringBuilder.Append(" VALUES(").Append(Me.IDTiers).Append(", ")
                    Me.StringBuilder.Append(Me.DistribuePar(i).IDTiers).Append(", ")
                    Me.StringBuilder.Append("'FP', ").Append(IDUser)
                    Me.StringBuilder.Append(", """).Append(Date.Now).Append(""")")
                    Me.dbAccess.executeRequeteAction(Me.StringBuilder.ToString)
                End If
            Next
        End If
    End Sub
#End Region

#Region "Pn associés 1,n"
    'Charge les informations sur les pn
    Public Sub getCatalogue(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, Optional ByVal DisplayAll As Boolean = False)
        ' Fills Catalogue with one CPriceList per price row returned for this vendor. Each entry
        ' gets the connection, its unit of measure and the certificate attached to its price id.
        ' With no rows, Catalogue keeps its earlier content.
        Dim dts As DataSet
        Dim l As Integer
        Dim CPL As CPriceList = New CPriceList()

        CPL.setAccesBD(Me.dbAccess)
        ' Passes this vendor's id and 0 as the first two arguments, followed by the grid and
        ' filter arguments.
        dts = CPL.getPriceList(Me.IDTiers, 0, Spread, Filtre, IDUser, DisplayAll)
        If dts.Tables(0).Rows.Count > 0 Then ' il y a un catalogue
            ReDim Me.Catalogue(dts.Tables(0).Rows.Count - 1)
            For l = 0 To dts.Tables(0).Rows.Count - 1
                Me.Catalogue(l) = New CPriceList()
                'Ajout du Catalogue de la table des catalogues
                Me.Catalogue(l).IDCat = CInt(ConvertDBNull(dts.Tables(0).Rows(l).Item("IDCAT"), 0))
                ' IDPrixCat is kept because EnregistreCatalogue uses a non-zero value to choose
                ' modify over a new save.
                Me.Catalogue(l).IDPrixCat = CInt(ConvertDBNull(dts.Tables(0).Rows(l).Item("IDPRIXCAT"), 0))
                Me.Catalogue(l).IDTiers = CInt(ConvertDBNull(dts.Tables(0).Rows(l).Item("IDTIERS"), 0))
                Me.Catalogue(l).IDRef = CInt(ConvertDBNull(dts.Tables(0).Rows(l).Item("IDREF"), 0))
                Me.Catalogue(l).PN = CStr(ConvertDBNull(dts.Tables(0).Rows(l).Item("PN"), ""))
                If dts.Tables(0).Columns.Contains("IDDESCRIPTION") Then Me.Catalogue(l).IDDescription = CInt(ConvertDBNull(dts.Tables(0).Rows(l).Item("IDDESCRIPTION"), 0))
                If dts.Tables(0).Columns.Contains("LIBELLE") Then Me.Catalogue(l).Description = CStr(ConvertDBNull(dts.Tables(0).Rows(l).Item("LIBELLE"), ""))
                If dts.Tables(0).Columns.Contains("MOQ") Then Me.Catalogue(l).MOQ = CInt(ConvertDBNull(dts.Tables(0).Rows(l).Item("MOQ"), 0))
                'Ajout des informations de la table prixcat
                If dts.Tables(0).Columns.Contains("IDCOND") Then Me.Catalogue(l).IDCond = CInt(ConvertDBNull(dts.Tables(0).Rows(l).Item("IDCOND"), 0))
                If dts.Tables(0).Columns.Contains("IDUOM") Then Me.Catalogue(l).IDUOM = CInt(ConvertDBNull(dts.Tables(0).Rows(l).Item("IDUOM"), 0))
                If dts.Tables(0).Columns.Contains("BORNEMIN") Then Me.Catalogue(l).BorneMin = CDec(ConvertDBNull(dts.Tables(0).Rows(l).Item("BORNEMIN"), 0))
                If dts.Tables(0).Columns.Contains("BORNEMAX") Then Me.Catalogue(l).BorneMax = CDec(ConvertDBNull(dts.Tables(0).Rows(l).Item("BORNEMAX"), 0))
                If dts.Tables(0).Columns.Contains("PRIX") Then Me.Catalogue(l).Prix = CDec(ConvertDBNull(dts.Tables(0).Rows(l).Item("PRIX"), 0))
                If dts.Tables(0).Columns.Contains("IDDEVISE") Then Me.Catalogue(l).IDDevise = CInt(ConvertDBNull(dts.Tables(0).Rows(l).Item("IDDEVISE"), 0))
                If dts.Tables(0).Columns.Contains("DELAIS") Then Me.Catalogue(l).Delais = CInt(ConvertDBNull(dts.Tables(0).Rows(l).Item("DELAIS"), 0))
                ' A null price date becomes the Date default.
                If dts.Tables(0).Columns.Contains("DATEPRIX") Then Me.Catalogue(l).DatePrix = CDate(ConvertDBNull(dts.Tables(0).Rows(l).Item("DATEPRIX"), Nothing))
                ' Each entry gets the shared connection before getUOM is called on it.
                Me.Catalogue(l).setAccesBD(Me.dbAccess)
                Me.Catalogue(l).getUOM()

                'Récupère les informations des certifications attachés au prix
                Me.Catalogue(l).Certif = CPL.getCertif(Me.Catalogue(l).IDPrixCat).Copy()
            Next
        End If
        dts = Nothing
    End Sub
    'Enregistre le catalogue du vendeur
    Private Sub EnregistreCatalogue(ByVal IDUser As Integer)
        'Enregistrement des prix du Catalogue
        If Not Me.Catalogue Is Nothing Then 'Si enregistrement de prix
            ' Dispatches each entry by state, after binding it to the connection. An empty PN
            ' deletes the entry. IDRef 0 saves it with True, which also creates the reference. A
            ' non-zero IDPrixCat modifies the price. Anything else saves it with False.
            Dim i As Integer
            For i = 0 To Me.Catalogue.GetUpperBound(0)
                Me.Catalogue(i).setAccesBD(Me.dbAccess)
                If Me.Catalogue(i).PN = "" Then
                    'Supprime le PN
                    Me.Catalogue(i).del()
                Else
                    If Me.Catalogue(i).IDRef = 0 Then
                        'Ajoute un nouveau PN: Saisie Massive
                        'Crée le PN dans la table des références
                        Me.Catalogue(i).save(IDUser, True, 0)
                    Else
                        If Me.Catalogue(i).IDPrixCat <> 0 Then
                            'Modifie le Prix du PN: MODIFICATION 
                            Me.Catalogue(i).modify(IDUser)
                        Else
                            'Crée le PN dans la table des catalogues
                            Me.Catalogue(i).save(IDUser, False, 0)
                        End If
                    End If
                End If
            Next
        End If
    End Sub
    'Supprime les prix du catalogue
    Private Sub SupprimeCatalogue()
        ' Calls del on every catalogue entry after binding each one to the current connection. A
        ' Nothing array does nothing.
        Dim k As Integer
        If Not Me.Catalogue Is Nothing Then 'Si enregistrement de prix
            For k = 0 To Me.Catalogue.GetUpperBound(0)
                Me.Catalogue(k).setAccesBD(Me.dbAccess)
                Me.Catalogue(k).del()
            Next
        End If
    End Sub
#End Region

#Region "Informations sur les PN 02"
    'Charge les informations d'un Pn
    Public Function getInfosPN(ByVal IDPN As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet
        ' Returns the price lines of one reference sold by this vendor. The join on
        ' vvendorcertification supplies the approved column.
        Tool.setAccesBD(Me.dbAccess)
        Return (Me.dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "CATALOGUE.IDTIERS, PRIXCAT.IDCOND, PRIXCAT.IDUOM, TIERS.IDDEVISE, PRIXCAT.IDPRIXCAT, vc.approved", "FROM PRIXCAT LEFT JOIN CATALOGUE ON CATALOGUE.IDCAT = PRIXCAT.IDCAT LEFT JOIN TIERS ON TIERS.IDTIERS = CATALOGUE.IDTIERS LEFT JOIN DEVISE ON TIERS.IDDEVISE = DEVISE.IDDEVISE LEFT JOIN INFOSFOUR ON TIERS.IDTIERS = INFOSFOUR.IDTIERS LEFT JOIN COND ON PRIXCAT.IDCOND = COND.IDCOND LEFT JOIN vvendorcertification vc on vc.idtiers = infosfour.idtiers left join UOM ON PRIXCAT.IDUOM = UOM.IDUOM ", Filtre, "WHERE CATALOGUE.IDREF =  " & IDPN & " AND CATALOGUE.IDTIERS = " & Me.IDTiers, True, DisplayAll)))
    End Function
#End Region

#Region "Divers"
    'Retourne la crédibilité de l'acteur crée
    Public Function getInfosDivers() As DataSet
        ' The credibility label is joined only when PREVENTION = 1. Because this test sits in the
        ' outer join condition, the vendor row is still returned, with a null label, when the
        ' condition fails.
        Return (Me.dbAccess.executeRequeteSelect("SELECT CREDIBILITE.LIBELLE, DEVISE.IDDEVISE FROM TIERS INNER JOIN INFOSFOUR ON INFOSFOUR.IDTIERS = TIERS.IDTIERS LEFT OUTER JOIN CREDIBILITE ON CREDIBILITE.IDCREDIBILITE = INFOSFOUR.IDCREDIBILITE AND CREDIBILITE.PREVENTION = 1 LEFT OUTER JOIN DEVISE ON TIERS.IDDEVISE = DEVISE.IDDEVISE WHERE TIERS.IDTIERS = " & Me.IDTiers))
    End Function
#End Region

#Region "Documents Liés"
    ''' <summary>
    ''' Quotes of this vendor whose order type label is 'ACH'.
    ''' </summary>
    Public Function GetInfosRFQ(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, Optional ByVal DisplayAll As Boolean = False) As DataSet
        Tool.setAccesBD(Me.dbAccess)
        GetInfosRFQ = Me.dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "DEVISFOUR.IDDEVISFOUR, DEVISFOUR.IDSTATUT", _
            "FROM DEVISFOUR LEFT JOIN TIERS ON DEVISFOUR.IDFOUR = TIERS.IDTIERS LEFT JOIN DEVISE ON TIERS.IDDEVISE = DEVISE.IDDEVISE LEFT JOIN STATUT ON DEVISFOUR.IDSTATUT = STATUT.IDSTATUT LEFT JOIN CRITICITE ON DEVISFOUR.IDCRITICITE = CRITICITE.IDCRITICITE INNER JOIN TYPECMD ON DEVISFOUR.IDTYPE = TYPECMD.IDTYPECMD", Filtre, _
          "WHERE IDFOUR = " & Me.IDTiers & " AND TYPECMD.LIBELLE = 'ACH'", True, DisplayAll))
    End Function
    ''' <summary>
    ''' Orders in CMDFOUR for this vendor with type label 'ACH'.
    ''' </summary>
    Public Function GetInfosPO(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, Optional ByVal DisplayAll As Boolean = False) As DataSet
        Tool.setAccesBD(Me.dbAccess)
        GetInfosPO = Me.dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "CMDFOUR.IDCMDFOUR, CMDFOUR.IDSTATUT", _
            "FROM CMDFOUR LEFT JOIN DEVISE ON CMDFOUR.IDDEVISE = DEVISE.IDDEVISE LEFT JOIN STATUT ON CMDFOUR.IDSTATUT = STATUT.IDSTATUT LEFT JOIN CRITICITE ON CMDFOUR.IDCRITICITE = CRITICITE.IDCRITICITE INNER JOIN TYPECMD ON CMDFOUR.IDTYPE = TYPECMD.IDTYPECMD", Filtre, _
          "WHERE IDFOUR = " & Me.IDTiers & " AND TYPECMD.LIBELLE = 'ACH'", True, DisplayAll))
    End Function
    ''' <summary>
    ''' Same source as GetInfosRFQ, but with type label 'REP' and without the currency and tiers
    ''' joins.
    ''' </summary>
    Public Function GetInfosRFRQ(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, Optional ByVal DisplayAll As Boolean = False) As DataSet
        Tool.setAccesBD(Me.dbAccess)
        GetInfosRFRQ = Me.dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "DEVISFOUR.IDDEVISFOUR, DEVISFOUR.IDSTATUT", _
            "FROM DEVISFOUR LEFT JOIN STATUT ON DEVISFOUR.IDSTATUT = STATUT.IDSTATUT LEFT JOIN CRITICITE ON DEVISFOUR.IDCRITICITE = CRITICITE.IDCRITICITE INNER JOIN TYPECMD ON DEVISFOUR.IDTYPE = TYPECMD.IDTYPECMD", Filtre, _
          "WHERE IDFOUR = " & Me.IDTiers & " AND TYPECMD.LIBELLE = 'REP'", True, DisplayAll))
    End Function
    ''' <summary>
    ''' Orders in CMDFOUR for this vendor with type label 'REP'.
    ''' </summary>
    Public Function GetInfosRepairPO(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, Optional ByVal DisplayAll As Boolean = False) As DataSet
        Tool.setAccesBD(Me.dbAccess)
        GetInfosRepairPO = Me.dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "CMDFOUR.IDCMDFOUR, CMDFOUR.IDSTATUT", _
            "FROM CMDFOUR LEFT JOIN STATUT ON CMDFOUR.IDSTATUT = STATUT.IDSTATUT LEFT JOIN CRITICITE ON CMDFOUR.IDCRITICITE = CRITICITE.IDCRITICITE INNER JOIN TYPECMD ON CMDFOUR.IDTYPE = TYPECMD.IDTYPECMD", Filtre, _
          "WHERE IDFOUR = " & Me.IDTiers & " AND TYPECMD.LIBELLE = 'REP'", True, DisplayAll))
    End Function
    ''' <summary>
    ''' Invoices of this tiers whose idTYPEfacture is 2 or 4.
    ''' </summary>
    Public Function GetInfosFactures(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, Optional ByVal DisplayAll As Boolean = False) As DataSet
        Tool.setAccesBD(Me.dbAccess)
        GetInfosFactures = Me.dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "FACTURE.IDFACTURE, FACTURE.IDSTATUT", _
            "FROM FACTURE LEFT JOIN DEVISE ON FACTURE.IDDEVISE = DEVISE.IDDEVISE LEFT JOIN STATUT ON FACTURE.IDSTATUT = STATUT.IDSTATUT INNER JOIN TVA ON FACTURE.IDTVA = TVA.IDTVA", Filtre, _
          "WHERE FACTURE.IDTIERS = " & Me.IDTiers & " AND (FACTURE.idTYPEfacture = 2 or FACTURE.idTYPEfacture = 4)", True, DisplayAll))
    End Function


#End Region

    ''' <summary>
    ''' Gives this vendor's tiers the customer type, reusing the same IDTiers. The steps are: read
    ''' code, name and site from the tiers and infosfour rows, refuse a code already used by a 'C'
    ''' tiers, add the 'C' type link and an INFOSCLIENT row, then create default exclusivities
    ''' through CCustomer.
    ''' </summary>
    Public Sub DuplicateToCustomer(ByVal IDUser As Integer)
        Dim dtstmp As DataTable
        Dim cpt, IDTiersType As Integer

        'Vérifie si le code n'existe pas déjà
        dtstmp = Me.dbAccess.executeRequeteSelect("SELECT CODE, NOM, SITEWEB FROM TIERS INNER JOIN INFOSFOUR ON INFOSFOUR.IDTIERS = TIERS.IDTIERS WHERE TIERS.IDTIERS = " & Me.IDTiers).Tables(0)
        'Récupère le code & le nom
        Me.Code = CStr(ConvertDBNull(dtstmp.Rows(0).Item("CODE"), ""))
        ' Code, Nom and SiteWeb are overwritten from the database. The tiers must have an
        ' infosfour row, because Rows(0) on an empty table throws.
        Me.Nom = CStr(ConvertDBNull(dtstmp.Rows(0).Item("NOM"), ""))
        Me.SiteWeb = CStr(ConvertDBNull(dtstmp.Rows(0).Item("SITEWEB"), ""))
        dtstmp = Nothing
        Me.StringBuilder = New System.Text.StringBuilder
        ' The code check covers every 'C' tiers, including this one. A vendor that is already a
        ' customer therefore also raises DuplicateNameException.
        Me.StringBuilder.Append("SELECT 1 FROM TIERS INNER JOIN TIERSTYPETIERS ON TIERSTYPETIERS.IDTIERS = TIERS.IDTIERS INNER JOIN TYPETIERS ON TYPETIERS.IDTYPETIERS = TIERSTYPETIERS.IDTYPETIERS WHERE TYPETIERS.LIBELLE = 'C' AND TIERS.CODE = """).Append(EchapperTexte(Me.Code)).Append("""")
        cpt = CInt(Me.dbAccess.executeRequeteSelectUnique(Me.StringBuilder.ToString))
        If cpt Then
            'le tiers est déjà existant
            Throw New DuplicateNameException()
        End If
        'Récupère l'IDTiersType de la table tiersType
        IDTiersType = CInt(Me.dbAccess.executeRequeteSelectUnique("SELECT IDTYPETIERS FROM TYPETIERS WHERE TYPETIERS.LIBELLE = 'C'"))
        'Création du client dans la table des tiers/type tiers
        Me.dbAccess.executeRequeteAction("INSERT INTO TIERSTYPETIERS(IDTIERS, IDTYPETIERS, [USER], DATE) VALUES(" & Me.IDTiers & ", " & IDTiersType & ", " & IDUser & ", """ & Date.Now & """)")

        'Création de l'acteur dans la table des infosclient
        Tool.setAccesBD(Me.dbAccess)
        ' Id for the new INFOSCLIENT row, supplied by the tool bound to the current connection.
        cpt = Tool.getFirstID("INFOSCLIENT", "IDINFOSCLIENT")
        ' The site is copied from the vendor, and EXCHANGERATEDATEOPTION is set to 1.
        Me.dbAccess.executeRequeteAction("INSERT INTO INFOSCLIENT(IDINFOSCLIENT, IDTIERS, SITEWEB, EXCHANGERATEDATEOPTION,[USER], DATE) VALUES(" & cpt & ", " & Me.IDTiers & ", """ & EchapperTexte(Me.SiteWeb) & """,1 , " & IDUser & ", """ & Date.Now & """)")

        ' A separate CCustomer on the same tiers id and connection creates the default
        ' exclusivities once the customer rows exist.
        Dim ccust As New CCustomer
        ccust.IDTiers = Me.IDTiers
        ccust.setAccesBD(Me.dbAccess)
        ccust.CreateDefaultExclusivity(IDUser)


    End Sub

    ''' <summary>
    ''' Must be called before any database method of this class. Tool and the helper objects receive
    ''' this same connection just before each of their uses.
    ''' </summary>
    Public Sub setAccesBD(ByVal dbAccess As CDBAccess)
        Me.dbAccess = dbAccess
    End Sub

    ''' <summary>
    ''' Returns True when a tiers of type 'F' other than this one already has the same Code. For
    ''' example, with code "ABC" held by vendor 12, it returns False when Me.IDTiers is 12 and True
    ''' when Me.IDTiers is 30.
    ''' </summary>
    Private Function DejaPresent() As Boolean
        Dim nbPresent As Integer
        Me.StringBuilder = New System.Text.StringBuilder
        Me.StringBuilder.Append("SELECT 1 FROM TIERS INNER JOIN TIERSTYPETIERS ON TIERSTYPETIERS.IDTIERS = TIERS.IDTIERS INNER JOIN TYPETIERS ON TYPETIERS.IDTYPETIERS = TIERSTYPETIERS.IDTYPETIERS WHERE TYPETIERS.LIBELLE = 'F' AND TIERS.CODE = """).Append(EchapperTexte(Me.Code)).Append(""" AND TIERS.IDTIERS <> ").Append(Me.IDTiers)
        nbPresent = CInt(Me.dbAccess.executeRequeteSelectUnique(Me.StringBuilder.ToString))
        ' Any non-zero result counts as a match.
        If nbPresent <> 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    'Double les guillemets d'un texte placé entre guillemets dans une requête
    Private Shared Function EchapperTexte(ByVal valeur As String) As String
        ' Nothing is returned as is. Both string concatenation and StringBuilder.Append then add
        ' no text, so the SQL gets an empty quoted value.
        If valeur Is Nothing Then Return valeur
        ' Doubles each double quote so that the value stays inside its double-quoted literal. For
        ' example, a"b becomes a""b.
        Return valeur.Replace("""", """""")
    End Function

    ''' <summary>
    ''' Creates a vendor with only its tiers row, its infosfour row (without the approval columns),
    ''' its vendor type link, its head office address and its contacts. Sites, forwarders,
    ''' certifications, catalogue, relations and categories are not written. The same duplicate-code
    ''' check as save runs first.
    ''' </summary>
    Public Sub saveReintegration(ByVal IDUser As Integer)
        If Me.DejaPresent = True Then
            Throw New DuplicateNameException
        End If
        Dim cpt As Integer

        'Création du acteur dans la table des tiers
        Me.IDTiers = Me.saveInfosTiers(IDUser)

        'Création du fournisseur dans la table des infosfour
        Tool.setAccesBD(Me.dbAccess)
        ' New infosfour id from the tool, bound to the connection on the line just above.
        cpt = Tool.getFirstID("INFOSFOUR", "IDINFOSFOUR")

        Me.StringBuilder = New System.Text.StringBuilder
        Me.StringBuilder.Append("INSERT INTO INFOSFOUR(IDINFOSFOUR, IDTIERS, IDCREDIBILITE, ")
        Me.StringBuilder.Append("REMISE, MLV, MOV, DIRECT, SITEWEB, [USER], DATE) VALUES(")
        Me.StringBuilder.Append(cpt).Append(", ")
        Me.StringBuilder.Append(Me.IDTiers).Append(", ")
        Me.StringBuilder.Append(Me.IDCredibilite).Append(", ")
        Me.StringBuilder.Append(Me.Remise.ToString(System.Globalization.CultureInfo.InvariantCulture)).Append(", ")
        Me.StringBuilder.Append(Me.MLV.ToString(System.Globalization.CultureInfo.InvariantCulture)).Append(", ")
        Me.StringBuilder.Append(Me.MOV.ToString(System.Globalization.CultureInfo.InvariantCulture)).Append(", ")
        Me.StringBuilder.Append(Convert.ToSingle(Me.Direct)).Append(", """)
        Me.StringBuilder.Append(EchapperTexte(Me.SiteWeb)).Append(""", ")
        Me.StringBuilder.Append(IDUser).Append(", """)
        Me.StringBuilder.Append(Date.Now).Append(""")")
        Me.dbAccess.executeRequeteAction(Me.StringBuilder.ToString)

        'Création du fournisseur dans la table des tiers/type tiers
        cpt = CInt(Me.dbAccess.executeRequeteSelectUnique("SELECT IDTYPETIERS FROM TYPETIERS WHERE TYPETIERS.LIBELLE = ""F"""))
        Me.StringBuilder = New System.Text.StringBuilder
        Me.StringBuilder.Append("INSERT INTO TIERSTYPETIERS(IDTIERS, IDTYPETIERS, [USER], DATE) VALUES(")
        Me.StringBuilder.Append(Me.IDTiers).Append(", ")
        Me.StringBuilder.Append(cpt).Append(", ")
        Me.StringBuilder.Append(IDUser).Append(", """)
        Me.StringBuilder.Append(Date.Now).Append(""")")
        Me.dbAccess.executeRequeteAction(Me.StringBuilder.ToString)

        'Création du fournisseur dans la table des coordonnées
        If Not Me.CoordPrinc Is Nothing Then Me.EnregistreCoordonnees(Me.CoordPrinc, IDUser)

        'Enregistrement des contacts
        Me.EnregistreContacts(IDUser)

    End Sub

    ''' <summary>
    ''' Runs the caller's query text as it is and returns the resulting DataSet.
    ''' </summary>
    Public Function getListeUomDuPN(ByVal idPN As Integer, ByVal requete As String) As DataSet
        Dim ds As New DataSet
        ds = Me.dbAccess.executeRequeteSelect(requete)
        Return ds
    End Function

    ''' <summary>
    ''' Serializable holder for two CDatasetBinarySerializer values, named stat and detail.
    ''' </summary>
    <Serializable()> _
    Public Class CSupplierStatsResult
        Public stat As CDatasetBinarySerializer
        Public detail As CDatasetBinarySerializer
    End Class

End Class
End Namespace
