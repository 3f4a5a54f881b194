''' <summary>
''' Numbering starts at 1, so the default value 0 of an unset variable matches no member.
''' </summary>
Public Enum eSPM_Distribution
    Altetra = 1
    ELRIVIO = 2
    Tarmac = 3
    ' The same three values under the names of the client (CConstantesManager) and of the
    ' editions (CUser.AllowNewUsers): 1 the free/personal one, 2 the client one, 3 the server one.
    FreeOnline = Altetra
    SPM_Client = ELRIVIO
    SPM_Server = Tarmac
    Edition_Perso = Altetra
    Edition_PME = ELRIVIO
    Edition_Ent = Tarmac
    TGA = Tarmac
End Enum

''' <summary>
''' Numbering skips 2. Keep the values explicit so existing numbers keep their meaning when
''' members are added.
''' </summary>
Public Enum eRecuperationMode
    Last = 0
    Last90 = 1
    All = 3
    Week = 4
    ' Names used by the client (FRM_ExchangeRateImport).
    ModeEcartBAFEuro = Last
    Mode90jEuro = Last90
    ModeAllEuro = All
    ModeWeek = Week
End Enum

''' <summary>
''' Error is 0, so an unset variable of this type reads as Error, never OK.
''' </summary>
Public Enum eRecuperationStatus
    [Error] = 0
    OK = 1
    AlreadyUpdating = 2
    AlreadyRunning = AlreadyUpdating
End Enum

''' <summary>
''' Starts at 1, so the default 0 matches no option.
''' </summary>
Public Enum eOptionCalculInvoice
    Sales = 1
    GrossRevenue = 2
    NetRevenue = 3
    ' Names read by CCustomerInvoice.getMontantTotalHT, in the same order.
    costPlus = Sales
    profit = GrossRevenue
    economic = NetRevenue
    ' Vendor invoices: amounts taken all taxes included (FRM_VendorInvoice saves every invoice with it).
    TTC = 4
End Enum

Namespace Constantes.InspectionList

    ''' <summary>
    ''' No is 0, so an unanswered question defaults to No, not NA.
    ''' </summary>
    Public Enum QuestionValues
        No = 0
        Yes = 1
        NA = 2
    End Enum

End Namespace

Namespace Constantes.Statut

    ''' <summary>
    ''' Each document type has its own block of status codes: Quotation 1-7, Requisition 10-17, RFQ
    ''' 20-29, PO 30-37, RepairQuotation 40-46, RepairRequisition 50-57 and Facture 60-66. Keep new
    ''' codes inside their own block so a code alone still identifies its type.
    ''' </summary>
    Public Enum Requisition
        EnCours = 10
        EnAttenteDeValidation = 11
        Validée = 12
        EnAttenteReappro = 13
        EnAttenteExpedition = 14
        EnCoursExpedition = 15
        ClôturéeSoldée = 16
        ClôturéeNonSoldée = 17
    End Enum

    Public Enum RepairRequisition
        EnCours = 50
        EnAttenteDeValidation = 51
        Validée = 52
        EnAttenteReappro = 53
        EnAttenteExpedition = 54
        EnCoursExpedition = 55
        ClôturéeSoldée = 56
        ClôturéeNonSoldée = 57
    End Enum

    Public Enum RFQ
        EnCours = 20
        EnAttenteDeValidation = 21
        Validée = 22
        Envoyée = 23
        RéponduTotalement = 24
        RéponduPartiellement = 25
        ClôturéeAcceptéePartiellement = 26
        ClôturéeAcceptéeTotalement = 27
        ClôturéeRefusée = 28
        ClôturéeAnnulée = 29
    End Enum

    Public Enum Quotation
        EnCours = 1
        EnAttenteDeValidation = 2
        Validée = 3
        Envoyée = 4
        ClôturéeAcceptéePartiellement = 5
        ClôturéeAcceptéeTotalement = 6
        ClôturéeRefusée = 7
    End Enum

    Public Enum RepairQuotation
        EnCours = 40
        EnAttenteDeValidation = 41
        Validée = 42
        Envoyée = 43
        ClôturéeAcceptéePartiellement = 44
        ClôturéeAcceptéeTotalement = 45
        ClôturéeRefusée = 46
    End Enum

    Public Enum PO
        EnCours = 30
        EnAttenteDeValidation = 31
        Validée = 32
        EnAttenteReception = 33
        EnCoursReception = 34
        ClôturéeSoldée = 35
        ClôturéeTropPercu = 36
        ClôturéeNonSoldée = 37
    End Enum

    ''' <summary>
    ''' Annulée is 66, so it sorts after the closed states even though it is not one of them.
    ''' </summary>
    Public Enum Facture
        EnCours = 60
        EnAttenteDeValidation = 61
        Validée = 62
        PartiellementPayée = 63
        ClôturéeSoldée = 64
        ClôturéeNonSoldée = 65
        Annulée = 66
    End Enum

End Namespace

Namespace Statut

    ''' <summary>
    ''' These match Constantes.Statut name for name and value for value. Integer
    ''' conversion between the two sets gives the same status everywhere.
    ''' </summary>
    Public Enum Requisition
        EnCours = 10
        EnAttenteDeValidation = 11
        Validée = 12
        EnAttenteReappro = 13
        EnAttenteExpedition = 14
        EnCoursExpedition = 15
        ClôturéeSoldée = 16
        ClôturéeNonSoldée = 17
    End Enum

    Public Enum RepairRequisition
        EnCours = 50
        EnAttenteDeValidation = 51
        Validée = 52
        EnAttenteReappro = 53
        EnAttenteExpedition = 54
        EnCoursExpedition = 55
        ClôturéeSoldée = 56
        ClôturéeNonSoldée = 57
    End Enum

    Public Enum RFQ
        EnCours = 20
        EnAttenteDeValidation = 21
        Validée = 22
        Envoyée = 23
        RéponduTotalement = 24
        RéponduPartiellement = 25
        ClôturéeAcceptéePartiellement = 26
        ClôturéeAcceptéeTotalement = 27
        ClôturéeRefusée = 28
        ClôturéeAnnulée = 29
    End Enum

    Public Enum Quotation
        EnCours = 1
        EnAttenteDeValidation = 2
        Validée = 3
        Envoyée = 4
        ClôturéeAcceptéePartiellement = 5
        ClôturéeAcceptéeTotalement = 6
        ClôturéeRefusée = 7
        ' Names used by the client, on the values above where they mean the same.
        Quotation_Refused = ClôturéeRefusée
        Quotation_Accepted = ClôturéeAcceptéeTotalement
        ' No STATUT row: a quotation past its validity date.
        Quotation_Expired = 8
    End Enum

    Public Enum RepairQuotation
        EnCours = 40
        EnAttenteDeValidation = 41
        Validée = 42
        Envoyée = 43
        ClôturéeAcceptéePartiellement = 44
        ClôturéeAcceptéeTotalement = 45
        ClôturéeRefusée = 46
    End Enum

    Public Enum PO
        EnCours = 30
        EnAttenteDeValidation = 31
        Validée = 32
        EnAttenteReception = 33
        EnCoursReception = 34
        ClôturéeSoldée = 35
        ClôturéeTropPercu = 36
        ClôturéeNonSoldée = 37
    End Enum

    ''' <summary>
    ''' Here each closed state has its own code, 64 and 65.
    ''' </summary>
    Public Enum Facture
        EnCours = 60
        EnAttenteDeValidation = 61
        Validée = 62
        PartiellementPayée = 63
        ClôturéeSoldée = 64
        ClôturéeNonSoldée = 65
        Annulée = 66
    End Enum

    ''' <summary>
    ''' RO uses 90-101, RRQ 67-82, EXC_Stock 110-121, EXC_Vendor 130-142, EO 150-158 and WO 160-163.
    ''' RRQ starts right after Facture ends at 66, so RRQ has no spare codes below it.
    ''' </summary>
    Public Enum RO
        EnCreation = 90
        EnAttenteDeValidation = 91
        Validée = 92
        EnAttenteExpedition = 93
        EnCoursExpedition = 94
        EnAttenteQuotation = 95
        EnAttenteDeChoixClient = 96
        EnAttenteDeReparation = 97
        EnAttenteDeRetour = 98
        EnAttenteDeDestruction = 99
        ClôturéeSoldée = 100
        ClôturéeNonSoldée = 101
        ' Names used by the client, on the values above where they mean the same.
        DevisEditeAuClient = EnAttenteDeChoixClient
    End Enum

    Public Enum RRQ
        EnCreation = 67
        EnAttenteDeValidation = 68
        Validée = 69
        EnAttenteDeReception = 70
        EnCoursReception = 71
        EnAttenteDeCreationRO = 72
        EnAttenteDeQuotationRO = 73
        EnAttenteDeQuotation = 74
        EnAttenteDeChoixClient = 75
        EnAttenteDeReparation = 76
        EnAttenteDeRetour = 77
        EnAttenteDeDestruction = 78
        EnAttenteExpedition = 79
        EnCoursExpedition = 80
        ClôturéeSoldée = 81
        ClôturéeNonSoldée = 82
        ' Names used by the client, on the values above where they mean the same.
        ASKINVOICE_REPAIRSTATION = EnAttenteDeQuotationRO
        QUOTE_SENT = EnAttenteDeQuotation
        CUSTOMER_CHOICE = EnAttenteDeChoixClient
    End Enum

    Public Enum EXC_Vendor
        EnCreation = 130
        EnAttenteDeValidation = 131
        Validée = 132
        EnAttenteDeQuotationClient = 133
        EnAttenteDeCustomerAck = 134
        EnAttenteDeCreationEO = 135
        EnAttenteDeEchangeFournisseur = 136
        EnAttenteDeExpedition = 137
        EnAttenteDeReception = 138
        EnAttenteDeFinEO = 139
        ClôturéeSoldée = 140
        ClôturéeNonSoldée = 141
        ClôturéeNonAcceptée = 142
        ' Names used by the client, on the values above where they mean the same.
        WaitingCreation = EnCreation
        WaitingForValidation = EnAttenteDeValidation
        Validated = Validée
        WaitingForCustQuoting = EnAttenteDeQuotationClient
        WaitingForCustChoice = EnAttenteDeCustomerAck
    End Enum

    Public Enum EXC_Stock
        EnCreation = 110
        EnAttenteDeValidation = 111
        Validée = 112
        EnAttenteDeQuotationClient = 113
        EnAttenteDeCustomerAck = 114
        EnAttenteDeExpedition = 115
        EnAttenteDeReception = 116
        EnAttenteDeCreationRO = 117
        EnAttenteDeReparation = 118
        ClôturéeSoldée = 119
        ClôturéeNonSoldée = 120
        ClôturéeNonAcceptée = 121
    End Enum

    Public Enum EO
        EnCreation = 150
        EnAttenteDeValidation = 151
        Validée = 152
        EnAttenteDEnvoiAuVendeur = 153
        EnAttenteDeReception = 154
        EnAttenteDeReceptionClient = 155
        EnAttenteExpedition = 156
        ClôturéeSoldée = 157
        ClôturéeNonSoldée = 158
        ' Names used by the client, on the values above where they mean the same.
        EN_CREATION = EnCreation
        ATTENTE_VALIDATION = EnAttenteDeValidation
        eAValider = EnAttenteDeValidation
        VALIDE = Validée
        EN_ENVOI = EnAttenteDEnvoiAuVendeur
        EnAttentePriseEnCharge = EnAttenteDEnvoiAuVendeur
        EN_COURS = EnAttenteDeReception
        CLOTURE_SOLDE = EnAttenteDeReceptionClient
        CLOTURE_NON_SOLDE = EnAttenteExpedition
        FACTURE = ClôturéeSoldée
        CLOTURE_SOLDE_AVOIR = ClôturéeNonSoldée
    End Enum

    Public Enum WO
        EnCreation = 160
        EnCours = 161
        ClôturéeSoldée = 162
        ClôturéeNonSoldée = 163
        ' Names used by the client, on the values above where they mean the same.
        INCREATION = EnCreation
        INPROGRESS = EnCours
    End Enum

End Namespace
