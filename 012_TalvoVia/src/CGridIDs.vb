' Grid descriptors (SPREAD.IDSPREAD) that the business classes load and save through
' CDataSetAdapter. Where the client binds the same grid or the database updater defines it, the
' number is theirs; the others take numbers of their own in 2201-2220, and the SPREAD rows of db/
' must carry them.

''' <summary>
''' Grids of the delivery (CDelivery).
''' </summary>
Public Enum LIST_ID
    LIST_DELIVERY = 2112
    ORDER_PREPARATION = 2151
    PICKING_LIST = 2152
    BD_DELIVERY_DOCK_VSITE_PRINT = 2201
    CMDFOUR = 2202
    VEXP_PRINT = 2203
    BD_DELIVERY_NOT_VLGNS_PRINT = 2204
End Enum

''' <summary>
''' Grids of the receipt (CReceipt).
''' </summary>
Public Enum EAllGridDescriptor
    SEO_PN_RECEIPT_RECEIPTFORM = 2113
    SEO_PN_RECEIPT_UNPACKING = 2205
    SEO_PN_RECEIPT_ENTRY = 2206
End Enum

''' <summary>
''' Stock of the parts of an exchange (RSExcClient).
''' </summary>
Public Enum EGridDescriptor
    vExcPNStock = 2207
End Enum

''' <summary>
''' Packing list of a customer (Third.CCustomer).
''' </summary>
Public Enum DossierTiers
    Customer_PackingList = 2208
End Enum

''' <summary>
''' Contacts of a third party (RS_Repair).
''' </summary>
Public Enum GRID
    idGridContactTier = 2209
End Enum

''' <summary>
''' Receipts that can be linked to a repair requisition (RSRepairReq).
''' </summary>
Public Enum enumApplications
    T_APPLICATION_RF_LINKER = 2210
End Enum

''' <summary>
''' Grids of the customer invoice (CCustomerInvoice).
''' </summary>
Public Enum CGridDescriptor_MISC
    GRID_LIST_FACTURES = 2114
    GRID_LIST_CNC = 2116
    GRID_GET_ETAT_FACTURATION = 2160
    GRID_LGNFACTURE_CARACT = 2211
End Enum
