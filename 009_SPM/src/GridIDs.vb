' Grid descriptors (SPREAD.IDSPREAD) that the forms bind through CGridBinderSPM. A binder must
' carry the id of the adapter that loaded its data (the column names come from it), so each
' member takes the id of that load in TalvoVia; where TalvoVia names the grid, the member points
' at that name.

''' <summary>
''' Lists of the customer and vendor files (FRM_CUSTOMER, FRM_VENDOR).
''' </summary>
Public Enum SPM_Grids
    rep_ListeRepairReq = 2145
    Exc_listeCommandeClient = 2146
    Exc_listeCommandeFour = 2148
End Enum

''' <summary>
''' Receipts that can be linked to a repair requisition (FRM_RRQ_RF_Linker).
''' </summary>
Public Enum SPM_FORM_ID
    SPM_CRepairRequest = enumApplications.T_APPLICATION_RF_LINKER
End Enum

''' <summary>
''' Work orders of a kit part (FRM_RequisitionInfos, RSWorkOrder.getPNInfosReq).
''' </summary>
Public Enum TABLEAU
    CMD_WO_RECUP_FOR_PN_BY_PN_KIT = 2082
End Enum

''' <summary>
''' Annual break of the vendor invoices (FRM_RuptureAnnuelleFacturation).
''' </summary>
Public Enum ID_GridCtrl
    ACC_AnnualBreak_RecuesPasFacturees = 2084
    ACC_AnnualBreak_FactureesPasRecues = 2085
End Enum

''' <summary>
''' Document number formats (frm_numdocManager, RSDocType.getFormat).
''' </summary>
Public Enum eFieldId
    NUMDOC_FORMAT = 2091
End Enum

''' <summary>
''' Lines of a packing list (frm_packingList, CPackingList).
''' </summary>
Public Enum frmIds
    PKG = 2154
End Enum

''' <summary>
''' Restocking statistics (FRM_Stat_Reappro, RSFreeRequest.getStat_Reappro).
''' </summary>
Public Enum FormulaireDirectory
    FRM_STATS_REAPPRO = 2068
End Enum

''' <summary>
''' Stock of the parts of an exchange (FRM_ExcPNINFOS, RSExcClient.getPNINFOS).
''' </summary>
Public Class CMNDEF
    Public Enum IDXMLLayout
        grd_PNINFOSEXC_STOCK = EGridDescriptor.vExcPNStock
    End Enum
End Class

''' <summary>
''' Contacts of a third party (USR_Contact, RS_Repair.getContactByTiers).
''' </summary>
Public Class Variable
    Public Enum enumVariable
        Client_Contact = GRID.idGridContactTier
    End Enum
End Class
