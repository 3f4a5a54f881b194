''' <summary>
''' Values start at 1, so a field left at its default of 0 matches no member.
''' </summary>
<System.Serializable()> Public Enum eConsigneExp
    PartialOK = 1
    NoPartial = 2
    Manual = 3
    PartialOKConso = 4
    NoPartialConso = 5
    ConsoHebdo = 6
    ' Names used by the requisition form: x_SUR keeps a ship date (as NoPartial does), X_Jours a day (as ConsoHebdo does),
    ' CMDCLIENTPARENT and BL a parent order (the consolidated instructions).
    x_SUR = NoPartial
    X_Jours = ConsoHebdo
    CMDCLIENTPARENT = PartialOKConso
    BL = NoPartialConso
End Enum

''' <summary>
''' Enumeration des differentes étapes du process
''' </summary>
<System.Serializable()> Public Enum eContent
    Quotes
    QuoteItems
    Requisitions
    RequisitionItems
    TransformationRate
    TransformationRateItem
End Enum

''' <summary>
''' Définition des differents modes de decoupage d'un devis
''' </summary>
<System.Serializable()> Public Enum eDecoupage
    QuoteOperator
    Customer
End Enum

''' <summary>
''' Definit le mode de compensation en cas d'augmentation/diminution de commandes
''' </summary>
<System.Serializable()> Public Enum eModeCompensation
    OnSale = 1
    OnGrossRevenue = 2
    OnNetRevenue = 3

End Enum

''' <summary>
''' Aucun = 0 is the value of a field that was never set.
''' </summary>
Public Enum Mode
    Aucun = 0
    ATAChapter = 1
    Characteristic = 2
    Certification = 3
    CertifType = 4
    CertifCode = 5
    Cond = 6
    Cost = 7
    Country = 8
    Currency = 9
    CustomTariffHeading = 10
    DelayPayment = 11
    Description = 12
    Documentation = 13
    Effectivity = 14
    Expedition = 15
    ExpeditionLigne = 16
    Family = 17
    ImportLicence = 18
    Localisation = 19
    Maintenance = 20
    MilSpec = 21
    ModePayment = 22
    NATOSpec = 23
    OtherSpec = 24
    UOM = 25
    Reliability = 26
    TypeAlternate = 27
    RelationTypeAlternate = 28
    VAT = 29
    Customer = 30
    Vendor = 31
    PN = 32
    Site = 33
    Store = 34
    Contact = 35
    ForwardAgent = 36
    Quotation = 37
    Reception = 38
    ReceptionLigne = 39
    Requisition = 40
    RequisitionLigne = 41
    Format = 42
    DocSubType = 43
    Category = 44
    Department = 45
    Incoterm = 46
    RFQ = 47
    CheckList = 48
    Job = 49
    Tray = 50
    TypeReceipt = 51
    TypeDelivery = 52
    VendorInvoice = 53
    ' Names used by RSErrorInfo, on the values above where they mean the same.
    NONE = Aucun
    Chapitre = ATAChapter
    Caract = Characteristic
    CertifFourCat = CertifType
    CertifFourCode = CertifCode
    Frais = Cost
    Pays = Country
    Devise = Currency
    TitreTarif = CustomTariffHeading
    DelaiGIP = DelayPayment
    Effectivite = Effectivity
    Famille = Family
    LicenceImport = ImportLicence
    TypeActionMaint = Maintenance
    MileSpec = MilSpec
    ModePaiement = ModePayment
    OTANSpec = NATOSpec
    AutreSpec = OtherSpec
    Credibilite = Reliability
    TypeInterChange = TypeAlternate
    RelationTypeInterchange = RelationTypeAlternate
    TVA = VAT
    Client = Customer
    Fournisseur = Vendor
    Article = PN
    Adresse = Contact
    DevisCli = Quotation
    BonCde = Reception
    CmdCli = Requisition
    LGNCMDCLIENT = RequisitionLigne
    Soustypedocument = DocSubType
    Categorie = Category
    Departement = Department
    DevisFour = RFQ
    Inspection = CheckList
    Prestation = Job
    Banette = Tray
    Typee = TypeReceipt
    Types = TypeDelivery
    ' Names of RSErrorInfo without an equal above.
    ChapitreATA = 54
    Tiers = 55
    Prospect = 56
    ResponsableGca = 57
    Facture = 58
    ' Tables of the client's error lists that have no value above.
    PurchaseOrder = 59
    Commentaire = 60
    ' Names used by the client's error dialogs (FRM_InfoErreur), on the value of the table whose
    ' rows the error session lists.
    FactureUsed = Facture
    DroitInvoice = Facture
    DELETE = DevisCli
    DroitQUO = DevisCli
    DroitRQNC = CmdCli
    SelectContact = CmdCli
    DroitPO = PurchaseOrder
    DELETE_RECEIPT = Reception
    Recept = Reception
    supp = RFQ
    Depots = Tiers
    Fournisseurs = Vendor
    Contacts = Contact
    ClientsPdR = Customer
    ClientsPdRSiteNom = Tiers
    ClientsPdRSiteSousTransit = Tiers
    DroitDescription = Description
    DroitMilSpec = MilSpec
    DroitNATOSpec = NATOSpec
    DroitOtherSpec = OtherSpec
    DroitDocumentation = Documentation
    DroitCustomTariffHeading = CustomTariffHeading
    DroitImportLicence = ImportLicence
    DroitListeUOMPN = UOM
    DroitListeATAPN = ATAChapter
    Paiement = ModePayment
    TypeMaintenance = Maintenance
    Fiabilite = Reliability
    TypeQualification = CertifType
    CodeQualification = CertifCode
    Conditionnement = Cond
    Incoterms = Incoterm
    Metier = Job
    Charasteristic = Characteristic
    Specification = OtherSpec
    NatureDouanes = CustomTariffHeading
    ReceiptType = TypeReceipt
    DeliveryType = TypeDelivery
    comments = Commentaire
    CustomerCategory = Category
    FormatDocument = Format
    TypeAlternateUtilise = TypeAlternate
    NotInUse = Country
    ' Dialogs that show no details (EnableDetails False): no table is looked up.
    Ajout = NONE
    Lecture = NONE
    maj = NONE
    jamais = NONE
    Normal = NONE
    Files = NONE
    ModeOuverture = NONE
    ' The receipt form reads these rows as they are stored (serial number and part number).
    magasins = NONE
    ' The delivery form's error rows hold delivery lines, which no table value above reads.
    Intersites = NONE
End Enum

''' <summary>
''' Values are explicit and not in declaration order: third parties use 100 to 105, PN uses 201, and
''' documents use 1 to 18.
''' </summary>
Public Enum TypeDocument
    Customer = 100
    Vendor = 101
    Outlet = 102
    Store = 103
    Contact = 104
    FowardingAgent = 105
    PN = 201
    QTN = 1
    RFQ = 3
    REQ = 2
    PO = 4
    RF = 9
    DN = 6
    VInvoive = 10
    CInvoice = 11
    WO = 18
    CNC = 12
    CNF = 13
    RRQ = 8
    RO = 14
    EXC = 15
    EO = 17
    ' Names used by the client, on the values above where they mean the same.
    none = 0
    Undefined = none
    Customers = Customer
    EndOwnerCustomer = 106
    Vendors = Vendor
    Sites = Outlet
    stores = Store
    contacts = Contact
    forwardagents = FowardingAgent
    ePN = PN
    AnyPn = PN
    ItemSite = 202
    Quotation = QTN
    DevisClientSimple = QTN
    Requisition = REQ
    DevisFournisseur = RFQ
    PurchaseOrder = PO
    DISPUTE = 5
    Delivery = DN
    DeliveryNotes = DN
    BL = DN
    BonLivraison = DN
    DNLEXP = DN
    repairquotation = 7
    Receipt = RF
    RECEPTION = RF
    tReceipt = RF
    VendorInvoice = VInvoive
    INVOICE_GENERIC = VInvoive
    CustomerInvoice = CInvoice
    INVOICE = CInvoice
    CreditNoteClient = CNC
    CREDIT_NOTE = CNC
    customerCreditNotes = CNC
    CreditNoteVendor = CNF
    VENDORCN = CNF
    VendorCreditNotes = CNF
    CREDITINVOICE_GENERIC = CNF
    RepairRequisition = RRQ
    RepairReq = RRQ
    repairRequest = RRQ
    RepairOrder = RO
    REPAIR_ORDER = RO
    ExchangeClient = EXC
    ExcClient = EXC
    ExchangeOrder = EO
    EXCFour = EO
    WorkOrder = WO
    ' The credit notes, as MDI.OpenFRM_OpenDoc looks them up in the credit note lists.
    CustomerInvoiceStatus = CNC
    VendorInvoiceStatus = CNF
    ' The name under which MDI.OpenFRM_OpenDoc tests the part numbers that Stock > PN > Open passes.
    PurchaseNoticeReturned = PN
    ' The requisition whose line FRM_RequisitionInfos shows.
    requisitionLine = REQ
End Enum

''' <summary>
''' WO is 12 here but 18 in TypeDocument, where 12 means CNC, so a value cannot be cast from one of
''' these enums to the other.
''' </summary>
Public Enum TypeNumDoc
    Unknown = 0
    Quotation = 1
    Requisition = 2
    RFQ = 3
    PO = 4
    Discrepancy = 5
    Delivery = 6
    RepairQuotation = 7
    RepairRequisition = 8
    Receipt = 9
    VendorInvoice = 10
    CustomerInvoice = 11
    WO = 12
End Enum

#Region "Ancienne Gestion de la tracabilité"
''' <summary>
''' Implicitly numbered like eContent, so the order of members must be kept.
''' </summary>
<System.Serializable()> Public Enum ETypeDocument
    RepairRequisition
    RepairOrder
    ExchangeClient
    ExchangeFour
    WorkOrder
    ' Names read by CFraisManager.
    REPONSECLIENT = RepairRequisition
    REPONSEFOURNISSEUR = RepairOrder
    EXCLIENT = ExchangeClient
    EXFOURNISSEUR = ExchangeFour
End Enum
<System.Serializable()> Public Enum ETypeFiltreStatut
    Tout
    Attente_Cours_Expedition
    Attente_Cours_Reception
End Enum

''' <summary>
''' As a structure, it is copied on each assignment and on each remote call.
''' </summary>
<System.Serializable()> Public Structure SCommande
    Public idCommande As Integer
    Public NumCommande As String
    Public RefClient As String
    Public idRep_CmdClient As Integer
    Public idExc_CmdClient As Integer
    Public idSite As Integer
    Public flgDS As Boolean
    Public flgIntersite As Boolean
    Public idClient_Origine As Integer
    Public idSite_Origine As Integer
    Public RefOutlet As String
    Public NomClient_origine As String
End Structure

#End Region
