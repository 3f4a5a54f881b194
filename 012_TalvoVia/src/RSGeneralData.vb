' Serves the application's reference lists and a few related records (characteristics, trays,
' units, document numbers, misc settings) through one class. Most public methods open the shared
' dbAccess connection, set the Table field to a CTable for the requested TypeParametre, do their
' reads or writes, and close the connection before returning. Writes run inside a transaction
' started on dbAccess. A DuplicateNameException rolls back and is reported as -1, while any other
' exception rolls back and is rethrown. Batch deletes and saveMulti log per-item refusals in
' ERREUR under one session number and return that number negated, so 0 means every item went
' through.
Imports System
Imports System.Data
Imports AMS_DBTools
Imports System.Runtime.Remoting.Lifetime
''' <summary>
''' Classe permettant de gérer les données Paramètres
''' </summary>
Public Class RSGeneralData
    Inherits RSSPM

    ''' <summary>
    ''' Each method that uses Table first replaces it with a CTable built from a table name, its key
    ''' column, its label column and sometimes a further comma-separated column list. It then binds
    ''' the CTable to dbAccess with setAccesBD before any call on it.
    ''' </summary>
    Private Table As CTable
    ''' <summary>
    ''' Every helper in this class (Table, Tool, CCharacteristic, CTray, CUOMBase) is bound to this
    ''' one instance with setAccesBD. They therefore all work through the connection and the
    ''' transaction property that the calling method sets up here.
    ''' </summary>
    Private dbAccess As New CDBAccess
    ''' <summary>
    ''' Each method that uses Tool rebinds it to dbAccess after openBase, before calling getFirstID
    ''' or CreerRequeteFiltre.
    ''' </summary>
    Private Tool As New CTools
    Private Parametre As TypeParametre
    ''' <summary>
    ''' Values 0 to 43 are the distinct kinds; every member after VendorCategory is an alias set
    ''' equal to one of them. A Select Case on an alias such as Ata or TVA therefore lands in the
    ''' Case for ATAChapter or VAT, and ToString on such a value may give either name. A new kind
    ''' needs a number not yet used, or it merges with an existing one.
    ''' </summary>
    Public Enum TypeParametre As Integer
        ATAChapter = 0
        Characteristic = 1
        CertifCode = 2
        Certification = 3
        CertifType = 4
        Commentaire = 5
        Cond = 6
        Country = 7
        Cost = 8
        Currency = 9
        CustomerCategory = 10
        CustomTariffHeading = 11
        DelayPayment = 12
        Department = 13
        Description = 14
        Documentation = 15
        Effectivity = 16
        Family = 17
        FinalCheckListItem = 18
        ImportLicence = 19
        Incoterm = 20
        Job = 21
        Localisation = 22
        Maintenance = 23
        MilitarySpec = 24
        MiscParam = 25
        ModePayment = 26
        NATOSpec = 27
        OtherSpec = 28
        PriorityLevel = 29
        ReceivingCheckListItem = 30
        RelationTypeAlternate = 31
        Reliability = 32
        Status = 33
        Tray = 34
        Trace = 35
        TypeAlternate = 36
        TypeDelivery = 37
        TypeReceipt = 38
        TypeDeliveryModifiable = 39
        TypeReceiptModifiable = 40
        UOM = 41
        VAT = 42
        VendorCategory = 43
        ' Names used by the client, on the values above where they mean the same.
        Ata = ATAChapter
        Caracteristique = Characteristic
        CertificationCode = CertifCode
        CodeQualification = CertifCode
        TYPE_CERTIFSELECTED = CertifCode
        CERTIFCAT = CertifType
        TypeQualification = CertifType
        COMMENT = Commentaire
        Comments = Commentaire
        Condition = Cond
        Conditionnement = Cond
        Type_Frais = Cost
        DEVISE = Currency
        DEVISES = Currency
        CodeDevise = Currency
        CAT_SOL_CUSTOMER_CATEGORY = CustomerCategory
        CustomTariff = CustomTariffHeading
        NatureDouanes = CustomTariffHeading
        TariffHeading = CustomTariffHeading
        DELAIS_PAIEMENT = DelayPayment
        Departement = Department
        Fonction = Department
        Intitule = Description
        Quotation_Effectivite = Effectivity
        Famille = Family
        Final = FinalCheckListItem
        LicenceImport = ImportLicence
        Incoterms = Incoterm
        Metier = Job
        Location = Localisation
        Maint = Maintenance
        TypeMaintenance = Maintenance
        MilSpec = MilitarySpec
        MillitarySpec = MilitarySpec
        NormeMil = MilitarySpec
        Paiement = ModePayment
        TypePaiement = ModePayment
        NormeNATO = NATOSpec
        NormeAutre = OtherSpec
        Criticite = PriorityLevel
        Receiving = ReceivingCheckListItem
        Rcptg = ReceivingCheckListItem
        Reception = ReceivingCheckListItem
        TypeAlternateRelation = RelationTypeAlternate
        Credibilite = Reliability
        Fiabilite = Reliability
        TYPE_PREVENTION = Reliability
        CodeTrace = Trace
        Traceur = Trace
        TypeAlternatif = TypeAlternate
        Delivery = TypeDelivery
        DeliveryType = TypeDelivery
        Parametre_TypeSortie = TypeDelivery
        Receipt = TypeReceipt
        ReceiptType = TypeReceipt
        TYPEHREF_RECEPTION = TypeReceipt
        UOMPN = UOM
        UnitValue = UOM
        UniteDeBase = UOM
        TYPE_UOM = UOM
        TVA = VAT
        VENDOR_CATEGORY = VendorCategory
    End Enum

    ''' <summary>
    ''' Chooses which yes/no column of TYPEINTERCHANGE modifyBoolPtyTypeAlternate writes:
    ''' NotInterchangeable maps to BLOQUANT, and Unknown maps to INCONNU.
    ''' </summary>
    Public Enum PtyTypeAlternate As Integer
        NotInterchangeable = 0
        Unknown = 1
    End Enum

    ''' <summary>
    ''' Returns every row of the jours table, ordered by id, with the connection opened and closed
    ''' around the single query.
    ''' </summary>
    Public Function getDatasetJours() As DataSet
        Dim res As DataSet
        Dim cmd As String
        cmd = "select * from jours order by id asc"
        dbAccess.openBase()
        res = dbAccess.executeRequeteSelect(cmd)
        dbAccess.closeBase()

        Return res
    End Function

    ''' <summary>
    ''' Reverses what reserveNumdoc records for a number: it puts dispo back to 1 and resa to 0 on
    ''' the numdoc row with that key.
    ''' </summary>
    Public Sub annuleReservationNumdoc(ByVal idNumdoc As Integer)
        Dim cmd As String
        cmd = "update numdoc set dispo = 1, resa = 0 where idnumdoc = " & idNumdoc
        dbAccess.openBase()
        dbAccess.executeRequeteAction(cmd)
        dbAccess.closeBase()
    End Sub

    ''' <summary>
    ''' Reads the sub-type of the given format and takes a new key from Tool.getFirstID. It then
    ''' inserts a numdoc row of six positional values (key, format, number text, user, server time
    ''' from getdate(), sub-type) and returns the new key. The insert depends on the column order of
    ''' numdoc, so a change there must be mirrored in this statement.
    ''' </summary>
    Public Function reserveNumdoc(ByVal idFormat As Integer, ByVal numdoc As String, ByVal idUser As Integer) As Integer
        Dim idNumdoc As Integer
        Dim sousDoc As Integer
        Dim cmd As String
        dbAccess.openBase()
        ' Tool is bound after openBase so that getFirstID reads through the open connection.
        Tool.setAccesBD(dbAccess)
        sousDoc = dbAccess.executeRequeteSelectUnique("select top 1 idsoustypedoc from format where idformat = " & idFormat)
        idNumdoc = Tool.getFirstID("NUMDOC", "IDNUMDOC")

        ' Single quotes in numdoc are doubled, so a number such as AB'12 stays one SQL string
        ' literal.
        cmd = "insert into numdoc values (" & idNumdoc & ", " & idFormat & ", '" & Replace(numdoc, "'", "''") & "', " & idUser & ", getdate(), " & sousDoc & ")"

        dbAccess.executeRequeteAction(cmd)
        dbAccess.closeBase()
        Return idNumdoc
    End Function

    ''' <summary>
    ''' Retourne la liste des éléments paramètres suivant le TypeParamètre
    ''' </summary>
    ''' <param name="TypeParametre">Le type de paramètre demandé</param>
    ''' <returns>DataSet de la liste des paramètres chargée dans la table de la classe</returns>
    Public Function getListe(ByVal TypeParametre As TypeParametre) As DataSet
        Dim res As New DataSet
        dbAccess.openBase()
        ' The Finally block runs closeBase even when a query throws; the exception still reaches
        ' the caller.
        Try

        ' There are two paths. Kinds backed by one simple table only set Table here and are read
        ' by Table.getListe after the Select. Kinds needing joins, filters or special columns fill
        ' res with their own query, and each of them must also be named in the exclusion test
        ' after End Select.
        Select Case TypeParametre
            Case TypeParametre.ATAChapter
                Table = New CTable("CHAPITREATA", "IDCHAPITREATA", "LIBELLE")
            Case TypeParametre.Characteristic
                ' Characteristic lists come from CCharacteristic.getListe, run on the same open
                ' connection.
                Dim carac As New CCharacteristic
                carac.setAccesBD(dbAccess)
                res = carac.getListe
            Case TypeParametre.Certification
                Table = New CTable("CERTIFICATION", "IDCERTIFICATION", "LIBELLE")
            Case TypeParametre.CertifType
                Table = New CTable("CERTIFFOURCAT", "IDCERTIFFOURCAT", "LIBELLE")
            Case TypeParametre.CertifCode
                ' Lists each certification code with its category. The LIBELLE of each table is
                ' aliased to its table name, so the columns are IDCERTIFFOURCODE, IDCERTIFFOURCAT,
                ' CERTIFFOURCODE, CERTIFFOURCAT and PREVENTION, sorted by code label.
                res = dbAccess.executeRequeteSelect("SELECT CERTIFFOURCODE.IDCERTIFFOURCODE, CERTIFFOURCAT.IDCERTIFFOURCAT, CERTIFFOURCODE.LIBELLE AS CERTIFFOURCODE, CERTIFFOURCAT.LIBELLE AS CERTIFFOURCAT, CERTIFFOURCODE.PREVENTION FROM CERTIFFOURCODE INNER JOIN CERTIFFOURCAT ON CERTIFFOURCODE.IDCERTIFFOURCAT = CERTIFFOURCAT.IDCERTIFFOURCAT ORDER BY CERTIFFOURCODE ASC")
            Case TypeParametre.Commentaire
                Table = New CTable("COMMENTAIRE", "IDCOMMENTAIRE", "TITRE")
            Case TypeParametre.Cond
                ' The fourth CTable argument carries extra columns, ILS_PARTSBASE here. save and
                ' delete build COND without it, while saveDoubleElement and modifyDoubleElement
                ' include it.
                Table = New CTable("COND", "IDCOND", "LIBELLE", "ILS_PARTSBASE")
            Case TypeParametre.Cost
                Table = New CTable("FRAIS", "IDFRAIS", "LIBELLE")
            Case TypeParametre.Currency
                Table = New CTable("DEVISE", "IDDEVISE", "LIBELLE", "TAUXSECU")
            Case TypeParametre.CustomTariffHeading
                Table = New CTable("TITRETARIF", "IDTITRETARIF", "LIBELLE")
            Case TypeParametre.DelayPayment
                Table = New CTable("DELAISPAIEMENT", "IDDELAISPAIEMENT", "LIBELLE")
            Case TypeParametre.Description
                Table = New CTable("DESCRIPTION", "IDDESCRIPTION", "LIBELLE")
            Case TypeParametre.Documentation
                Table = New CTable("DOCUMENTATION", "IDDOCUMENTATION", "LIBELLE")
            Case TypeParametre.Trace
                Table = New CTable("Trace", "idTrace", "Trace")
            Case TypeParametre.Effectivity
                Table = New CTable("EFFECTIVITE", "IDEFFECTIVITE", "LIBELLE")
            Case TypeParametre.Family
                Table = New CTable("FAMILLE", "IDFAMILLE", "LIBELLE")
            Case TypeParametre.ImportLicence
                Table = New CTable("LICENCEIMPORT", "IDLICENCEIMPORT", "LIBELLE")
            Case TypeParametre.Localisation
                Table = New CTable("LOCALISATION", "IDLOCALISATION", "LIBELLE")
            Case TypeParametre.Maintenance
                Table = New CTable("TYPEACTIONMAINT", "IDTYPEACTIONMAINT", "LIBELLE")
            Case TypeParametre.MilitarySpec
                Table = New CTable("MILSPEC", "IDMILSPEC", "LIBELLE")
            Case TypeParametre.ModePayment
                Table = New CTable("MODEPAIEMENT", "IDMODEPAIEMENT", "LIBELLE")
            Case TypeParametre.NATOSpec
                Table = New CTable("OTANSPEC", "IDOTANSPEC", "LIBELLE")
            Case TypeParametre.OtherSpec
                Table = New CTable("AUTRESPEC", "IDAUTRESPEC", "LIBELLE")
            Case TypeParametre.Reliability
                Table = New CTable("CREDIBILITE", "IDCREDIBILITE", "LIBELLE", "PREVENTION")
            Case TypeParametre.Job
                Table = New CTable("PRESTATION", "IDPRESTATION", "LIBELLE")
            Case TypeParametre.UOM
                ' UOM reads three extra columns (DEFAUT, UNITEMESURE, COEF) passed as one
                ' comma-separated string.
                Table = New CTable("UOM", "IDUOM", "LIBELLE", "DEFAUT, UNITEMESURE , COEF")
            Case TypeParametre.VAT
                Table = New CTable("TVA", "IDTVA", "LIBELLE")
            Case TypeParametre.Department
                Table = New CTable("DEPARTEMENT", "IDDEPARTEMENT", "LIBELLE")
            Case TypeParametre.Incoterm
                ' Incoterm is listed with SIGLE as the label column and LIBELLE as the extra one,
                ' the reverse of the order delete and saveDoubleElement use.
                Table = New CTable("INCOTERM", "IDINCOTERM", "SIGLE", "LIBELLE")
            Case TypeParametre.TypeAlternate
                Table = New CTable("TYPEINTERCHANGE", "IDTYPEINTERCHANGE", "LIBELLE", "BLOQUANT, INCONNU")
            Case TypeParametre.PriorityLevel
                ' Priority levels are sorted by DEFAUT descending, not by label, so the rows with
                ' the highest DEFAUT come first.
                res = dbAccess.executeRequeteSelect("SELECT CRITICITE.IDCRITICITE, CRITICITE.LIBELLE FROM CRITICITE ORDER BY DEFAUT DESC")
            Case TypeParametre.ReceivingCheckListItem
                ' ISNULL turns a missing NEUTRE into 0, so every row carries a value. ACTIF is
                ' returned as stored, and rows with either ACTIF value are listed.
                res = dbAccess.executeRequeteSelect("SELECT INSPECTIONE.IDINSPECTION, INSPECTIONE.LIBELLE, INSPECTIONE.VALEURDEF, ISNULL(INSPECTIONE.NEUTRE, 0) AS NEUTRE, ACTIF FROM INSPECTIONE")
            Case TypeParametre.FinalCheckListItem
                res = dbAccess.executeRequeteSelect("SELECT INSPECTIONS.IDINSPECTION, INSPECTIONS.LIBELLE, INSPECTIONS.VALEURDEF, ISNULL(INSPECTIONS.NEUTRE, 0) AS NEUTRE, ACTIF FROM INSPECTIONS")
            Case TypeParametre.RelationTypeAlternate
                ' The table is joined to itself on IDRECIPROCITE to show the paired label as
                ' LIBELLERECIPROCITE. Because it is an INNER JOIN, a relation whose IDRECIPROCITE
                ' matches no row is left out. saveRelationTypeAlternate fills IDRECIPROCITE for
                ' every row it creates, using the row's own key for a one-row relation.
                res = dbAccess.executeRequeteSelect("SELECT RELATIONTYPEINTERCHANGE.IDRELATION, RELATIONTYPEINTERCHANGE.LIBELLE, RELATIONTYPEINTERCHANGE.IDRECIPROCITE, RELATIONTYPEINTERCHANGE2.LIBELLE AS LIBELLERECIPROCITE, RELATIONTYPEINTERCHANGE.IDTYPE1, RELATIONTYPEINTERCHANGE.IDTYPE2 FROM RELATIONTYPEINTERCHANGE INNER JOIN RELATIONTYPEINTERCHANGE AS RELATIONTYPEINTERCHANGE2 ON RELATIONTYPEINTERCHANGE2.IDRELATION = RELATIONTYPEINTERCHANGE.IDRECIPROCITE")
            Case TypeParametre.CustomerCategory
                ' Customer and vendor categories share CATEGORIE. They are told apart only by the
                ' TYPETIERS row they point to: the one whose LIBELLE is 'C' here and 'F' in the
                ' next case.
                res = dbAccess.executeRequeteSelect("SELECT CATEGORIE.IDCATEGORIE, CATEGORIE.LIBELLE FROM CATEGORIE INNER JOIN TYPETIERS ON CATEGORIE.IDTYPETIERS = TYPETIERS.IDTYPETIERS WHERE TYPETIERS.LIBELLE = 'C' ORDER BY CATEGORIE.LIBELLE ASC")
            Case TypeParametre.VendorCategory
                res = dbAccess.executeRequeteSelect("SELECT CATEGORIE.IDCATEGORIE, CATEGORIE.LIBELLE FROM CATEGORIE INNER JOIN TYPETIERS ON CATEGORIE.IDTYPETIERS = TYPETIERS.IDTYPETIERS WHERE TYPETIERS.LIBELLE = 'F' ORDER BY CATEGORIE.LIBELLE ASC")
            Case TypeParametre.TypeDeliveryModifiable
                ' The Modifiable variants drop rows with LOCK = 1. A row whose LOCK is NULL is
                ' dropped too, because NULL <> 1 is not true in SQL.
                res = dbAccess.executeRequeteSelect("SELECT TYPES.IDTYPES, TYPES.LIBELLE FROM TYPES WHERE LOCK <> 1")
            Case TypeParametre.TypeReceiptModifiable
                res = dbAccess.executeRequeteSelect("SELECT TYPEE.IDTYPEE, TYPEE.LIBELLE FROM TYPEE WHERE LOCK <> 1")
            Case TypeParametre.TypeReceipt
                res = dbAccess.executeRequeteSelect("SELECT TYPEE.IDTYPEE, TYPEE.LIBELLE FROM TYPEE")
            Case TypeParametre.TypeDelivery
                res = dbAccess.executeRequeteSelect("SELECT TYPES.IDTYPES, TYPES.LIBELLE FROM TYPES")
            Case TypeParametre.Tray
                ' Each tray's site is shown as CODE, ' - ', NOM; for example, code S1 and name
                ' North give 'S1 - North'. The INNER JOINs leave out trays whose site, department
                ' or sub-type has no matching row.
                res = dbAccess.executeRequeteSelect("SELECT BANETTE.IDBANETTE, BANETTE.LIBELLE, TIERS.CODE + ' - ' + TIERS.NOM AS SITE, DEPARTEMENT.LIBELLE AS DEPARTEMENT, SOUSTYPEDOC.LIBELLE AS SOUSTYPEDOC FROM BANETTE INNER JOIN TIERS ON BANETTE.IDSITE = TIERS.IDTIERS INNER JOIN DEPARTEMENT ON BANETTE.IDDEPARTEMENT = DEPARTEMENT.IDDEPARTEMENT INNER JOIN SOUSTYPEDOC ON BANETTE.IDSOUSTYPEDOC = SOUSTYPEDOC.IDSOUSTYPEDOC")
            Case TypeParametre.MiscParam
                ' Builds a two-table DataSet: PARAMDIVERS, with one row per DONNEEDIVERS entry,
                ' and PTEPARAMDIVERS, with their properties and values. The relation
                ' ParamDiversPte links them so callers can move from a parent row to its child
                ' rows.
                Dim Table1, Table2 As DataTable

                ' Copy is needed because the table already belongs to the DataSet returned by
                ' executeRequeteSelect, and ADO.NET will not add it to a second DataSet. The
                ' renaming gives the fixed names the relation below looks up.
                Table1 = dbAccess.executeRequeteSelect("SELECT DONNEEDIVERS.IDDONNEEDIVERS AS IDPARAMDIVERS, DONNEEDIVERS.NOM AS PARAMDIVERS FROM DONNEEDIVERS").Tables(0).Copy
                Table1.TableName = "PARAMDIVERS"

                Table2 = dbAccess.executeRequeteSelect("SELECT PTEDONNEEDIVERS.IDPTEDONNEEDIVERS AS IDPTEPARAMDIVERS, PTEDONNEEDIVERS.IDDONNEEDIVERS AS IDPARAMDIVERS, PTEDONNEEDIVERS.NOM AS PTEPARAMDIVERS, PTEDONNEEDIVERS.VALEUR FROM PTEDONNEEDIVERS").Tables(0).Copy
                Table2.TableName = "PTEPARAMDIVERS"

                res.Tables.Add(Table1)
                res.Tables.Add(Table2)
                ' This overload of Relations.Add also creates a unique constraint on
                ' PARAMDIVERS.IDPARAMDIVERS and a foreign key on the child column. A property row
                ' whose IDDONNEEDIVERS has no parent therefore makes this line throw, and Finally
                ' still closes the connection.
                res.Relations.Add("ParamDiversPte", res.Tables("PARAMDIVERS").Columns("IDPARAMDIVERS"), res.Tables("PTEPARAMDIVERS").Columns("IDPARAMDIVERS"))
        End Select

        ' Names the fourteen kinds that filled res themselves; for every other kind,
        ' Table.getListe replaces res. A new direct-query case must be added to this list, or its
        ' result is overwritten here.
        If TypeParametre <> TypeParametre.CertifCode And TypeParametre <> TypeParametre.PriorityLevel And TypeParametre <> TypeParametre.CustomerCategory And TypeParametre <> TypeParametre.VendorCategory And TypeParametre <> TypeParametre.MiscParam And TypeParametre <> TypeParametre.RelationTypeAlternate And TypeParametre <> TypeParametre.ReceivingCheckListItem And TypeParametre <> TypeParametre.FinalCheckListItem And TypeParametre <> TypeParametre.TypeDeliveryModifiable And TypeParametre <> TypeParametre.TypeReceiptModifiable And TypeParametre <> TypeParametre.TypeDelivery And TypeParametre <> TypeParametre.TypeReceipt And TypeParametre <> TypeParametre.Tray And TypeParametre <> TypeParametre.Characteristic Then
            Table.setAccesBD(dbAccess)
            res = Table.getListe
        End If
        Finally
            dbAccess.closeBase()
        End Try
        Return res
    End Function

    ''' <summary>
    ''' Sauvegarde d'un élément simple
    ''' </summary>
    ''' <param name="TypeParametre">Type de paramètre sauvegardé</param>
    ''' <param name="Element">Nom de l'élément</param>
    ''' <param name="IDUser">L'identifiant de l'utilisateur</param>
    ''' <returns>int contenant l'ID du nouvel élément ajouté, ou -1 si l'élèment existe deja</returns>
    Public Function save(ByVal TypeParametre As TypeParametre, ByVal Element As String, ByVal IDUser As Integer) As Integer
        ' supp holds column names and suppValue the matching values, position by position.
        ' Type-specific columns are added in the Select, and the label column is appended last
        ' once the transaction has started.
        Dim supp As New ArrayList
        Dim suppValue As New ArrayList
        Dim res As Integer
        Select Case TypeParametre
            Case TypeParametre.ATAChapter
                Table = New CTable("CHAPITREATA", "IDCHAPITREATA", "LIBELLE")
            Case TypeParametre.Certification
                Table = New CTable("CERTIFICATION", "IDCERTIFICATION", "LIBELLE")
            Case TypeParametre.CertifType
                Table = New CTable("CERTIFFOURCAT", "IDCERTIFFOURCAT", "LIBELLE")
            Case TypeParametre.Cond
                Table = New CTable("COND", "IDCOND", "LIBELLE")
            Case TypeParametre.Cost
                Table = New CTable("FRAIS", "IDFRAIS", "LIBELLE")
            Case TypeParametre.CustomTariffHeading
                Table = New CTable("TITRETARIF", "IDTITRETARIF", "LIBELLE")
            Case TypeParametre.DelayPayment
                Table = New CTable("DELAISPAIEMENT", "IDDELAISPAIEMENT", "LIBELLE")
            Case TypeParametre.Description
                Table = New CTable("DESCRIPTION", "IDDESCRIPTION", "LIBELLE")
            Case TypeParametre.Documentation
                Table = New CTable("DOCUMENTATION", "IDDOCUMENTATION", "LIBELLE")
            Case TypeParametre.Trace
                Table = New CTable("Trace", "idTrace", "Trace")
            Case TypeParametre.Effectivity
                Table = New CTable("EFFECTIVITE", "IDEFFECTIVITE", "LIBELLE")
            Case TypeParametre.Family
                Table = New CTable("FAMILLE", "IDFAMILLE", "LIBELLE")
            Case TypeParametre.ImportLicence
                Table = New CTable("LICENCEIMPORT", "IDLICENCEIMPORT", "LIBELLE")
            Case TypeParametre.Localisation
                Table = New CTable("LOCALISATION", "IDLOCALISATION", "LIBELLE")
            Case TypeParametre.Maintenance
                Table = New CTable("TYPEACTIONMAINT", "IDTYPEACTIONMAINT", "LIBELLE")
            Case TypeParametre.MilitarySpec
                Table = New CTable("MILSPEC", "IDMILSPEC", "LIBELLE")
            Case TypeParametre.ModePayment
                Table = New CTable("MODEPAIEMENT", "IDMODEPAIEMENT", "LIBELLE")
            Case TypeParametre.NATOSpec
                Table = New CTable("OTANSPEC", "IDOTANSPEC", "LIBELLE")
            Case TypeParametre.OtherSpec
                Table = New CTable("AUTRESPEC", "IDAUTRESPEC", "LIBELLE")
            Case TypeParametre.Reliability
                Table = New CTable("CREDIBILITE", "IDCREDIBILITE", "LIBELLE", "PREVENTION")
            Case TypeParametre.Job
                Table = New CTable("PRESTATION", "IDPRESTATION", "LIBELLE")
            Case TypeParametre.VAT
                Table = New CTable("TVA", "IDTVA", "LIBELLE")
            Case TypeParametre.Department
                Table = New CTable("DEPARTEMENT", "IDDEPARTEMENT", "LIBELLE")
            Case TypeParametre.UOM
                Table = New CTable("UOM", "IDUOM", "LIBELLE")
            Case TypeParametre.TypeAlternate
                Table = New CTable("TYPEINTERCHANGE", "IDTYPEINTERCHANGE", "LIBELLE", "BLOQUANT, INCONNU")
            ' Both the plain and Modifiable receipt kinds write to TYPEE with LOCK 0. Since the
            ' Modifiable list keeps rows whose LOCK is not 1, a row added here shows in both
            ' lists.
            Case TypeParametre.TypeReceiptModifiable, TypeParametre.TypeReceipt
                Table = New CTable("TYPEE", "IDTYPEE", "LIBELLE", "LOCK")
                supp.Add("LOCK")
                suppValue.Add("0")
            Case TypeParametre.TypeDeliveryModifiable, TypeParametre.TypeDelivery
                Table = New CTable("TYPES", "IDTYPES", "LIBELLE", "LOCK")
                supp.Add("LOCK")
                suppValue.Add("0")
            Case TypeParametre.ReceivingCheckListItem
                ' A new check-list item starts with VALEURDEF 0 and ACTIF 1. Once the label is
                ' appended below, supp reads VALEURDEF, ACTIF, LIBELLE and suppValue reads "0",
                ' "1", Element.
                Table = New CTable("INSPECTIONE", "IDINSPECTION", "LIBELLE", "VALEURDEF")
                supp.Add("VALEURDEF")
                suppValue.Add("0")
                supp.Add("ACTIF")
                suppValue.Add("1")
            Case TypeParametre.FinalCheckListItem
                Table = New CTable("INSPECTIONS", "IDINSPECTION", "LIBELLE", "VALEURDEF")
                supp.Add("VALEURDEF")
                suppValue.Add("0")
                supp.Add("ACTIF")
                suppValue.Add("1")
        End Select


        dbAccess.openBase()
        ' The transaction is set on dbAccess before Table is bound, and the Commit or Rollback
        ' below ends it. closeBase in Finally runs on success and on every failure path.
        dbAccess.transaction = dbAccess.connection.BeginTransaction
        Table.setAccesBD(dbAccess)
        Try
            ' The Trace table keeps its label in a column named Trace, not LIBELLE, matching the
            ' third CTable argument for that kind.
            If TypeParametre = TypeParametre.Trace Then
                supp.Add("Trace")
            Else
                supp.Add("LIBELLE")
            End If
            suppValue.Add(Element)
            ' Table.save returns the new row's key, which is handed back to the caller. After
            ' rollback, a DuplicateNameException becomes -1, and any other exception is rethrown.
            res = Table.save(supp, suppValue, IDUser)
            dbAccess.transaction.Commit()
        Catch ex As DuplicateNameException
            dbAccess.transaction.Rollback()
            res = -1
        Catch Ex As Exception
            dbAccess.transaction.Rollback()
            Throw Ex
        Finally
            dbAccess.closeBase()
        End Try
        Return res
    End Function

    ''' <summary>
    ''' Modifie un élément simple
    ''' </summary>
    ''' <param name="TypeParametre">Le type de paramètre modifié</param>
    ''' <param name="IDElement">L'identifiant de l'élément</param>
    ''' <param name="Element">Le nouveau nom de l'élément</param>
    ''' <param name="IDUser">L'identifiant de l'utilisateur</param>
    ''' <returns>-1 si l'élément existe déjà</returns>
    Public Function modify(ByVal TypeParametre As TypeParametre, ByVal IDElement As Integer, ByVal Element As String, ByVal IDUser As Integer) As Integer
        ' Uses the same column/value pairing as save, keyed by IDElement. The return value is
        ' never set on success, so the caller gets 0 then, and -1 when a DuplicateNameException
        ' signals a taken label.
        Dim supp As New ArrayList
        Dim suppValue As New ArrayList
        Select Case TypeParametre
            Case TypeParametre.ATAChapter
                Table = New CTable("CHAPITREATA", "IDCHAPITREATA", "LIBELLE")
            Case TypeParametre.Certification
                Table = New CTable("CERTIFICATION", "IDCERTIFICATION", "LIBELLE")
            Case TypeParametre.CertifType
                Table = New CTable("CERTIFFOURCAT", "IDCERTIFFOURCAT", "LIBELLE")
            Case TypeParametre.Cost
                Table = New CTable("FRAIS", "IDFRAIS", "LIBELLE")
            Case TypeParametre.CustomTariffHeading
                Table = New CTable("TITRETARIF", "IDTITRETARIF", "LIBELLE")
            Case TypeParametre.DelayPayment
                Table = New CTable("DELAISPAIEMENT", "IDDELAISPAIEMENT", "LIBELLE")
            Case TypeParametre.Description
                Table = New CTable("DESCRIPTION", "IDDESCRIPTION", "LIBELLE")
            Case TypeParametre.Documentation
                Table = New CTable("DOCUMENTATION", "IDDOCUMENTATION", "LIBELLE")
            Case TypeParametre.Trace
                Table = New CTable("TRACE", "idTrace", "Trace")
            Case TypeParametre.Effectivity
                Table = New CTable("EFFECTIVITE", "IDEFFECTIVITE", "LIBELLE")
            Case TypeParametre.Family
                Table = New CTable("FAMILLE", "IDFAMILLE", "LIBELLE")
            Case TypeParametre.ImportLicence
                Table = New CTable("LICENCEIMPORT", "IDLICENCEIMPORT", "LIBELLE")
            Case TypeParametre.Localisation
                Table = New CTable("LOCALISATION", "IDLOCALISATION", "LIBELLE")
            Case TypeParametre.Maintenance
                Table = New CTable("TYPEACTIONMAINT", "IDTYPEACTIONMAINT", "LIBELLE")
            Case TypeParametre.MilitarySpec
                Table = New CTable("MILSPEC", "IDMILSPEC", "LIBELLE")
            Case TypeParametre.ModePayment
                Table = New CTable("MODEPAIEMENT", "IDMODEPAIEMENT", "LIBELLE")
            Case TypeParametre.NATOSpec
                Table = New CTable("OTANSPEC", "IDOTANSPEC", "LIBELLE")
            Case TypeParametre.OtherSpec
                Table = New CTable("AUTRESPEC", "IDAUTRESPEC", "LIBELLE")
            Case TypeParametre.Reliability
                Table = New CTable("CREDIBILITE", "IDCREDIBILITE", "LIBELLE", "PREVENTION")
            Case TypeParametre.Job
                Table = New CTable("PRESTATION", "IDPRESTATION", "LIBELLE")
            Case TypeParametre.TypeAlternate
                Table = New CTable("TYPEINTERCHANGE", "IDTYPEINTERCHANGE", "LIBELLE")
            Case TypeParametre.VAT
                Table = New CTable("TVA", "IDTVA", "LIBELLE")
            Case TypeParametre.Department
                Table = New CTable("DEPARTEMENT", "IDDEPARTEMENT", "LIBELLE")
            Case TypeParametre.UOM
                Table = New CTable("UOM", "IDUOM", "LIBELLE")
            Case TypeParametre.ReceivingCheckListItem
                Table = New CTable("INSPECTIONE", "IDINSPECTION", "LIBELLE", "VALEURDEF, ACTIF")
            Case TypeParametre.FinalCheckListItem
                Table = New CTable("INSPECTIONS", "IDINSPECTION", "LIBELLE", "VALEURDEF, ACTIF")
            ' Every label change on a TYPEE or TYPES row also rewrites LOCK to 0, so the edited
            ' row appears in the Modifiable lists afterwards.
            Case TypeParametre.TypeReceiptModifiable, TypeParametre.TypeReceipt
                Table = New CTable("TYPEE", "IDTYPEE", "LIBELLE", "LOCK")
                supp.Add("LOCK")
                suppValue.Add("0")
            Case TypeParametre.TypeDeliveryModifiable, TypeParametre.TypeDelivery
                Table = New CTable("TYPES", "IDTYPES", "LIBELLE", "LOCK")
                supp.Add("LOCK")
                suppValue.Add("0")
        End Select

        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction
        Table.setAccesBD(dbAccess)
        Try
            If TypeParametre = TypeParametre.Trace Then
                supp.Add("Trace")
            Else
                supp.Add("LIBELLE")
            End If
            suppValue.Add(Element)
            ' In this class, calls to Table.modify that change a label pass True here. Calls that
            ' only change flags, answers, values or reciprocal links pass False.
            Table.modify(IDElement, supp, suppValue, True, IDUser)
            dbAccess.transaction.Commit()
        Catch ex As DuplicateNameException
            dbAccess.transaction.Rollback()
            modify = -1
        Catch Ex As Exception
            dbAccess.transaction.Rollback()
            Throw Ex
        Finally
            dbAccess.closeBase()
        End Try
    End Function

    ''' <summary>
    ''' Supression d'un élément simple
    ''' </summary>
    ''' <param name="TypeParametre">Le type de paramètre a supprimé</param>
    ''' <param name="IDElement">Le tableau contenant les identifiants</param>
    ''' <returns>0 si réussite, sinon l'opposé de l'identifiant de session des erreurs</returns>
    Public Function delete(ByVal TypeParametre As TypeParametre, ByVal IDElement() As Integer) As Integer
        ' Characteristic is handed to delCharacteristic, whose result is returned as is. Every
        ' other kind selects the table whose rows Table.delete removes by key.
        Select Case TypeParametre
            Case TypeParametre.ATAChapter
                Table = New CTable("CHAPITREATA", "IDCHAPITREATA", "LIBELLE")
            Case TypeParametre.Characteristic
                Return delCharacteristic(IDElement)
            Case TypeParametre.Certification
                Table = New CTable("CERTIFICATION", "IDCERTIFICATION", "LIBELLE")
            Case TypeParametre.CertifType
                Table = New CTable("CERTIFFOURCAT", "IDCERTIFFOURCAT", "LIBELLE")
            Case TypeParametre.CertifCode
                Table = New CTable("CERTIFFOURCODE", "IDCERTIFFOURCODE", "LIBELLE")
            Case TypeParametre.Cond
                Table = New CTable("COND", "IDCOND", "LIBELLE")
            Case TypeParametre.Cost
                Table = New CTable("FRAIS", "IDFRAIS", "LIBELLE")
            Case TypeParametre.Currency
                Table = New CTable("DEVISE", "IDDEVISE", "LIBELLE")
            Case TypeParametre.CustomTariffHeading
                Table = New CTable("TITRETARIF", "IDTITRETARIF", "LIBELLE")
            Case TypeParametre.DelayPayment
                Table = New CTable("DELAISPAIEMENT", "IDDELAISPAIEMENT", "LIBELLE")
            Case TypeParametre.Description
                Table = New CTable("DESCRIPTION", "IDDESCRIPTION", "LIBELLE")
            Case TypeParametre.Documentation
                Table = New CTable("DOCUMENTATION", "IDDOCUMENTATION", "LIBELLE")
            Case TypeParametre.Trace
                Table = New CTable("Trace", "idTrace", "Trace")
            Case TypeParametre.Effectivity
                Table = New CTable("EFFECTIVITE", "IDEFFECTIVITE", "LIBELLE")
            Case TypeParametre.Family
                Table = New CTable("FAMILLE", "IDFAMILLE", "LIBELLE")
            Case TypeParametre.ImportLicence
                Table = New CTable("LICENCEIMPORT", "IDLICENCEIMPORT", "LIBELLE")
            Case TypeParametre.Localisation
                Table = New CTable("LOCALISATION", "IDLOCALISATION", "LIBELLE")
            Case TypeParametre.Maintenance
                Table = New CTable("TYPEACTIONMAINT", "IDTYPEACTIONMAINT", "LIBELLE")
            Case TypeParametre.MilitarySpec
                Table = New CTable("MILSPEC", "IDMILSPEC", "LIBELLE")
            Case TypeParametre.ModePayment
                Table = New CTable("MODEPAIEMENT", "IDMODEPAIEMENT", "LIBELLE")
            Case TypeParametre.NATOSpec
                Table = New CTable("OTANSPEC", "IDOTANSPEC", "LIBELLE")
            Case TypeParametre.OtherSpec
                Table = New CTable("AUTRESPEC", "IDAUTRESPEC", "LIBELLE")
            Case TypeParametre.Reliability
                Table = New CTable("CREDIBILITE", "IDCREDIBILITE", "LIBELLE", "PREVENTION")
            Case TypeParametre.Job
                Table = New CTable("PRESTATION", "IDPRESTATION", "LIBELLE")
            Case TypeParametre.TypeAlternate
                Table = New CTable("TYPEINTERCHANGE", "IDTYPEINTERCHANGE", "LIBELLE")
            Case TypeParametre.RelationTypeAlternate
                Table = New CTable("RELATIONTYPEINTERCHANGE", "IDRELATION", "LIBELLE")
            Case TypeParametre.UOM
                Table = New CTable("UOM", "IDUOM", "LIBELLE")
            Case TypeParametre.VAT
                Table = New CTable("TVA", "IDTVA", "LIBELLE")
            Case TypeParametre.CustomerCategory
                Table = New CTable("CATEGORIE", "IDCATEGORIE", "LIBELLE")
            Case TypeParametre.VendorCategory
                Table = New CTable("CATEGORIE", "IDCATEGORIE", "LIBELLE", "REPAIR")
            Case TypeParametre.Department
                Table = New CTable("DEPARTEMENT", "IDDEPARTEMENT", "LIBELLE")
            Case TypeParametre.Incoterm
                Table = New CTable("INCOTERM", "IDINCOTERM", "LIBELLE", "SIGLE")
            Case TypeParametre.ReceivingCheckListItem
                Table = New CTable("INSPECTIONE", "IDINSPECTION", "LIBELLE", "VALEURDEF, ACTIF")
            Case TypeParametre.FinalCheckListItem
                Table = New CTable("INSPECTIONS", "IDINSPECTION", "LIBELLE", "VALEURDEF, ACTIF")
            Case TypeParametre.TypeReceiptModifiable, TypeParametre.TypeReceipt
                Table = New CTable("TYPEE", "IDTYPEE", "LIBELLE", "LOCK")
            Case TypeParametre.TypeDeliveryModifiable, TypeParametre.TypeDelivery
                Table = New CTable("TYPES", "IDTYPES", "LIBELLE", "LOCK")
            Case TypeParametre.Commentaire
                Table = New CTable("COMMENTAIRE", "IDCOMMENTAIRE", "TITRE", "LIBELLE")
            Case TypeParametre.Tray
                Table = New CTable("BANETTE", "IDBANETTE", "LIBELLE")
        End Select
        ' For each ID, err receives the list Table.delete returns, or Nothing. A non-empty list is
        ' logged to ERREUR instead of aborting, so one refused ID does not stop the others.
        Dim err As New ArrayList
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction
        Table.setAccesBD(dbAccess)
        Tool.setAccesBD(dbAccess)
        Try
            ' An empty IDElement array has an upper bound of -1, so the loop never runs and the
            ' method commits nothing and returns 0.
            For i As Integer = 0 To IDElement.GetUpperBound(0)
                err = Table.delete(IDElement(i))
                If err IsNot Nothing Then
                    If err.Count > 0 Then
                        ' The function's own return variable holds the error session. It stays 0
                        ' until the first message, which takes one IDSESSION from Tool.getFirstID,
                        ' and later messages in the call reuse it. For example, if getFirstID
                        ' gives 12 and IDs 4 and 9 each return one message, ERREUR gets two rows
                        ' with IDSESSION 12 and CHAMPS1 4 and 9, and the caller gets -12.
                        If delete = 0 Then
                            delete = Tool.getFirstID("ERREUR", "IDSESSION")
                        End If
                        For j As Integer = 0 To err.Count - 1
                            ' The message is wrapped in double quotes, with any double quote
                            ' inside it doubled, so it stays one literal in the INSERT.
                            dbAccess.executeRequeteAction("INSERT INTO ERREUR(IDSESSION, CHAMPS1, CHAMPS2) VALUES(" & delete & ", " & IDElement(i) & ", """ & Replace(CStr(err(j)), """", """""") & """)")
                        Next
                    End If
                End If
            Next
            ' One commit covers both the rows that were deleted and the ERREUR rows, so the log is
            ' readable by the time the method returns.
            dbAccess.transaction.Commit()
        Catch Ex As Exception
            dbAccess.transaction.Rollback()
            Throw Ex
        Finally
            dbAccess.closeBase()
        End Try

        ' Negating turns the session into the result: 0 when nothing was refused, otherwise a
        ' negative value naming the ERREUR session.
        Return -delete
    End Function

    Public Function saveDoubleElement(ByVal TypeParametre As TypeParametre, ByVal Element As String, ByVal Valeur2 As String, ByVal IDUser As Integer) As Integer
        ' The transaction starts before the Select, so the TYPETIERS lookup for categories runs on
        ' the same connection as the insert.
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction
        Dim Liste As New ArrayList
        Dim Valeur As New ArrayList
        Dim res As Integer
        ' Liste order decides where each value goes: Element fills Liste(0) and Valeur2 fills
        ' Liste(1). For Cond, Element fills ILS_PARTSBASE and Valeur2 the label. For Commentaire,
        ' Element is TITRE and Valeur2 is LIBELLE. For CertifCode, Valeur2 is the category key.
        Select Case TypeParametre
            Case TypeParametre.CertifCode
                Table = New CTable("CERTIFFOURCODE", "IDCERTIFFOURCODE", "LIBELLE")
                Liste.Add("LIBELLE")
                Liste.Add("IDCERTIFFOURCAT")
            Case TypeParametre.CustomerCategory
                ' For categories, the caller's Valeur2 is replaced by the key of the TYPETIERS row
                ' labelled 'C', so the category is tied to that row whatever was passed.
                Valeur2 = dbAccess.executeRequeteSelectUnique("SELECT IDTYPETIERS FROM TYPETIERS WHERE LIBELLE = 'C'")
                Table = New CTable("CATEGORIE", "IDCATEGORIE", "LIBELLE", "IDTYPETIERS")
                Liste.Add("LIBELLE")
                Liste.Add("IDTYPETIERS")
            Case TypeParametre.VendorCategory
                Valeur2 = dbAccess.executeRequeteSelectUnique("SELECT IDTYPETIERS FROM TYPETIERS WHERE LIBELLE = 'F'")
                Table = New CTable("CATEGORIE", "IDCATEGORIE", "LIBELLE", "IDTYPETIERS")
                Liste.Add("LIBELLE")
                Liste.Add("IDTYPETIERS")
            Case TypeParametre.Incoterm
                Table = New CTable("INCOTERM", "IDINCOTERM", "LIBELLE", "SIGLE")
                Liste.Add("LIBELLE")
                Liste.Add("SIGLE")
            Case TypeParametre.Currency
                Table = New CTable("DEVISE", "IDDEVISE", "LIBELLE", "TAUXSECU")
                Liste.Add("LIBELLE")
                Liste.Add("TAUXSECU")
            Case TypeParametre.Cond
                Table = New CTable("COND", "IDCOND", "LIBELLE", "ILS_PARTSBASE")
                Liste.Add("ILS_PARTSBASE")
                Liste.Add("LIBELLE")
            Case TypeParametre.Commentaire
                Table = New CTable("COMMENTAIRE", "IDCOMMENTAIRE", "TITRE", "LIBELLE")
                Liste.Add("TITRE")
                Liste.Add("LIBELLE")
        End Select

        Valeur.Add(Element)
        Valeur.Add(Valeur2)
        Table.setAccesBD(dbAccess)
        Try
            ' Returns the new key, or -1 after rollback when Table.save raises
            ' DuplicateNameException.
            res = Table.save(Liste, Valeur, IDUser)
            dbAccess.transaction.Commit()
        Catch ex As DuplicateNameException
            dbAccess.transaction.Rollback()
            res = -1
        Catch Ex As Exception
            dbAccess.transaction.Rollback()
            Throw Ex
        Finally
            dbAccess.closeBase()
        End Try
        Return res
    End Function

    ''' <summary>
    ''' Sets one yes/no column of a TYPEINTERCHANGE row. Convert.ToSingle turns True into 1 and
    ''' False into 0. Because no label changes, there is no duplicate handling, and the modify flag
    ''' is False.
    ''' </summary>
    Public Sub modifyBoolPtyTypeAlternate(ByVal PtyTypeAlternate As PtyTypeAlternate, ByVal IDTypeAlternate As Integer, ByVal Value As Boolean, ByVal IDUser As Integer)
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction
        Table = New CTable("TYPEINTERCHANGE", "IDTYPEINTERCHANGE", "LIBELLE", "BLOQUANT, INCONNU")
        Table.setAccesBD(dbAccess)
        Try
            Dim Champs As New ArrayList
            Dim Valeur As New ArrayList
            Select Case PtyTypeAlternate
                Case PtyTypeAlternate.NotInterchangeable
                    Champs.Add("BLOQUANT")
                Case PtyTypeAlternate.Unknown
                    Champs.Add("INCONNU")
            End Select
            Valeur.Add(Convert.ToSingle(Value))
            Table.modify(IDTypeAlternate, Champs, Valeur, False, IDUser)
            dbAccess.transaction.Commit()
        Catch Ex As Exception
            dbAccess.transaction.Rollback()
            Throw Ex
        Finally
            dbAccess.closeBase()
        End Try
    End Sub

    ''' <summary>
    ''' When IsFullyInterchangeable is true, one row is saved and its IDRECIPROCITE points at
    ''' itself. Otherwise two rows are saved with the types swapped, and each row's IDRECIPROCITE
    ''' names the other. The reciprocal keys are known only after save returns, which is why each
    ''' save comes before its modify, all in one transaction. Example: types 3 and 5 with saves
    ''' returning 40 and 41 give row 40 (Relation, 3, 5, reciprocal 41), row 41 (RelationReciproque,
    ''' 5, 3, reciprocal 40), and the result {40, 41}.
    ''' </summary>
    Public Function saveRelationTypeAlternate(ByVal Relation As String, ByVal RelationReciproque As String, ByVal IDType1 As Integer, ByVal IDType2 As Integer, ByVal IsFullyInterchangeable As Boolean, ByVal IDUser As Integer) As Integer()
        Dim ids As Integer()
        If IsFullyInterchangeable Then
            ids = New Integer() {0}
            Table = New CTable("RELATIONTYPEINTERCHANGE", "IDRELATION", "LIBELLE", "IDRECIPROCITE, IDTYPE1, IDTYPE2")
            dbAccess.openBase()
            dbAccess.transaction = dbAccess.connection.BeginTransaction
            Table.setAccesBD(dbAccess)
            Try
                Dim Champs As New ArrayList
                Dim Valeur As New ArrayList
                Champs.Add("LIBELLE")
                Champs.Add("IDTYPE1")
                Champs.Add("IDTYPE2")
                Valeur.Add(Relation)
                Valeur.Add(IDType1)
                Valeur.Add(IDType2)
                ids(0) = Table.save(Champs, Valeur, IDUser)
                ' Champs and Valeur are cleared and reused, so the modify writes only
                ' IDRECIPROCITE.
                Champs.Clear()
                Champs.Add("IDRECIPROCITE")
                Valeur.Clear()
                Valeur.Add(ids(0))
                Table.modify(ids(0), Champs, Valeur, False, IDUser)
                dbAccess.transaction.Commit()
            Catch ex As DuplicateNameException
                dbAccess.transaction.Rollback()
                ' On a duplicate label, the one-element result becomes {-1} and the insert is
                ' rolled back.
                ids(0) = -1
            Catch Ex As Exception
                dbAccess.transaction.Rollback()
                Throw Ex
            Finally
                dbAccess.closeBase()
            End Try
        Else
            ids = New Integer() {0, 0}
            Table = New CTable("RELATIONTYPEINTERCHANGE", "IDRELATION", "LIBELLE", "IDRECIPROCITE, IDTYPE1, IDTYPE2")
            dbAccess.openBase()
            dbAccess.transaction = dbAccess.connection.BeginTransaction
            Table.setAccesBD(dbAccess)
            Try
                Dim Champs As New ArrayList
                Dim Valeur As New ArrayList
                Champs.Add("LIBELLE")
                Champs.Add("IDTYPE1")
                Champs.Add("IDTYPE2")
                Valeur.Add(Relation)
                Valeur.Add(IDType1)
                Valeur.Add(IDType2)
                ids(0) = Table.save(Champs, Valeur, IDUser)
                ' Only Valeur is cleared, so Champs still reads LIBELLE, IDTYPE1, IDTYPE2 and the
                ' reciprocal row gets RelationReciproque with the two type keys swapped.
                Valeur.Clear()
                Valeur.Add(RelationReciproque)
                Valeur.Add(IDType2)
                Valeur.Add(IDType1)
                ids(1) = Table.save(Champs, Valeur, IDUser)
                Champs.Clear()
                Champs.Add("IDRECIPROCITE")
                Valeur.Clear()
                Valeur.Add(ids(1))
                Table.modify(ids(0), Champs, Valeur, False, IDUser)
                Valeur.Clear()
                Valeur.Add(ids(0))
                Table.modify(ids(1), Champs, Valeur, False, IDUser)
                dbAccess.transaction.Commit()
            Catch ex As DuplicateNameException
                dbAccess.transaction.Rollback()
                ' A duplicate is reported through ids(0) alone; both inserts and any link updates
                ' are rolled back together.
                ids(0) = -1
            Catch Ex As Exception
                dbAccess.transaction.Rollback()
                Throw Ex
            Finally
                dbAccess.closeBase()
            End Try
        End If
        Return ids
    End Function

    ''' <summary>
    ''' Edits a relation and reshapes its reciprocal link, depending on whether it was a one-row or
    ''' a two-row relation before (IsOldFullyInterchangeable) and whether the new types are equal.
    ''' The result is IDReciproque: the key of a newly created reciprocal row, 0 when no row was
    ''' created and no deletion was refused, the negated ERREUR session when deleting the reciprocal
    ''' returned messages, or -1 on a duplicate label.
    ''' </summary>
    Public Function modifyRelationTypeAlternate(ByVal IDRelation As Integer, ByVal IDRelationReciproque As Integer, ByVal Relation As String, ByVal RelationReciproque As String, ByVal IDType1 As Integer, ByVal IDType2 As Integer, ByVal IsOldFullyInterchangeable As Boolean, ByVal IDUser As Integer) As Integer
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction
        Table = New CTable("RELATIONTYPEINTERCHANGE", "IDRELATION", "LIBELLE", "IDRECIPROCITE, IDTYPE1, IDTYPE2")
        Table.setAccesBD(dbAccess)
        Try
            Dim Champs As New ArrayList
            Dim Valeur As New ArrayList
            Dim IDReciproque As Integer

            If IsOldFullyInterchangeable Then
                ' A one-row relation stays one row: only the label and types change, and
                ' IDRECIPROCITE still points at the row itself.
                If IDType1 = IDType2 Then
                    Champs.Add("LIBELLE")
                    Champs.Add("IDTYPE1")
                    Champs.Add("IDTYPE2")
                    Valeur.Add(Relation)
                    Valeur.Add(IDType1)
                    Valeur.Add(IDType2)
                    Table.modify(IDRelation, Champs, Valeur, True, IDUser)
                Else
                    Champs.Add("LIBELLE")
                    Champs.Add("IDTYPE1")
                    Champs.Add("IDTYPE2")
                    Valeur.Add(Relation)
                    Valeur.Add(IDType1)
                    Valeur.Add(IDType2)
                    Table.modify(IDRelation, Champs, Valeur, True, IDUser)
                    ' Champs still holds the three columns from the modify above, so appending
                    ' IDRECIPROCITE gives four names for the four values pushed below.
                    Champs.Add("IDRECIPROCITE")
                    Valeur.Clear()
                    Valeur.Add(RelationReciproque)
                    Valeur.Add(IDType2)
                    Valeur.Add(IDType1)
                    Valeur.Add(IDRelation)
                    IDReciproque = Table.save(Champs, Valeur, IDUser)
                    Champs.Clear()
                    Champs.Add("IDRECIPROCITE")
                    Valeur.Clear()
                    Valeur.Add(IDReciproque)
                    Table.modify(IDRelation, Champs, Valeur, False, IDUser)
                End If
            Else
                ' A two-row relation collapses to one row. The reciprocal row is deleted, and only
                ' when Table.delete returns Nothing is the remaining row updated with the new
                ' label and types and a self-reference in IDRECIPROCITE. When it returns a list,
                ' even an empty one, that update is skipped.
                If IDType1 = IDType2 Then
                    Dim err As New ArrayList
                    Dim j As Integer
                    Dim i As Integer
                    Tool.setAccesBD(dbAccess)
                    err = Table.delete(IDRelationReciproque)
                    If err IsNot Nothing Then
                        If err.Count > 0 Then
                            ' j starts at 0 in this call, so the messages of this single deletion
                            ' get one session from Tool.getFirstID. IDReciproque becomes -j, which
                            ' is 0 when the list was empty.
                            If j = 0 Then
                                j = Tool.getFirstID("ERREUR", "IDSESSION")
                            End If
                            For i = 0 To err.Count - 1
                                dbAccess.executeRequeteAction("INSERT INTO ERREUR(IDSESSION, CHAMPS1, CHAMPS2) VALUES(" & j & ", " & IDRelationReciproque & ", """ & Replace(CStr(err(i)), """", """""") & """)")
                            Next
                        End If
                        IDReciproque = -j
                    Else
                        Champs.Add("LIBELLE")
                        Champs.Add("IDTYPE1")
                        Champs.Add("IDTYPE2")
                        Champs.Add("IDRECIPROCITE")
                        Valeur.Add(Relation)
                        Valeur.Add(IDType1)
                        Valeur.Add(IDType2)
                        Valeur.Add(IDRelation)
                        Table.modify(IDRelation, Champs, Valeur, True, IDUser)
                    End If
                Else
                    ' A two-row relation stays two rows: both rows are updated, the reciprocal
                    ' with RelationReciproque and the types swapped, and their IDRECIPROCITE links
                    ' stay as they were.
                    Champs.Add("LIBELLE")
                    Champs.Add("IDTYPE1")
                    Champs.Add("IDTYPE2")
                    Valeur.Add(Relation)
                    Valeur.Add(IDType1)
                    Valeur.Add(IDType2)
                    Table.modify(IDRelation, Champs, Valeur, True, IDUser)
                    Valeur.Clear()
                    Valeur.Add(RelationReciproque)
                    Valeur.Add(IDType2)
                    Valeur.Add(IDType1)
                    Table.modify(IDRelationReciproque, Champs, Valeur, True, IDUser)
                End If
            End If
            dbAccess.transaction.Commit()
            ' VB names are case-insensitive, so this differently cased name is the function's
            ' return variable.
            modifyrelationtypealternate = IDReciproque
        Catch ex As DuplicateNameException
            dbAccess.transaction.Rollback()
            modifyrelationtypealternate = -1
        Catch Ex As Exception
            dbAccess.transaction.Rollback()
            Throw Ex
        Finally
            dbAccess.closeBase()
        End Try
    End Function

    ''' <summary>
    ''' Modifie tout les éléments paramètres ayant 2 champs
    ''' </summary>
    ''' <param name="TypeParametre">Le type d'élément</param>
    ''' <param name="IDElement">L'identifiant de l'élément à modifié</param>
    ''' <param name="Valeur">La valeur du 1er champs</param>
    ''' <param name="Valeur2">La valeur du 2eme champs</param>
    ''' <param name="IDUser">L'identifiant de l'utilisateur</param>
    ''' <returns>-1 si l'élément existe déjà</returns>
    Public Function modifyDoubleElement(ByVal TypeParametre As TypeParametre, ByVal IDElement As Integer, ByVal Valeur As String, ByVal Valeur2 As String, ByVal IDUser As Integer) As Integer
        ' Works like saveDoubleElement but on an existing row: Valeur goes to Champs(0) and
        ' Valeur2 to Champs(1). For Cond, the first value is ILS_PARTSBASE and the second the
        ' label. For categories, Valeur2 is overwritten with the TYPETIERS key for 'C' or 'F'.
        ' Returns 0 on success and -1 on a duplicate.
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction
        Dim Champs As New ArrayList
        Dim val As New ArrayList
        Select Case TypeParametre
            Case TypeParametre.CertifCode
                Table = New CTable("CERTIFFOURCODE", "IDCERTIFFOURCODE", "LIBELLE")
                Champs.Add("LIBELLE")
                Champs.Add("IDCERTIFFOURCAT")
            Case TypeParametre.Incoterm
                Table = New CTable("INCOTERM", "IDINCOTERM", "LIBELLE", "SIGLE")
                Champs.Add("LIBELLE")
                Champs.Add("SIGLE")
            Case TypeParametre.Commentaire
                Table = New CTable("COMMENTAIRE", "IDCOMMENTAIRE", "TITRE", "LIBELLE")
                Champs.Add("TITRE")
                Champs.Add("LIBELLE")
            Case TypeParametre.Cond
                Table = New CTable("COND", "IDCOND", "LIBELLE", "ILS_PARTSBASE")
                Champs.Add("ILS_PARTSBASE")
                Champs.Add("LIBELLE")
            Case TypeParametre.Currency
                Table = New CTable("DEVISE", "IDDEVISE", "LIBELLE", "TAUXSECU")
                Champs.Add("LIBELLE")
                Champs.Add("TAUXSECU")
            Case TypeParametre.CustomerCategory
                Valeur2 = dbAccess.executeRequeteSelectUnique("SELECT IDTYPETIERS FROM TYPETIERS WHERE LIBELLE = 'C'")
                Table = New CTable("CATEGORIE", "IDCATEGORIE", "LIBELLE", "IDTYPETIERS")
                Champs.Add("LIBELLE")
                Champs.Add("IDTYPETIERS")
            Case TypeParametre.VendorCategory
                Valeur2 = dbAccess.executeRequeteSelectUnique("SELECT IDTYPETIERS FROM TYPETIERS WHERE LIBELLE = 'F'")
                Table = New CTable("CATEGORIE", "IDCATEGORIE", "LIBELLE", "IDTYPETIERS")
                Champs.Add("LIBELLE")
                Champs.Add("IDTYPETIERS")
        End Select
        val.Add(Valeur)
        val.Add(Valeur2)
        Table.setAccesBD(dbAccess)
        Try
            Table.modify(IDElement, Champs, val, True, IDUser)
            dbAccess.transaction.Commit()
        Catch ex As DuplicateNameException
            dbAccess.transaction.Rollback()
            modifyDoubleElement = -1
        Catch Ex As Exception
            dbAccess.transaction.Rollback()
            Throw Ex
        Finally
            dbAccess.closeBase()
        End Try
    End Function

    ''' <summary>
    ''' Writes one yes/no column as 1 or 0, using Convert.ToSingle of the Boolean: PREVENTION for
    ''' Reliability and CertifCode, DEFAUT for UOM. Only the UOM case passes Unic as True in the
    ''' extra argument of Table.modify.
    ''' </summary>
    Public Sub modifyValeurBooleenne(ByVal TypeParametre As TypeParametre, ByVal ID As Integer, ByVal Valeur As Boolean, ByVal IDUser As Integer)
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction
        Dim Champs As New ArrayList
        Dim Valeurs As ArrayList
        Dim Unic As Boolean
        Select Case TypeParametre
            Case TypeParametre.Reliability
                Table = New CTable("CREDIBILITE", "IDCREDIBILITE", "LIBELLE", "PREVENTION")
                Champs.Add("PREVENTION")
                Unic = False
            Case TypeParametre.CertifCode
                Table = New CTable("CERTIFFOURCODE", "IDCERTIFFOURCODE", "LIBELLE", "PREVENTION")
                Champs.Add("PREVENTION")
                Unic = False
            Case TypeParametre.UOM
                Table = New CTable("UOM", "IDUOM", "LIBELLE", "DEFAUT")
                Champs.Add("DEFAUT")
                Unic = True
        End Select
        Table.setAccesBD(dbAccess)
        Try
            Valeurs = New ArrayList
            Valeurs.Add(Convert.ToSingle(Valeur))
            Table.modify(ID, Champs, Valeurs, False, IDUser, Unic)
            dbAccess.transaction.Commit()
        Catch Ex As Exception
            dbAccess.transaction.Rollback()
            Throw Ex
        Finally
            dbAccess.closeBase()
        End Try
    End Sub

    ''' <summary>
    ''' type 'R' selects INSPECTIONE and any other character selects INSPECTIONS, the same tables
    ''' getListe uses for ReceivingCheckListItem and FinalCheckListItem. Reponse is stored unchanged
    ''' in VALEURDEF.
    ''' </summary>
    Public Sub modifyInspectionAnswer(ByVal IDInspection As Integer, ByVal Reponse As Integer, ByVal IDUser As Integer, ByVal type As Char)
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction
        If type = "R"c Then
            Table = New CTable("INSPECTIONE", "IDINSPECTION", "LIBELLE", "VALEURDEF, ACTIF")
        Else
            Table = New CTable("INSPECTIONS", "IDINSPECTION", "LIBELLE", "VALEURDEF, ACTIF")
        End If
        Table.setAccesBD(dbAccess)
        Try
            Dim Champs As New ArrayList
            Dim Valeur As New ArrayList
            Champs.Add("VALEURDEF")
            Valeur.Add(Reponse)
            Table.modify(IDInspection, Champs, Valeur, False, IDUser)
            dbAccess.transaction.Commit()
        Catch Ex As Exception
            dbAccess.transaction.Rollback()
            Throw Ex
        Finally
            dbAccess.closeBase()
        End Try
    End Sub

    ''' <summary>
    ''' Chooses the table by type in the same way as modifyInspectionAnswer and writes NEUTRE as 1
    ''' or 0. getListe reads NEUTRE through ISNULL, so a row never set here lists as 0.
    ''' </summary>
    Public Sub modifyInspectionNeutralAnswer(ByVal IDInspection As Integer, ByVal Neutre As Boolean, ByVal IDUser As Integer, ByVal type As Char)
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction
        If type = "R"c Then
            Table = New CTable("INSPECTIONE", "IDINSPECTION", "LIBELLE", "VALEURDEF, ACTIF")
        Else
            Table = New CTable("INSPECTIONS", "IDINSPECTION", "LIBELLE", "VALEURDEF, ACTIF")
        End If
        Table.setAccesBD(dbAccess)
        Try
            Dim Champs As New ArrayList
            Dim Valeur As New ArrayList
            Champs.Add("NEUTRE")
            Valeur.Add(Convert.ToSingle(Neutre))
            Table.modify(IDInspection, Champs, Valeur, False, IDUser)
            dbAccess.transaction.Commit()
        Catch Ex As Exception
            dbAccess.transaction.Rollback()
            Throw Ex
        Finally
            dbAccess.closeBase()
        End Try
    End Sub

    ''' <summary>
    ''' Chooses the table by type in the same way and writes ACTIF as 1 or 0. getListe returns rows
    ''' with either ACTIF value.
    ''' </summary>
    Public Sub modifyInspectionActifAnswer(ByVal IDInspection As Integer, ByVal Actif As Boolean, ByVal IDUser As Integer, ByVal type As Char)
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction
        If type = "R"c Then
            Table = New CTable("INSPECTIONE", "IDINSPECTION", "LIBELLE", "VALEURDEF")
        Else
            Table = New CTable("INSPECTIONS", "IDINSPECTION", "LIBELLE", "VALEURDEF")
        End If
        Table.setAccesBD(dbAccess)
        Try
            Dim Champs As New ArrayList
            Dim Valeur As New ArrayList
            Champs.Add("ACTIF")
            Valeur.Add(Convert.ToSingle(Actif))
            Table.modify(IDInspection, Champs, Valeur, False, IDUser)
            dbAccess.transaction.Commit()
        Catch Ex As Exception
            dbAccess.transaction.Rollback()
            Throw Ex
        Finally
            dbAccess.closeBase()
        End Try
    End Sub

    ''' <summary>
    ''' Runs the Getunauthorisedchar procedure with the allowed characters as one quoted argument.
    ''' Returns the first two columns of its first row as a two-item ArrayList, or Nothing when no
    ''' row comes back; later rows are ignored.
    ''' </summary>
    Public Function getPnQuiContientCaractereInterdit(ByVal AuthorizedCharList As String) As ArrayList
        dbAccess.openBase()
        ' Single quotes in the allowed list are doubled, so a list containing ' is still passed as
        ' one literal.
        AuthorizedCharList = Replace(AuthorizedCharList, "'", "''")
        Dim ds As DataSet
        ds = dbAccess.executeRequeteSelect("exec Getunauthorisedchar" & "'" & AuthorizedCharList & "'")
        getPnQuiContientCaractereInterdit = Nothing
        If ds.Tables(0) IsNot Nothing Then
            Dim dt As DataTable = ds.Tables(0)
            If dt.Rows.Count > 0 Then
                getPnQuiContientCaractereInterdit = New ArrayList
                getPnQuiContientCaractereInterdit.Add(dt.Rows(0)(0))
                getPnQuiContientCaractereInterdit.Add(dt.Rows(0)(1))
            End If
            dt = Nothing
        End If
        dbAccess.closeBase()
    End Function


    ''' <summary>
    ''' Stores a new VALUE for one misc property. When that property is the one named BD_InterfChar,
    ''' it also rebuilds REF.TRIM for every REF row from PN with each character of the value
    ''' removed. Both steps share one transaction, so a failure in either leaves both unchanged.
    ''' </summary>
    Public Sub modifyMiscParam(ByVal IDPteDonneeDivers As Integer, ByVal Valeur As String, ByVal IDUser As Integer)
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction
        Table = New CTable("PTEDONNEEDIVERS", "IDPTEDONNEEDIVERS", "NOM", "VALEUR")
        Table.setAccesBD(dbAccess)
        Try
            Dim Champs As New ArrayList
            Dim Valeurs As New ArrayList
            Dim dsTrim As DataSet
            Dim TrimValue As String
            Dim sql As String
            Dim i As Integer
            Champs.Add("VALEUR")
            Valeurs.Add(Valeur)
            Table.modify(IDPteDonneeDivers, Champs, Valeurs, False, IDUser)
            dsTrim = dbAccess.executeRequeteSelect("SELECT IDPTEDONNEEDIVERS, VALEUR FROM PTEDONNEEDIVERS WHERE NOM = 'BD_InterfChar'")
            ' Rows(0) requires a BD_InterfChar row to exist. With none, indexing throws, the catch
            ' rolls back, and the VALEUR update is undone as well.
            If IDPteDonneeDivers = dsTrim.Tables(0).Rows(0).Item("IDPTEDONNEEDIVERS") Then
                TrimValue = dsTrim.Tables(0).Rows(0).Item("VALEUR")
                If TrimValue.Length > 0 Then
                    ' Nests one REPLACE per character, innermost first. For the three characters
                    ' a, b, c the expression becomes REPLACE(REPLACE(REPLACE(PN, "a", ""), "b",
                    ' ""), "c", ""), which strips all three. A double quote among them is doubled
                    ' inside its literal.
                    sql = "REPLACE(PN, """ & Replace(TrimValue(0), """", """""") & """, """")"
                    For i = 1 To TrimValue.Length - 1
                        sql = "REPLACE(" & sql & ", """ & Replace(TrimValue(i), """", """""") & """, """")"
                    Next
                    dbAccess.executeRequeteAction("UPDATE REF SET TRIM = " & sql.ToString)
                Else
                    ' An empty value strips nothing, so TRIM becomes an exact copy of PN.
                    dbAccess.executeRequeteAction("UPDATE REF SET TRIM = PN")
                End If
            End If
            dbAccess.transaction.Commit()
        Catch Ex As Exception
            dbAccess.transaction.Rollback()
            Throw Ex
        Finally
            dbAccess.closeBase()
        End Try
    End Sub

    ''' <summary>
    ''' Returns the name and value of every misc property as one flat table, without the parent
    ''' grouping that getListe builds for MiscParam.
    ''' </summary>
    Public Function getMiscParams() As DataSet
        Dim res As New DataSet
        dbAccess.openBase()
        res = dbAccess.executeRequeteSelect("SELECT PTEDONNEEDIVERS.NOM, PTEDONNEEDIVERS.VALEUR FROM PTEDONNEEDIVERS")
        dbAccess.closeBase()
        Return res
    End Function

    ''' <summary>
    ''' Adds locations one at a time, each in its own transaction, so earlier ones stay committed
    ''' when a later one fails. A duplicate is rolled back and logged to ERREUR with the key
    ''' Error_ExistingLocalisation under one session per call. Any other error rolls back the
    ''' current item, closes the connection and rethrows.
    ''' </summary>
    Public Function saveMulti(ByVal Localisations As String(), ByVal IDUser As Integer) As Integer
        Dim IDError As Integer
        Table = New CTable("LOCALISATION", "IDLOCALISATION", "LIBELLE")
        dbAccess.openBase()
        ' An empty array has an upper bound of -1, so the loop is skipped and the result is 0.
        For i As Integer = 0 To Localisations.GetUpperBound(0)
            Try
                dbAccess.transaction = dbAccess.connection.BeginTransaction
                Table.setAccesBD(dbAccess)
                Dim champs As New ArrayList
                Dim valeurs As New ArrayList
                champs.Add("LIBELLE")
                valeurs.Add(Localisations(i))
                ' The result is whatever the last element set: its new key when it was saved, or
                ' -IDError when it was a duplicate. For {"A1", "A2"} with A1 existing and A2 new,
                ' A2's key is returned while ERREUR still holds A1's entry.
                saveMulti = Table.save(champs, valeurs, IDUser)
                dbAccess.transaction.Commit()
            Catch ex As DuplicateNameException
                dbAccess.transaction.Rollback()
                ' The ERREUR insert needs a new transaction because the previous one was rolled
                ' back; this one is committed right after the log row.
                dbAccess.transaction = dbAccess.connection.BeginTransaction
                Tool.setAccesBD(dbAccess)
                If IDError = 0 Then
                    ' IDError stays 0 until the first duplicate, so every duplicate in this call
                    ' shares one session number.
                    IDError = Tool.getFirstID("ERREUR", "IDSESSION")
                End If
                dbAccess.executeRequeteAction("INSERT INTO ERREUR(IDSESSION, CHAMPS1, CHAMPS2) VALUES(" & IDError & ", """ & Replace(Localisations(i), """", """""") & """, ""Error_ExistingLocalisation"")")
                saveMulti = -IDError
                dbAccess.transaction.Commit()
            Catch Ex As Exception
                dbAccess.transaction.Rollback()
                dbAccess.closeBase()
                Throw Ex
            End Try
        Next
        dbAccess.closeBase()
    End Function

    ''' <summary>
    ''' Retourne la liste des éléments paramètres triés de manière générique suivant le TypeParamètre
    ''' </summary>
    ''' <param name="TypeParametre">Le type de paramètre demandé</param>
    ''' <param name="Filtre">Le filtre de tri</param>
    ''' <param name="IDUser">L'identifiant de l'utilisateur</param>
    ''' <param name="DisplayAll">Boolean indiquant si l'utilisateur veut afficher tout les éléments quelque soit les droit ou seulement ceux qui lui sont spécifié, utilisé uniquement pour CertifCode</param>
    ''' <returns>DataSet de la liste des paramètres chargée dans la table de la classe</returns>
    Public Function getListeFiltre(ByVal TypeParametre As TypeParametre, ByVal Filtre As String(), ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet
        Dim res As New DataSet
        dbAccess.openBase()

        ' CertifCode builds its own filtered query through Tool.CreerRequeteFiltre over
        ' LIST_CERTIFFOUR and the certification join, passing IDUser and DisplayAll. The other
        ' kinds listed here pass Filtre, IDUser and DisplayAll to Table.getListeFiltre.
        Select Case TypeParametre
            Case TypeParametre.CertifType
                Table = New CTable("CERTIFFOURCAT", "IDCERTIFFOURCAT", "LIBELLE")
            Case TypeParametre.CertifCode
                Tool.setAccesBD(dbAccess)
                res = dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre("LIST_CERTIFFOUR", IDUser, "CERTIFFOURCODE.IDCERTIFFOURCODE, CERTIFFOURCAT.IDCERTIFFOURCAT", "FROM CERTIFFOURCODE INNER JOIN CERTIFFOURCAT ON CERTIFFOURCODE.IDCERTIFFOURCAT = CERTIFFOURCAT.IDCERTIFFOURCAT", Filtre, "", True, DisplayAll))
            Case TypeParametre.Cond
                Table = New CTable("COND", "IDCOND", "LIBELLE")
            Case TypeParametre.Currency
                Table = New CTable("DEVISE", "IDDEVISE", "LIBELLE")
            Case TypeParametre.DelayPayment
                Table = New CTable("DELAISPAIEMENT", "IDDELAISPAIEMENT", "LIBELLE")
            Case TypeParametre.Description
                Table = New CTable("DESCRIPTION", "IDDESCRIPTION", "LIBELLE")
            Case TypeParametre.Family
                Table = New CTable("FAMILLE", "IDFAMILLE", "LIBELLE")
            Case TypeParametre.Localisation
                Table = New CTable("LOCALISATION", "IDLOCALISATION", "LIBELLE")
            Case TypeParametre.Maintenance
                Table = New CTable("TYPEACTIONMAINT", "IDTYPEACTIONMAINT", "LIBELLE")
            Case TypeParametre.ModePayment
                Table = New CTable("MODEPAIEMENT", "IDMODEPAIEMENT", "LIBELLE")
            Case TypeParametre.Reliability
                Table = New CTable("CREDIBILITE", "IDCREDIBILITE", "LIBELLE", "PREVENTION")
            Case TypeParametre.TypeAlternate
                Table = New CTable("TYPEINTERCHANGE", "IDTYPEINTERCHANGE", "LIBELLE")
            Case TypeParametre.UOM
                Table = New CTable("UOM", "IDUOM", "LIBELLE")
            Case TypeParametre.VAT
                Table = New CTable("TVA", "IDTVA", "LIBELLE")
            Case TypeParametre.Incoterm
                Table = New CTable("INCOTERM", "IDINCOTERM", "SIGLE", "LIBELLE")
        End Select

        If TypeParametre <> TypeParametre.CertifCode Then
            Table.setAccesBD(dbAccess)
            res = Table.getListeFiltre(Filtre, IDUser, DisplayAll)
        End If
        dbAccess.closeBase()
        Return res
    End Function

    ''' <summary>
    ''' Returns the statuses whose TYPEDOC equals TypeDoc; the value is wrapped in double quotes,
    ''' with any double quote inside it doubled.
    ''' </summary>
    Public Function getListeStatus(ByVal TypeDoc As String) As DataSet
        Dim res As New DataSet
        dbAccess.openBase()
        res = dbAccess.executeRequeteSelect("SELECT STATUT.IDSTATUT, STATUT.LIBELLE FROM STATUT WHERE STATUT.TYPEDOC = """ & Replace(TypeDoc, """", """""") & """")
        dbAccess.closeBase()
        Return res
    End Function

    ''' <summary>
    ''' Builds a CCharacteristic with the requested key, lets GetInfos fill it over the open
    ''' connection, and returns it once the connection is closed.
    ''' </summary>
    Public Function getInfosCharacteristic(ByVal IDCharacteristic As Integer) As CCharacteristic
        Dim Characteristic As New CCharacteristic
        Characteristic.IDCaracteristique = IDCharacteristic
        dbAccess.openBase()
        Characteristic.setAccesBD(dbAccess)
        Characteristic.GetInfos()
        dbAccess.closeBase()
        Return Characteristic
    End Function

    ''' <summary>
    ''' Returns the key held by the object after Save, or -1 when a duplicate made the catch write
    ''' -1 into that same object.
    ''' </summary>
    Public Function saveCharacteristic(ByVal Characteristic As CCharacteristic, ByVal IDUser As Integer) As Integer
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction
        Characteristic.setAccesBD(dbAccess)
        Try
            Characteristic.Save(IDUser)
            dbAccess.transaction.Commit()
        Catch ex As DuplicateNameException
            dbAccess.transaction.Rollback()
            Characteristic.IDCaracteristique = -1
        Catch Ex As Exception
            dbAccess.transaction.Rollback()
            Throw Ex
        Finally
            dbAccess.closeBase()
        End Try
        Return Characteristic.IDCaracteristique
    End Function

    ''' <summary>
    ''' Returns 0 on success and -1 when Modify raises DuplicateNameException.
    ''' </summary>
    Public Function modifyCharacteristic(ByVal Characteristic As CCharacteristic, ByVal IDUser As Integer) As Integer
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction
        Characteristic.setAccesBD(dbAccess)

        Try
            Characteristic.Modify(IDUser)
            dbAccess.transaction.Commit()
        Catch ex As DuplicateNameException
            dbAccess.transaction.Rollback()
            modifyCharacteristic = -1
        Catch Ex As Exception
            dbAccess.transaction.Rollback()
            Throw Ex
        Finally
            dbAccess.closeBase()
        End Try
    End Function

    ''' <summary>
    ''' Uses the same session-logging scheme as delete, with a fresh CCharacteristic per key whose
    ''' Del result supplies the messages. Returns 0 when nothing was refused, otherwise the negated
    ''' ERREUR session.
    ''' </summary>
    Public Function delCharacteristic(ByVal IDCharacteristic As Integer()) As Integer
        Dim err As New ArrayList
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction
        Tool.setAccesBD(dbAccess)
        Try
            Dim Caracteristique As CCharacteristic
            For i As Integer = 0 To IDCharacteristic.GetUpperBound(0)
                Caracteristique = New CCharacteristic
                Caracteristique.IDCaracteristique = IDCharacteristic(i)
                Caracteristique.setAccesBD(dbAccess)
                err = Caracteristique.Del()
                If err IsNot Nothing Then
                    If err.Count > 0 Then
                        If delCharacteristic = 0 Then
                            delCharacteristic = Tool.getFirstID("ERREUR", "IDSESSION")
                        End If
                        For j As Integer = 0 To err.Count - 1
                            dbAccess.executeRequeteAction("INSERT INTO ERREUR(IDSESSION, CHAMPS1, CHAMPS2) VALUES(" & delCharacteristic & ", " & IDCharacteristic(i) & ", """ & Replace(CStr(err(j)), """", """""") & """)")
                        Next
                    End If
                End If
            Next
            dbAccess.transaction.Commit()
        Catch Ex As Exception
            dbAccess.transaction.Rollback()
            Throw Ex
        Finally
            dbAccess.closeBase()
        End Try

        Return -delCharacteristic

    End Function

    ''' <summary>
    ''' Only the UOM case sets up Table here, with DEFAUT as its extra column; the string array
    ''' comes straight from Table.getDefaut.
    ''' </summary>
    Public Function getDefaut(ByVal TypeParametre As TypeParametre) As String()
        dbAccess.openBase()
        Tool.setAccesBD(dbAccess)
        Select Case TypeParametre
            Case TypeParametre.UOM
                Table = New CTable("UOM", "IDUOM", "LIBELLE", "DEFAUT")
        End Select
        Table.setAccesBD(dbAccess)
        getDefaut = Table.getDefaut
        dbAccess.closeBase()
    End Function

    ''' <summary>
    ''' Reads one comment's LIBELLE by key and passes an empty string as the second argument of
    ''' ConvertDBNull. Inside this method, the local Convert hides System.Convert.
    ''' </summary>
    Public Function getCommentaire(ByVal IDCommentaire As Integer) As String
        dbAccess.openBase()
        Tool.setAccesBD(dbAccess)
        Dim Convert As New CConvert
        getCommentaire = Convert.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT LIBELLE FROM COMMENTAIRE WHERE IDCOMMENTAIRE = " & IDCommentaire), "")
        dbAccess.closeBase()
    End Function

    ''' <summary>
    ''' IDUOM is set on the object and passed again to getInfosUOM, which fills the object over the
    ''' open connection.
    ''' </summary>
    Public Function getUOM(ByVal IDUOM As Integer) As CUOMBase
        Dim res As New CUOMBase
        res.IDUOM = IDUOM
        dbAccess.openBase()
        res.setAccesBD(dbAccess)
        res.getInfosUOM(IDUOM)
        dbAccess.closeBase()
        Return res
    End Function

    Public Function getInfosTray(ByVal IDBanette As Integer) As CTray
        Dim res As New CTray
        res.IDBanette = IDBanette
        dbAccess.openBase()

        res.setAccesBD(dbAccess)
        res.getInfos()
        dbAccess.closeBase()
        Return res
    End Function

    ''' <summary>
    ''' No return type is declared, so the DataSet comes back as Object. Lists the units that serve
    ''' as a base: rows whose iduom appears as some row's unitemesure, with the GROUP BY only making
    ''' that set distinct.
    ''' </summary>
    Public Function getListeUOM()
        dbAccess.openBase()
        Tool.setAccesBD(dbAccess)
        getListeUOM = dbAccess.executeRequeteSelect("select libelle, iduom from uom where iduom in (select unitemesure from uom group by unitemesure)")
        dbAccess.closeBase()
    End Function

    ''' <summary>
    ''' Returns Banette.IDBanette as read after save, or -1 when a duplicate was caught.
    ''' </summary>
    Public Function saveTray(ByVal Banette As CTray, ByVal IDUser As Integer) As Integer
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction
        Banette.setAccesBD(dbAccess)
        Try
            Banette.save(IDUser)
            dbAccess.transaction.Commit()
        Catch ex As DuplicateNameException
            dbAccess.transaction.Rollback()
            Banette.IDBanette = -1
        Catch Ex As Exception
            dbAccess.transaction.Rollback()
            Throw Ex
        Finally
            dbAccess.closeBase()
        End Try
        Return Banette.IDBanette
    End Function

    ''' <summary>
    ''' Returns 0 on success and -1 when modify raises DuplicateNameException.
    ''' </summary>
    Public Function modifyTray(ByVal Banette As CTray, ByVal IDUser As Integer) As Integer
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction
        Banette.setAccesBD(dbAccess)
        Try
            Banette.modify(IDUser)
            dbAccess.transaction.Commit()
        Catch ex As DuplicateNameException
            dbAccess.transaction.Rollback()
            modifyTray = -1
        Catch Ex As Exception
            dbAccess.transaction.Rollback()
            Throw Ex
        Finally
            dbAccess.closeBase()
        End Try
    End Function

    ''' <summary>
    ''' Returns 0 on success, not the new key, and -1 when save raises DuplicateNameException.
    ''' </summary>
    Public Function saveUOM(ByVal UOM As CUOMBase, ByVal IDUser As Integer) As Integer
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction
        UOM.setAccesBD(dbAccess)
        Try
            UOM.save(IDUser)
            dbAccess.transaction.Commit()
        Catch ex As DuplicateNameException
            dbAccess.transaction.Rollback()
            saveUOM = -1
        Catch Ex As Exception
            dbAccess.transaction.Rollback()
            Throw Ex
        Finally
            dbAccess.closeBase()
        End Try
    End Function

    ''' <summary>
    ''' Returns 0 on success and -1 when modify raises DuplicateNameException.
    ''' </summary>
    Public Function modifyUOM(ByVal UOM As CUOMBase, ByVal IDUser As Integer) As Integer
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction
        UOM.setAccesBD(dbAccess)
        Try
            UOM.modify(IDUser)
            dbAccess.transaction.Commit()
        Catch ex As DuplicateNameException
            dbAccess.transaction.Rollback()
            modifyUOM = -1
        Catch Ex As Exception
            dbAccess.transaction.Rollback()
            Throw Ex
        Finally
            dbAccess.closeBase()
        End Try
    End Function

    ''' <summary>
    ''' CTray.getListeOutletForDoc takes the sub-type first and the site second, the reverse of this
    ''' method's parameters; nullValue is passed through unchanged.
    ''' </summary>
    Public Function getListeTrayOutletForDoc(ByVal IDSite As Integer, ByVal SousTypeDoc As String, Optional ByVal nullValue As Boolean = False) As DataSet
        dbAccess.openBase()
        Dim Tray As New CTray
        Tray.setAccesBD(dbAccess)
        getListeTrayOutletForDoc = Tray.getListeOutletForDoc(SousTypeDoc, IDSite, nullValue)
        dbAccess.closeBase()
    End Function
    ''' <summary>
    ''' Overrides the base class member by returning this instance's ToString text.
    ''' </summary>
    Public Overrides Function GetServiceName() As String
        Return Me.ToString()
    End Function
End Class
