''' <summary>
''' Computes one line in place through ByRef, and totals an array of lines into a separate result.
''' </summary>
Public Interface ICalculType
    Sub CalculLigne(ByRef datas As SCalculData)
    Sub CalculTotal(ByVal datas() As SCalculData, ByRef dataRetour As SCalculData)
End Interface
