' Holds program-wide definitions that the forms share: the opening-mode enumeration, an
' Integer-based copy of its three base modes, a grid identifier, and public fields holding the
' user rights and one TalvoVia object per record type. A module's members are reachable without
' qualification from anywhere in the project, so every form reads and writes the same instances.
' The enumerations only define numbers, so any form can compare a mode by alias or base name and
' get the same result.
Imports SPM_Core.CacheTools.Tiers
Imports System.Data.SqlClient
Imports Microsoft.Win32
Imports Microsoft.VisualBasic
Imports TalvoVia.RSCache


Public Module Module1
    ''' <summary>
    ''' Consultation, Modification and Creation take 0, 1 and 2, and every alias is set equal to one
    ''' of them. For example, Lecture = Consultation = 0, so a test against either name matches.
    ''' Because several names share one value, ToString on such a value may return any of those
    ''' names, so compare values, not their text.
    ''' </summary>
    Public Enum ModeOuverture
        Consultation
        Modification
        Creation
        ' Names used by the forms, on the values above where they mean the same.
        Lecture = Consultation
        LectureSeule = Consultation
        READ = Consultation
        READ_ONLY = Consultation
        [ReadOnly] = Consultation
        _READONLY = Consultation
        CONSULT = Consultation
        Visualisation = Consultation
        Visualiser = Consultation
        Visu = Consultation
        VIEW = Consultation
        ModeConsultation = Consultation
        MODE_CONSULTATION = Consultation
        AFFICHAGE = Consultation
        DETAILS = Consultation
        Historique = Consultation
        OUVERTURE_RECHERCHE = Consultation
        liste = Consultation
        Modif = Modification
        MODIFY = Modification
        Modifier = Modification
        Edit = Modification
        EDITION = Modification
        ecriture = Modification
        UPDATE = Modification
        Mise_a_Jour = Modification
        ModeModification = Modification
        ModificationEnCours = Modification
        Edition_Standard = Modification
        Normal = Modification
        CONTRIB = Modification
        CREA = Creation
        NOUVEAU = Creation
        [NEW] = Creation
        Create = Creation
        Creer = Creation
        MODE_CREATION = Creation
        ModeCreation = Creation
        Creation_Standard = Creation
        Ajout = Creation
        creationParent = Creation
        Importation = Creation
        ' Modes that some forms test on their own (a branch of their own), never one of the above.
        Duplication = 3
        RENEW = 4
        ControlOnly = 5
        ViewApproval = 6
        Avancement = 7
        Aucun = 8
    End Enum

    ''' <summary>
    ''' Opening mode of the documents whose Mode property takes an Integer (FRM_QUOTATION...):
    ''' the same numbers as ModeOuverture.
    ''' </summary>
    Public Enum ModeEdition
        ''' <summary>
        ''' Each member copies a ModeOuverture base value (0, 1, 2), so converting an Integer mode
        ''' between the two enumerations keeps its meaning.
        ''' </summary>
        VIEW = ModeOuverture.Consultation
        MODIFY = ModeOuverture.Modification
        CREATE = ModeOuverture.Creation
    End Enum
    ''' <summary>
    ''' Grid of the characteristics of the invoice lines (the one the server's CCustomerInvoice
    ''' loads and saves).
    ''' </summary>
    Public Const me_FACTURE_CARACT As Integer = TalvoVia.CGridDescriptor_MISC.GRID_LGNFACTURE_CARACT

    ''' <summary>
    ''' Being a module field, this is shared by all forms and is Nothing until some code assigns it.
    ''' </summary>
    Public DroitsUtilisateur As DataSet

    'RS...
    Public rs_PN As TalvoVia.RSPN
    
    ''' <summary>
    ''' Each of these record-access objects starts as Nothing; any form that uses one relies on it
    ''' having been created first.
    ''' </summary>
    Public rs_ConfigBD As TalvoVia.RSConfigBD
    Public rs_Cache As TalvoVia.RSCache
    Public rs_FreeRequest As TalvoVia.RSFreeRequest
    Public rs_Rate As TalvoVia.RSRate
    Public rs_User As TalvoVia.RSUser
    Public rs_Groupe As TalvoVia.RSGroup
    Public rs_Requisition As TalvoVia.RSRequisition
    Public rs_DocType As TalvoVia.RSDocType
    Public rs_Receipt As TalvoVia.RSReceipt
    Public rs_Delivery As TalvoVia.RSDelivery
    Public rs_PO As TalvoVia.RSPO
    Public rs_Quotation As TalvoVia.RSQuotation
    Public rs_Pays As TalvoVia.RSPays
    Public rs_RFQ As TalvoVia.RSRFQ
    Public rs_Counter As TalvoVia.RSCounter
    Public rs_ErrorInfo As TalvoVia.RSErrorInfo
    Public rs_Site As TalvoVia.RSSite
    Public rs_Store As TalvoVia.RSStore
    Public rs_PersonnalData As TalvoVia.RSPersonnalData
    Public rs_GeneralData As TalvoVia.RSGeneralData
    Public rs_Contact As TalvoVia.RSContact
    Public rs_Coord As TalvoVia.RSCoord
    Public rs_Customer As TalvoVia.RSCustomer
    Public rs_Vendor As TalvoVia.RSVendor
    Public rs_ForwardAgent As TalvoVia.RSForwardAgent
    Public rs_CustomerInvoice As TalvoVia.RSCustomerInvoice
    Public rs_VendorInvoice As TalvoVia.RSVendorInvoice
    Public rs_RepairQuot As TalvoVia.RSRepairQuot
    Public rs_RepairRequisition As TalvoVia.RSRepairRequisition
    Public rs_Req As TalvoVia.RSReq
    Public rs_RepairReq As TalvoVia.RSRepairReq
    Public rs_RepairCmdFour As TalvoVia.RSRepairCmdFour
    Public rs_ExchangeClient As TalvoVia.RSExcClient
    Public rs_ExchangeFour As TalvoVia.RSExcFour
    Public rs_WorkOrder As TalvoVia.KIT.RSWorkOrder
    Public rs_ExchangeRateAutoUpdate As TalvoVia.CSExchangeRateAutoUpdate
    Public rs_TestFacture As TalvoVia.RS_TestFacture
    Public rs_CustomerInvoiceNew As TalvoVia.RSCustomerInvoiceNew
    ''' <summary>
    ''' Strings declared without a value start as Nothing, not as an empty string.
    ''' </summary>
    Public CompanyName As String
    Public ProductName As String

End Module
