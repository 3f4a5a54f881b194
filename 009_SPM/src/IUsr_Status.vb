''' <summary>
''' Status handling for an FRM_ExcClient form: initial, set and update status, linked-document
''' refresh, a client combo check and the DN and RF buttons.
''' </summary>
Public Interface IUsr_Status

    Sub initStatut(ByVal status As Integer)
    Sub setStatut(ByVal status As Integer)
    Sub updateStatut()

    Property FRM As FRM_ExcClient

    Sub refreshLinkedDoc()

    Function isComboChoixClientValide() As Boolean
    ReadOnly Property btn_DN As Button
    ReadOnly Property btn_RF As Button



End Interface
