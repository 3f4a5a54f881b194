' Answers create, view, modify and delete permission questions for the current user by scanning
' two in-memory tables held in DroitsUtilisateur. CATEGORIES holds one row per category label, and
' DROITS holds finer rights tied to a category through IDCATEGORIE. Callers pass an eCategories or
' eRights value, and the value's member name is compared with the LIBELLE column. Each lookup
' returns a CUserRights object with four read-only flags, and a name with no matching row gives
' all four False instead of an error. Both tables must already be loaded into DroitsUtilisateur
' before any lookup runs.
Option Strict On
Option Explicit On
Option Infer On

Imports SPM_Core

Module Module_UserRights

    ''' <summary>
    ''' These table and column names are shared by every lookup below; the four right columns are
    ''' read with CType to Boolean, so a DBNull or non-boolean cell makes the conversion throw.
    ''' </summary>
    Private Const _TableName As String = "CATEGORIES"
    Private Const _TableName2 As String = "DROITS"
    Private Const _UserRightsNameCol As String = "LIBELLE"
    Private Const _IDDROITACCESCol As String = "IDDROITACCES"
    Private Const _IDCATEGORIECol As String = "IDCATEGORIE"
    Private Const _UserRightsCREATE As String = "CREER"
    Private Const _UserRightsVIEW As String = "CONSULTER"
    Private Const _UserRightsMODIFY As String = "MODIFIER"
    Private Const _UserRightsDELETE As String = "SUPPRIMER"

    ''' <summary>
    ''' Each member name is used verbatim as a LIBELLE value through ToString, so Category_PO is
    ''' searched as the string "Category_PO", and renaming a member changes which row matches.
    ''' </summary>
    Public Enum eCategories
        Category_Contact
        Category_Customer
        Category_CustomerInvoice
        Category_Delivery
        Category_Discrepancies
        Category_Exchange
        Category_ExchangeRate
        Category_ForwardAgent
        Category_GeneralData
        Category_PN
        Category_PO
        Category_POStatus
        Category_Quotation
        Category_Receipt
        Category_Repair
        Category_Requisition
        Category_RFQ
        Category_Right
        Category_Site
        Category_Statistics
        Category_StockInformation
        Category_Store
        Category_Vendor
        Category_VendorInvoice
        Category_WorkOrder
        Category_Parameters
        Category_Import
    End Enum

    ''' <summary>
    ''' As with eCategories, each member name is the exact LIBELLE text searched in DROITS; the
    ''' numeric values and member order play no part in lookups.
    ''' </summary>
    Public Enum eRights
        Right_Address
        Right_Alternate
        Right_ATAChapter
        Right_AvailableForSale
        Right_Bank
        Right_Certification
        Right_CertifPN
        Right_Characteristic
        Right_CheckList
        Right_Comment
        Right_Cond
        Right_Contact
        Right_ConvertUOMBase
        Right_Cost
        Right_Country
        Right_Currency
        Right_CustomerCategory
        Right_CustomTariffHeading
        Right_DelayPayment
        Right_DeliveryType
        Right_Department
        Right_Description
        Right_DistributorFor
        Right_DocType
        Right_Documentation
        Right_Effectivity
        Right_Family
        Right_ForwardAgent
        Right_ForwardingAgentAccount
        Right_ImportLicence
        Right_Incoterms
        Right_Inventory
        Right_Job
        Right_Kit
        Right_Location
        Right_Lock
        Right_Maintenance
        Right_MilSpec
        Right_MiscParam
        Right_ModePayment
        Right_NATOSpec
        Right_OtherSpec
        Right_Package
        Right_Payment
        Right_PriceList
        Right_ReceiptType
        Right_RelationTypeAlternate
        Right_Reliability
        Right_RepresentedBy
        Right_StockAnalysis
        Right_Store
        Right_Tray
        Right_TypeAlternate
        Right_UOM
        Right_UOMPN
        Right_VAT
        Right_VendorCategory
        Right_CustomerExclusivityManager
        Right_CompensationRateManager
        Right_Pictures
        Right_BinNumber
        Right_ILS
        Right_PriceListImport
        Right_PNImport
        Right_StockImport
        Right_Reminder
    End Enum

    ''' <summary>
    ''' Each constructor starts every flag at False, and the category-based constructors delegate to
    ''' the module's GetUserRights overloads to fill them.
    ''' </summary>
    Public Class CUserRights
        Private m_Create, m_View, m_Modify, m_Delete As Boolean
        Public Sub New()
            m_Create = False
            m_View = False
            m_Modify = False
            m_Delete = False
        End Sub
        ''' <summary>
        ''' Copies the flags from the CATEGORIES row whose label equals the category's member name;
        ''' if no row matches, all four flags stay False.
        ''' </summary>
        Public Sub New(ByVal Category As eCategories)
            m_Create = False
            m_View = False
            m_Modify = False
            m_Delete = False
            With GetUserRights(Category)
                m_Create = .R_Create
                m_View = .R_View
                m_Modify = .R_Modify
                m_Delete = .R_Delete
            End With
        End Sub
        ''' <summary>
        ''' Copies the flags of the named right within the given category, as resolved by the
        ''' two-string GetUserRights.
        ''' </summary>
        Public Sub New(ByVal Category As eCategories, ByVal SubCategory As eRights)
            m_Create = False
            m_View = False
            m_Modify = False
            m_Delete = False
            With GetUserRights(Category, SubCategory)
                m_Create = .R_Create
                m_View = .R_View
                m_Modify = .R_Modify
                m_Delete = .R_Delete
            End With
        End Sub
        Public Sub New(ByVal Create As Boolean, ByVal View As Boolean, ByVal Modify As Boolean, ByVal Delete As Boolean)
            m_Create = False
            m_View = False
            m_Modify = False
            m_Delete = False
            m_Create = Create
            m_View = View
            m_Modify = Modify
            m_Delete = Delete
        End Sub

        Public ReadOnly Property R_Create() As Boolean
            Get
                Return m_Create
            End Get
        End Property
        Public ReadOnly Property R_View() As Boolean
            Get
                Return m_View
            End Get
        End Property
        Public ReadOnly Property R_Modify() As Boolean
            Get
                Return m_Modify
            End Get
        End Property
        Public ReadOnly Property R_Delete() As Boolean
            Get
                Return m_Delete
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This is the category-level lookup: overload resolution picks the private String version,
    ''' which searches only CATEGORIES.
    ''' </summary>
    Public Function GetUserRights(ByVal UserRightsItem As eCategories) As CUserRights
        Return GetUserRights(UserRightsItem.ToString)
    End Function

    ''' <summary>
    ''' This lookup ignores category: the first DROITS row with a matching label wins wherever it
    ''' belongs, so a label reused under two categories returns the earlier row.
    ''' </summary>
    Public Function GetUserRights(ByVal UserRightsItem As eRights) As CUserRights
        Return GetUserSubRights(UserRightsItem.ToString)
    End Function

    Private Function GetUserSubRights(ByVal UserRightsName As String) As CUserRights
        Dim dt As DataTable
        Dim i As Int32
        dt = DroitsUtilisateur.Tables(_TableName2)
        For i = 0 To dt.Rows.Count - 1
            ' The loop returns on the first matching row, so later rows with the same label are
            ' never read.
            If dt.Rows(i)(_UserRightsNameCol).ToString = UserRightsName Then
                Return New CUserRights(CType(dt.Rows(i)(_UserRightsCREATE), Boolean), _
                                        CType(dt.Rows(i)(_UserRightsVIEW), Boolean), _
                                        CType(dt.Rows(i)(_UserRightsMODIFY), Boolean), _
                                        CType(dt.Rows(i)(_UserRightsDELETE), Boolean))
            End If
        Next i
        dt = Nothing
        ' No label matched, so every right is denied.
        Return New CUserRights(False, False, False, False)
    End Function

    Private Function GetUserRights(ByVal UserRightsName As String) As CUserRights
        Dim dt As DataTable
        Dim i As Int32
        dt = DroitsUtilisateur.Tables(_TableName)
        For i = 0 To dt.Rows.Count - 1
            ' Same first-match rule as GetUserSubRights, but against CATEGORIES.
            If dt.Rows(i)(_UserRightsNameCol).ToString = UserRightsName Then
                Return New CUserRights(CType(dt.Rows(i)(_UserRightsCREATE), Boolean), _
                                        CType(dt.Rows(i)(_UserRightsVIEW), Boolean), _
                                        CType(dt.Rows(i)(_UserRightsMODIFY), Boolean), _
                                        CType(dt.Rows(i)(_UserRightsDELETE), Boolean))
            End If
        Next i
        dt = Nothing
        Return New CUserRights(False, False, False, False)
    End Function

    ''' <summary>
    ''' Resolves a right scoped to one category; for example, (Category_PN, Right_Alternate) finds
    ''' the CATEGORIES row labelled "Category_PN" and takes its IDDROITACCES. It then searches
    ''' DROITS for a row with that IDCATEGORIE labelled "Right_Alternate".
    ''' </summary>
    Public Function GetUserRights(ByVal CategoryRight As eCategories, _
                                  ByVal subRightName As eRights) As CUserRights
        Return GetUserRights(CategoryRight.ToString, _
                             subRightName.ToString)
    End Function

    ''' <param name="UserRightsName">Retrieves rights for a category</param>
    ''' <param name="subRightName">Retrieves rights for the subCategory</param>
    Private Function GetUserRights(ByVal UserRightsName As String, _
                                   ByVal subRightName As String) As CUserRights

        Dim idDroitsAcces As Integer = -1
        Dim dt As DataTable
        Dim dt2 As DataTable
        Dim i As Int32

        dt = DroitsUtilisateur.Tables(_TableName)


        ' Unlike the single-name lookups, this loop does not stop at a match, so if several
        ' CATEGORIES rows share the label, the last one's IDDROITACCES is kept.
        For i = 0 To dt.Rows.Count - 1
            If dt.Rows(i)(_UserRightsNameCol).ToString = UserRightsName Then
                idDroitsAcces = CType(dt.Rows(i)(_IDDROITACCESCol), Integer)
            End If
        Next i
        ' The assertion only fires in debug builds; in every build, an id of zero or less returns
        ' all-False rights. That includes the -1 start value left when no label matched.
        Debug.Assert(idDroitsAcces > 0)
        If idDroitsAcces <= 0 Then
            Return New CUserRights
        End If

        dt = Nothing
        dt2 = DroitsUtilisateur.Tables(_TableName2)
        For i = 0 To dt2.Rows.Count - 1
            ' The category id is checked before the label, so a right name only matches inside the
            ' resolved category; identical labels under other categories are skipped.
            If CType(dt2.Rows(i)(_IDCATEGORIECol), Integer) = idDroitsAcces Then
                If dt2.Rows(i)(_UserRightsNameCol).ToString = subRightName Then
                    Return New CUserRights(CType(dt2.Rows(i)(_UserRightsCREATE), Boolean), _
                                            CType(dt2.Rows(i)(_UserRightsVIEW), Boolean), _
                                            CType(dt2.Rows(i)(_UserRightsMODIFY), Boolean), _
                                            CType(dt2.Rows(i)(_UserRightsDELETE), Boolean))
                End If
            End If
        Next i

        dt2 = Nothing
        ' The category was found but holds no right with this label, so all rights are denied.
        Return New CUserRights
    End Function

End Module
