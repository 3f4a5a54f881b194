''' <summary>
''' Contract for initializing preferences for a given spread and user.
''' </summary>
Public Interface IPersonnalData
    Sub initPref(idSpread As Integer, idUser As Integer)
End Interface
