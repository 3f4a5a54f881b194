' Serves lookup lists and constants to the client, and each query method wraps its own queries in
' openBase and closeBase on the shared dbAccess. Cached lists carry a date: the caller passes the
' date it holds by reference, and the server's DATEOFLASTMODIFY for that list is read from
' CACHEDATE. When the two agree the method returns Nothing; otherwise it reloads the list and
' writes the server date back. getListeCacheSimple, getDepot and getListeCacheTiers work this way,
' and ListOfCacheToRefresh_Refresh runs several simple lists in one call. The Constantes module
' defines fixed ids and enumerations used across the program.
Imports TalvoVia.Constantes

Public Class RSCache
    Inherits RSSPM

    ''' <summary>
    ''' One entry of a refresh request: the list kind, the date the client holds (updated in place
    ''' by ListOfCacheToRefresh_Refresh), and the data, left Nothing when the list was unchanged.
    ''' </summary>
    <Serializable()> Public Class CCacheDatas
        Public type As TypeCacheSimple
        Public dt As Date
        Public datas As DataSet
    End Class
    ''' <summary>
    ''' Because the aliases share the base values, Select Case on Client lands on Customer and on
    ''' SHOP lands on Vendor. getListeCacheTiers and getCacheTiersDate handle only Vendor, Customer
    ''' and Customer_exclu, so RepairShop and Manufacturer raise an exception there.
    ''' </summary>
    Public Enum typeCacheTiers
        Vendor
        Customer
        RepairShop
        Manufacturer
        Customer_exclu
        ' Names used by the client, on the values above where they mean the same (TOUS/Tout/All: the vendor list, which carries
        ' every supplier with its repair shop and manufacturer flags; the repair shop and manufacturer boxes look their
        ' tiers up in it too, as DLG_TiersSelector does).
        FOURNISSEUR = Vendor
        Supplier = Vendor
        TiersFournisseurs = Vendor
        ORGA = Vendor
        TOUS = Vendor
        Tout = Vendor
        All = Vendor
        Client = Customer
        Clients = Customer
        Customers = Customer
        CLIENTFINAL = Customer
        CLIENT_BILLING = Customer
        CLISPM = Customer
        clientSPM = Customer
        ClientsGroupe = Customer
        SHOP = Vendor
        [Nothing] = Vendor
        no = Vendor
        fabricant = Vendor
        membresReseau = Customer_exclu
    End Enum

    ''' <summary>
    ''' Aliases resolve to the base value, so getListeCacheSimple(d, DEVISES) runs the Devise
    ''' branch.
    ''' </summary>
    Public Enum TypeCacheSimple
        Condition
        Devise
        Famille
        Maintenance
        RelationTypeAlternate
        Uom
        Depot
        Certification
        ' Names used by the client. The eight of the client's CCacheSimple.Refresh stand on the values of the same rank (its
        ' Fam_Mat_ss_Fam_Mat and depot_ADRESSE_TIERS fall on Famille and Depot); the others on the list they name.
        filtresFenMatiere = Condition
        TVATaux_Libelle = Devise
        Fam_Mat_ss_Fam_Mat = Famille
        Transporteurs_ADRESSE_TIERS = Maintenance
        Representants_ADRESSE_TIERS = RelationTypeAlternate
        magasins_ADRESSE_TIERS = Uom
        depot_ADRESSE_TIERS = Depot
        moyensReglements = Certification
        CONDITIONS = Condition
        Conditionnements = Condition
        DEVISES = Devise
        Currency = Devise
        Currencies = Devise
        FamillePN = Famille
        TypeMaintenancePN = Maintenance
        RELATIONTYPEINTERCHANGE = RelationTypeAlternate
        TypeRelationPN = RelationTypeAlternate
        UOMS = Uom
        DEPOTS = Depot
        CacheDepotsDefautOfOutlets = Depot
        CERTIFICATIONS = Certification
    End Enum

    ''' <summary>
    ''' getListeStatus maps these to STATUT.TYPEDOC codes: PO, QUO for Quot, REQ and RFQ.
    ''' </summary>
    Public Enum TypeStatut
        PO
        Req
        Quot
        RFQ
        ' Names used by the client, on the values above where they mean the same.
        Achat = PO
        Order = PO
        Commande = Req
        StatutCommande = Req
        REQUISITION_PN = Req
        Devis = Quot
        StatutDevis = Quot
        Quotation = Quot
    End Enum

    Public Enum TypeListeSimple
        TVA
        DelaisPaiement
        ModePaiement
        PriorityLevel
        Incoterm
        UnitePoids
        ' Names used by the client, on the values above where they mean the same.
        TauxTVA = TVA
        VAT = TVA
        DELAIPAYEMENT = DelaisPaiement
        DELAIS_DE_PAIEMENT = DelaisPaiement
        DELAI_PAIEMENT = DelaisPaiement
        DelaiPaiement = DelaisPaiement
        DelayPayment = DelaisPaiement
        ConditionsReglement = DelaisPaiement
        MODESPAIEMENT = ModePaiement
        MODE_DE_PAIEMENT = ModePaiement
        MODE_PAIEMENT = ModePaiement
        ModeReglement = ModePaiement
        PRIORITY = PriorityLevel
        PRIORITE = PriorityLevel
        PRIORITELEVEL = PriorityLevel
        NiveauUrgence = PriorityLevel
        Parametre_CriticiteReappro = PriorityLevel
        WEIGHTUNIT = UnitePoids
    End Enum

    ''' <summary>
    ''' Shared by all the query methods; each pairs openBase with closeBase around its own queries
    ''' instead of keeping a connection open between calls.
    ''' </summary>
    Private dbAccess As New AMS_DBTools.CDBAccess

    Public Function loadConst() As DataSet
        Dim ds As DataSet
        Dim sql As String = "select NOM, VALEUR from const"
        dbAccess.openBase()
        ds = dbAccess.executeRequeteSelect(sql, -1)
        dbAccess.closeBase()
        Return ds
    End Function

    Public Function getListeStatut() As dts_statut
        dbAccess.openBase()
        Dim ad As PeldeRex.CDataSetAdapter
        Dim dts As New dts_statut
        ' The adapter is built on grid 2149 and fills TBL_STATUT; its load receives no id, unlike
        ' loadFromTable in CCertif.
        ad = New PeldeRex.CDataSetAdapter(2149, dbAccess, PeldeRex.CAllGridDescriptor.getInstance(), 0)

        ad.load(dts.TBL_STATUT)
        dbAccess.closeBase()
        Return dts
    End Function

    Public Function getListeRepairType() As DTS_RepairTypes
        Dim ds As DataSet
        Dim i As Integer
        Dim row As DataRow
        'Contrairement à getListeStatut(), il est plus rapide de charger le dataset directement,
        'sans passer par un CDataSetAdapter.
        Dim dts As New DTS_RepairTypes
        Dim sql As String = "select ID, VALEUR, RANG from const_repairtype"
        dbAccess.openBase()
        ds = dbAccess.executeRequeteSelect(sql, -1)
        dbAccess.closeBase()
        For i = 0 To ds.Tables(0).Rows.Count - 1
            row = ds.Tables(0).Rows(i)
            ' The query returns ID, VALEUR and RANG; DataRow lookup by name falls back to a
            ' case-insensitive match, so id, valeur and rang find them.
            dts.TBL_CONST_REPAIRTYPE.AddTBL_CONST_REPAIRTYPERow(row("id"), row("valeur"), row("rang"))
        Next i
        Return dts

    End Function


    Private Function getListeTypeFacture(ByVal nomTable As String) As DTS_TypeFacture
        Dim ds As DataSet
        Dim i As Integer
        Dim row As DataRow

        'Contrairement à getListeStatut(), il est plus rapide de charger le dataset directement,
        'sans passer par un CDataSetAdapter.
        Dim dts As New DTS_TypeFacture
        ' The table name is spliced into the SQL; the two public wrappers below pass
        ' const_typefacturerrq or const_typefacturero, whose ID and NOM columns fill
        ' TBL_CONST_TYPEFACTURE.
        Dim sql As String = "select ID, NOM from " & nomTable
        dbAccess.openBase()
        ds = dbAccess.executeRequeteSelect(sql, -1)
        dbAccess.closeBase()
        For i = 0 To ds.Tables(0).Rows.Count - 1
            row = ds.Tables(0).Rows(i)
            dts.TBL_CONST_TYPEFACTURE.AddTBL_CONST_TYPEFACTURERow(row("id"), row("Nom"))
        Next i
        Return dts
    End Function

    Public Function getListeTypeFactureRRQ() As DTS_TypeFacture
        Return getListeTypeFacture("const_typefacturerrq")
    End Function

    Public Function getListeTypeFactureRO() As DTS_TypeFacture
        Return getListeTypeFacture("const_typefacturero")
    End Function

    'Ces fonctions sont utilisées par les Cbtn Tiers
    'Attention : les dataSet retourné doivent avoir
    'obligatoirement exactement 1 champ "Id", et un champ "libelle"

    'Retourne les données simples du cache
    Public Function getListeSimple(ByVal type As TypeListeSimple) As DataSet
        Dim tab, idCol, champLib As String
        Dim order As Boolean

        champLib = "libelle"
        order = False
        ' Each type picks a table and an id column, aliased to id and libelle: TVA gives select
        ' idTVA as id, libelle as libelle from tva, and only Incoterm reads sigle and sorts by it.
        Select Case type
            Case TypeListeSimple.TVA
                tab = "tva"
                idCol = "idTVA"

            Case TypeListeSimple.DelaisPaiement
                tab = "DELAISPAIEMENT"
                idCol = "idDELAISPAIEMENT"

            Case TypeListeSimple.ModePaiement
                tab = "MODEPAIEMENT"
                idCol = "idMODEPAIEMENT"

            Case TypeListeSimple.PriorityLevel
                tab = "CRITICITE"
                idCol = "idCRITICITE"

            Case TypeListeSimple.Incoterm
                tab = "Incoterm"
                idCol = "idincoterm"
                champLib = "sigle"
                order = True

            Case TypeListeSimple.UnitePoids
                tab = "unitePoids"
                idCol = "id"

            ' Reached only by an integer outside the six enum values, since every named value and
            ' alias maps to one of them.
            Case Else
                Throw New Exception("RSCache.getListe : type non supporté")

        End Select
        Dim sql As String = "select " & idCol & " as id, " & champLib & " as libelle from " & tab
        If order Then
            sql &= " order by " & champLib & " asc"
        End If
        dbAccess.openBase()
        Dim ds As DataSet = dbAccess.executeRequeteSelect(sql, -1)
        dbAccess.closeBase()
        Return ds
    End Function

    Public Function getListeCacheSimple(ByRef dateCache As Date, ByVal type As TypeCacheSimple) As DataSet
        Dim tab, idCol, champLib, champsDate As String
        Dim sql, sqlDate As String

        ' Picks the table, id column, label column and CACHEDATE name of the list: Devise gives
        ' select iddevise as id, libelle as libelle from devise order by libelle, checked against
        ' the LIST_DEVISE date.
        Select Case type
            Case TypeCacheSimple.Condition
                tab = "cond"
                idCol = "idcond"
                champLib = "libelle"
                champsDate = "LIST_CONDITION"
            Case TypeCacheSimple.Devise
                tab = "devise"
                idCol = "iddevise"
                champLib = "libelle"
                champsDate = "LIST_DEVISE"
            Case TypeCacheSimple.Famille
                tab = "famille"
                idCol = "idfamille"
                champLib = "libelle"
                champsDate = "LIST_FAMILLE"
            Case TypeCacheSimple.Maintenance
                tab = "TYPEACTIONMAINT"
                idCol = "idTYPEACTIONMAINT"
                champLib = "libelle"
                champsDate = "LIST_MAINTENANCE"
            Case TypeCacheSimple.RelationTypeAlternate
                tab = "RELATIONTYPEINTERCHANGE"
                idCol = "idRELATION"
                champLib = "libelle"
                champsDate = "LIST_RELATIONTYPEALTERNATE"
            Case TypeCacheSimple.Uom
                tab = "UOM"
                idCol = "idUOM"
                champLib = "libelle"
                champsDate = "LIST_RELATIONTYPEALTERNATE"
            Case TypeCacheSimple.Depot
                ' Depot bypasses the template; getDepot keeps its own six column names instead of
                ' id and libelle.
                Return getDepot(dateCache)
            Case TypeCacheSimple.Certification
                tab = "Certification"
                idCol = "idcertification"
                champLib = "libelle"
                champsDate = "LIST_CERTIFICATION"
            Case Else
                ' Only an integer outside the enum reaches here, because all eight values have a
                ' branch.
                Throw New Exception("RSCache.getListeCacheSimple : type non geré")
        End Select

        sqlDate = "select DATEOFLASTMODIFY from CACHEDATE where name = '$CHAMPSDATE$'"
        sql = "select $ID$ as id, $LIBELLE$ as libelle from $TABLE$ order by $LIBELLE$ "
        sqlDate = sqlDate.Replace("$CHAMPSDATE$", champsDate)
        sql = sql.Replace("$TABLE$", tab).Replace("$ID$", idCol).Replace("$LIBELLE$", champLib).Replace("$CHAMPSDATE$", champsDate)
        ' refresh reads the date first and may return Nothing without running sql.
        Return refresh(dateCache, sql, sqlDate)
    End Function

    ''' <summary>
    ''' Same date check as refresh, but on the TIERS_DEPOT entry. The VCACHE_DEPOT columns are then
    ''' renamed by position, so the view's column order decides which data gets each name.
    ''' </summary>
    Public Function getDepot(ByRef dateCache As Object) As DataSet
        '<optimisation>
        Dim dateServeur As Date

        dbAccess.openBase()
        dateServeur = CDate(dbAccess.executeRequeteSelectUnique("select DATEOFLASTMODIFY from CACHEDATE where name = 'TIERS_DEPOT'", -1))
        dbAccess.closeBase()
        If dateCache = Nothing OrElse dateCache <> dateServeur Then
            '</optimisation>

            dbAccess.openBase()
            dateCache = dateServeur
            Dim ds As DataSet = dbAccess.executeRequeteSelect("select * from VCACHE_DEPOT order by codename", -1)
            dbAccess.closeBase()


            ds.Tables(0).Columns(0).ColumnName = "idTiers_Depot"
            ds.Tables(0).Columns(1).ColumnName = "code"
            ds.Tables(0).Columns(2).ColumnName = "nom"
            ds.Tables(0).Columns(3).ColumnName = "idTiers_Site"
            ds.Tables(0).Columns(4).ColumnName = "defaut"
            ds.Tables(0).Columns(5).ColumnName = "codeName"

            Return ds
        End If
        Return Nothing
    End Function


    ''' <summary>
    ''' Quot is sent as QUO; the other codes equal the enum names.
    ''' </summary>
    Public Function getListeStatus(ByVal type As TypeStatut) As DataSet
        Select Case type
            Case TypeStatut.PO
                Return getListeSimpleStatut("PO")
            Case TypeStatut.Quot
                Return getListeSimpleStatut("QUO")
            Case TypeStatut.Req
                Return getListeSimpleStatut("REQ")
            Case TypeStatut.RFQ
                Return getListeSimpleStatut("RFQ")
            Case Else
                Throw New Exception("Type de Statut inconnu")
        End Select

    End Function

    ''' <summary>
    ''' Filters STATUT by its TYPEDOC code and returns two columns named id and libelle.
    ''' </summary>
    Private Function getListeSimpleStatut(ByVal type As String) As DataSet
        Dim sql As String
        sql = "SELECT STATUT.IDSTATUT as id, STATUT.LIBELLE as libelle FROM STATUT " & _
              "WHERE STATUT.TYPEDOC = '" & type & "'"
        dbAccess.openBase()
        Dim ds As DataSet = dbAccess.executeRequeteSelect(sql, -1)
        dbAccess.closeBase()
        ds.Tables(0).Columns(0).ColumnName = "id"
        ds.Tables(0).Columns(1).ColumnName = "libelle"
        Return ds
    End Function

    Private Function refresh(ByRef dateCache As Date, ByVal requete As String, ByVal requeteDate As String) As DataSet
        '<optimisation>
        Dim dateServeur As Date

        dbAccess.openBase()
        dateServeur = CDate(dbAccess.executeRequeteSelectUnique(requeteDate, -1))
        dbAccess.closeBase()
        ' A default Date (CDate(Nothing), 1 January 0001) counts as no cache, so the list loads; a
        ' caller holding exactly the server date gets Nothing and keeps its date.
        If dateCache <> CDate(Nothing) AndAlso dateCache = dateServeur Then Return Nothing
        '</optimisation>
        dbAccess.openBase()
        dateCache = dateServeur
        Dim ds As DataSet = dbAccess.executeRequeteSelect(requete, -1)
        dbAccess.closeBase()
        ' The first two columns are renamed id and libelle whatever the query called them.
        ds.Tables(0).Columns(0).ColumnName = "id"
        ds.Tables(0).Columns(1).ColumnName = "libelle"
        Return ds
    End Function

    ''' <summary>
    ''' Vendors come from VCACHE_VENDOR with their REPAIRSHOP and MANUFACTURER columns, while
    ''' customers come from tiers joined to infosClient and to TIERSTYPETIERS with IDTYPETIERS 2.
    ''' Customer and Customer_exclu share the TIERS_CUSTOMER_EXCLUSIVITY date, and both add the
    ''' exclusivite_client rows as a table named Exclu.
    ''' </summary>
    Public Function getListeCacheTiers(ByRef dateCache As Date, ByVal type As typeCacheTiers) As AMS_DBTools.CDatasetBinarySerializer
        Dim sql, sqlDate As String
        Dim champsDate As String
        Dim tab As String
        Dim dbt As DataTable

        dbAccess.openBase()

        sqlDate = "select DATEOFLASTMODIFY from CACHEDATE where name = '$CHAMPSDATE$'"
        If type = typeCacheTiers.Vendor Then
            sql = "select idtiers, nom, code, REPAIRSHOP, MANUFACTURER from VCACHE_VENDOR order by code, nom"
        Else
            sql = "select tiers.idtiers, tiers.nom, tiers.code from tiers right join $TABLE$ on $TABLE$.idtiers = tiers.idtiers join TIERSTYPETIERS t on t.IDTIERS = tiers.IDTIERS and t.IDTYPETIERS = 2 order by tiers.code, tiers.nom"
        End If
        Select Case type
            Case typeCacheTiers.Vendor
                tab = "infosFour"
                champsDate = "TIERS_VENDOR"

            Case typeCacheTiers.Customer, typeCacheTiers.Customer_exclu
                tab = "infosClient"
                champsDate = "TIERS_CUSTOMER_EXCLUSIVITY"
                dbt = dbAccess.executeRequeteSelect("select * from exclusivite_client", -1).Tables(0)
                dbt.TableName = "Exclu"

            Case Else
                Throw New Exception("WSVendor.getSimpleList: type inconnu")
        End Select

        sqlDate = sqlDate.Replace("$TABLE$", tab).Replace("$CHAMPSDATE$", champsDate)
        sql = sql.Replace("$TABLE$", tab)

        '<optimisation>

        Dim dateServeur As Date = CDate(dbAccess.executeRequeteSelectUnique(sqlDate, -1))

        dbAccess.closeBase()

        ' Dates are compared through ToString, so they match only to the precision of the current
        ' culture's default format: a server time of 10:15:30.250 and a cached 10:15:30 compare
        ' equal.
        If dateCache <> CDate(Nothing) AndAlso dateCache.ToString = dateServeur.ToString Then Return Nothing
        '</optimisation>


        dbAccess.openBase()

        ' Storing the round-tripped string drops what ToString drops, so the next call with the
        ' same server date compares equal.
        dateCache = CDate(dateServeur.ToString)

        Dim ds As DataSet = dbAccess.executeRequeteSelect(sql, -1)

        dbAccess.closeBase()

        ds.DataSetName = "arf"

        ' A copy is added because dbt still belongs to the DataSet it was read into, and a
        ' DataTable can sit in only one DataSet.
        If dbt IsNot Nothing Then ds.Tables.Add(dbt.Copy)

        Return New AMS_DBTools.CDatasetBinarySerializer(ds)

    End Function

    ''' <summary>
    ''' Reads only the server's CACHEDATE date for a tiers list, with the same type mapping as
    ''' getListeCacheTiers, and loads no data.
    ''' </summary>
    Public Function getCacheTiersDate(ByVal type As typeCacheTiers) As Date
        Dim sqlDate As String
        Dim champsDate As String
        Dim tab As String

        sqlDate = "select DATEOFLASTMODIFY from CACHEDATE where name = '$CHAMPSDATE$'"

        Select Case type
            Case typeCacheTiers.Vendor
                tab = "infosFour"
                champsDate = "TIERS_VENDOR"

            Case typeCacheTiers.Customer, typeCacheTiers.Customer_exclu
                tab = "infosClient"
                champsDate = "TIERS_CUSTOMER_EXCLUSIVITY"

            Case Else
                ' An unknown type is written to the Windows event log under the RSCache source
                ' before the exception is thrown.
                EventLog.WriteEntry("RSCache", "getListeTiers:unknow typeCache", EventLogEntryType.Error)
                Throw New Exception("WSVendor.getSimpleList: type inconnu")
        End Select

        sqlDate = sqlDate.Replace("$TABLE$", tab).Replace("$CHAMPSDATE$", champsDate)

        Dim dateServeur As Date
        dbAccess.openBase()
        dateServeur = CDate(dbAccess.executeRequeteSelectUnique(sqlDate, -1))
        dbAccess.closeBase()

        Return dateServeur
    End Function

    ''' <summary>
    ''' Each entry's dt field is passed by reference, so getListeCacheSimple updates it in place,
    ''' and datas becomes Nothing for lists already current. Only Condition, Devise, Famille,
    ''' Maintenance, RelationTypeAlternate and Uom are handled. Depot, Certification or any other
    ''' type stops the loop with an exception, leaving the earlier entries already refreshed.
    ''' </summary>
    Public Sub ListOfCacheToRefresh_Refresh(ByRef liste() As CCacheDatas)
        For Each cache As CCacheDatas In liste
            Select Case cache.type
                Case TypeCacheSimple.Condition
                    cache.datas = getListeCacheSimple(cache.dt, TypeCacheSimple.Condition)
                Case TypeCacheSimple.Devise
                    cache.datas = getListeCacheSimple(cache.dt, TypeCacheSimple.Devise)
                Case TypeCacheSimple.Famille
                    cache.datas = getListeCacheSimple(cache.dt, TypeCacheSimple.Famille)
                Case TypeCacheSimple.Maintenance
                    cache.datas = getListeCacheSimple(cache.dt, TypeCacheSimple.Maintenance)
                Case TypeCacheSimple.RelationTypeAlternate
                    cache.datas = getListeCacheSimple(cache.dt, TypeCacheSimple.RelationTypeAlternate)
                Case TypeCacheSimple.Uom
                    cache.datas = getListeCacheSimple(cache.dt, TypeCacheSimple.Uom)
                Case Else
                    Throw New Exception("RSCache.ListOfCache_Refresh : type non géré.")
            End Select
        Next
    End Sub

    ''' <summary>Retourne le nom du service tel qu'il sera inscrit dans le Working Set.</summary>
    ''' <returns>Nom du Service.</returns>
    Public Overrides Function GetServiceName() As String
        Return Me.ToString
    End Function
End Class

Namespace Constantes
    ''' <summary>
    ''' Fixed ids and enumerations shared through the Constantes namespace, which RSCache imports.
    ''' </summary>
    Public Module Divers
        Public Const IDUOMDEFAUT As Integer = 1

        Public Const ID_DEFAULT_LOCALISATION As Integer = 1

#Region "DeliveryOptions"
        Public Enum DeliveryOption
            Collected = 1 'Reprise directe
            Shipped = 2 ' un coursier, un réprésentant, ...
            HandDelivered = 3 'Livraison
            None = 4
        End Enum
#End Region

#Region "WorkFLowOrder"
        Public Enum ReceiptType
            Purchase = 1
            Inventory = 2
            KitFinished = 3
            KitCreating = 4
            Transfer = 5
            VariousFees = 6
            ReturnFromRepair = 7
        End Enum
        Public Enum DeliveryType
            Sale = 1
            ReturntoVendor = 2
            Inventory = 3
            Transfer = 4
            Exchange = 5 ' Decaprecated: not managed
            DropShipment = 6
            KitCreating = 7 'Create a kit
            KitFinished = 8 'Isn't a kit and have a Kit Prop to get the item Kit
            ReturnToBeRepaired = 9
        End Enum

        ''' <summary>
        ''' Starts at 0, whereas the other enumerations in this module start at 1.
        ''' </summary>
        Public Enum DropshipType
            StoreOutlet1 = 0
            StoreOutlet2 = 1
            DirectlyToCustomer = 2
        End Enum
#End Region

    End Module
End Namespace
