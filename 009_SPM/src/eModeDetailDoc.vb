''' <summary>
''' Request kinds matching IDoc's refresh and forceClose, plus delivery options, document edit
''' states and line kinds.
''' </summary>
Public Enum eRequestType
    refresh
    forceClose
End Enum

Public Enum DeliveryOption
    Collected = 1
    Shipped = 2
    HandDelivered = 3
    None = 4
End Enum
Public Enum EEtatDocument
    Creation = 0
    Charger = 1
    Modifier = 2
End Enum

Public Enum TypeLigne
    Principale = 1
    ''' <summary>
    ''' Implicit values continue from 1: PrincipaleComposee is 2, Detail 3, Alternate 4 and
    ''' AlternateComposee 5.
    ''' </summary>
    PrincipaleComposee
    Detail
    Alternate
    AlternateComposee
End Enum
