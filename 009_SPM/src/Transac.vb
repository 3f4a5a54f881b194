''' <summary>
''' Plain data for ICalculType: SCalculData holds one line's quantities, prices, currencies, rate
''' date and totals. The enums list delivery kinds, receipt kinds and the two automatic document
''' types.
''' </summary>
Public Structure SCalculData

    Public qty As Double
    Public unitPrice As Double
    Public iddeviseDepart As Integer
    Public iddeviseArrivee As Integer
    Public exchangeRateDate As DateTime
    Public remise As Double
    Public commissionAgent As Double
    Public fraitUnitaire As Double
    Public prix As Double
    Public totalQtyOrdered As Double
    Public outstandingQty As Double
    Public totalHT As Double
    Public totalTVA As Double
    Public tva As Double

End Structure

Public Enum DeliveryType
    Sale = 1
    Standard = 2
    RepairOrder = 3
    RepairRequisition = 4
    ExcClient = 5
    ExchangeOrder = 6
    WorkOrder = 7
End Enum

Public Enum ReceiptType
    Purchase = 1
    Standard = 2
    RepairReq = 3
    RepairOrder = 4
    ExchangeClient = 5
    ExchangeOrder = 6
    WorkOrder = 7
End Enum

''' <summary>
''' No explicit values are given, so DN is 0 and RF is 1.
''' </summary>
Public Enum TypeDocAuto
    DN
    RF
End Enum
