' Declares the CSpreadCombo fields of the customer form's partial class, so that other parts of
' the form can create them and handle their events.
Imports TalvoVia.CUSTOMER
Imports SPM_Core.DOCUMENTS
Imports VelveVik.AppTools
Imports SPM.GlobalsModule
Imports SPM_Core.FORWARDAGENT
Imports SPM_Core.CONTACT
Imports SPM_DBUpdater
Imports WelreRex.AxlVariant
Imports TalvoVia.REMINDER
Imports TalvoVia.TEMPLATEFILE

Partial Public Class FRM_CUSTOMER
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses receive these combos' events, and assigning a
    ''' new instance moves those handlers to it. Each field stays Nothing until it is assigned, so
    ''' any access before then fails.
    ''' </summary>
    Private WithEvents ComboSpreadInvoicingVAT As CSpreadCombo
    Private WithEvents ComboSpreadInvoicingVATFiltre As CSpreadCombo
    Private WithEvents ComboSpreadInvoicingCurrency As CSpreadCombo
    Private WithEvents ComboSpreadInvoicingCurrencyFiltre As CSpreadCombo
    Private WithEvents ComboSpreadDeliveryVAT As CSpreadCombo
    Private WithEvents ComboSpreadDeliveryVATFiltre As CSpreadCombo
    Private WithEvents ComboSpreadDeliveryCurrency As CSpreadCombo
    Private WithEvents ComboSpreadDeliveryCurrencyFiltre As CSpreadCombo
    ''' <summary>
    ''' Unlike the VAT and currency combos above, these filter combos have no counterpart without
    ''' the Filtre suffix, and the same WithEvents rules apply to them.
    ''' </summary>
    Private WithEvents ComboSpreadInvoicingDefaultFiltre As CSpreadCombo
    Private WithEvents ComboSpreadDeliveryDefaultFiltre As CSpreadCombo
    Private WithEvents ComboSpreadContactDefaultFiltre As CSpreadCombo
    Private WithEvents ComboSpreadContactDepartmentFiltre As CSpreadCombo
    Private WithEvents ComboSpreadForwardAgentDefaultFiltre As CSpreadCombo
    Private WithEvents ComboSpreadQuotationStatusFiltre As CSpreadCombo
    Private WithEvents ComboSpreadRequisitionStatusFiltre As CSpreadCombo
    Private WithEvents ComboSpreadRepairQuotationStatusFiltre As CSpreadCombo
    Private WithEvents ComboSpreadRepairRequisitionStatusFiltre As CSpreadCombo
    Private WithEvents ComboSpreadInvoiceStatusFiltre As CSpreadCombo
End Class
