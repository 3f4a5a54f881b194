' Status and type names read by the business classes, on the status codes of Statut and
' Constantes.Statut (each document type has its own block of codes).

''' <summary>
''' Statuses of a purchase order (CMDFOUR) written by CReceipt after a receipt.
''' </summary>
Public Enum eStatutPO
    PO_CREATRANSPORT = Statut.PO.EnAttenteReception
    PO_PARTRECEPTIONNE = Statut.PO.EnCoursReception
    PO_CREPARTIE = Statut.PO.ClôturéeSoldée
    PO_CLOSED = Statut.PO.ClôturéeTropPercu
    ' Names used by the client (CTabPO), on the PO statuses that mean the same.
    Sent = Statut.PO.EnAttenteReception
    Meeting = Statut.PO.EnAttenteReception
    PartialMeeting = Statut.PO.EnCoursReception
    Canceled = Statut.PO.ClôturéeNonSoldée
End Enum

''' <summary>
''' Statuses of a vendor quotation (DEVISFOUR) written by CLignePO from the lines chosen.
''' </summary>
Public Enum EStatutBR
    NonRemplie = Statut.RFQ.Envoyée
    Incomplete = Statut.RFQ.RéponduPartiellement
    Reçue = Statut.RFQ.RéponduTotalement
End Enum

''' <summary>
''' Statuses of the customer exchange (exc_cmdclient) of a vendor exchange, written by CReceipt.
''' </summary>
Public Enum eExcclientStatus
    CSO_CREA = Statut.EXC_Vendor.EnAttenteDeExpedition
    CANCELLED = Statut.EXC_Vendor.ClôturéeNonSoldée
End Enum

''' <summary>
''' Statuses of an exchange order (exc_cmdfour), written by CReceipt.
''' </summary>
Public Enum eExcfourStatus
    COMPLETE = Statut.EO.EnAttenteExpedition
    CANCELLED = Statut.EO.ClôturéeNonSoldée
End Enum

''' <summary>
''' Statuses of a kit work order (kit_workorder), written by CReceipt.
''' </summary>
Public Enum eKitWorkOrderStatus
    KITS_CREA = Statut.WO.ClôturéeSoldée
End Enum

''' <summary>
''' Exchange types (exc_cmdclient.idexctype): 1 and 3 are stock exchanges, 2 and 4 vendor
''' exchanges (CProcess_EXC).
''' </summary>
Public Enum eExcType
    CustomerExchange = 1
    Advanced_Exchange = 2
    Loan = 3
    Partial_Loan = 4
End Enum

''' <summary>
''' The exchange types under the names read by CReceipt.
''' </summary>
Public Enum exctype
    LESS = eExcType.CustomerExchange
    DELT = eExcType.Advanced_Exchange
    [SUB] = eExcType.Loan
    INTR = eExcType.Partial_Loan
End Enum

''' <summary>
''' Invoice types (facture.idtypefacture): 1 customer invoice, 2 vendor invoice, 3 customer credit
''' note, 4 vendor credit note.
''' </summary>
Public Enum eTypeFacture
    Customer = 1
    Facture = Customer
    BonLivraison = 2
    CreditNote = 3
    BonRetour = 4
End Enum

''' <summary>
''' Document sub-types (numdoc.idsoustypedoc) follow TypeDocument.
''' </summary>
Public Enum ESousTypeDoc
    BD_Receipt = TypeDocument.RF
End Enum

Namespace Repair

    ''' <summary>
    ''' Repair types (const_repairtype.ID) that the code tests by value.
    ''' </summary>
    Public Enum ERepairCondType
        Exchange = 1
    End Enum

End Namespace
