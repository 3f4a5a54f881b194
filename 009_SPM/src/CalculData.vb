''' <summary>
''' Converts each line's price from its start currency to its target currency, then hands the line
''' or the whole set to the ICalculType strategy in calculType, which computes the amounts. The
''' concrete subclasses only choose that strategy in their constructors, so the calculations need a
''' subclass instance.
''' </summary>
Public MustInherit Class CCalcul
    Private converter As CConversionDevise
    Protected calculType As ICalculType
    Public Sub CalculLigne(ByRef datas As SCalculData)
        datas.prix = converter.ConversionDevise(datas.prix, datas.iddeviseDepart, datas.iddeviseArrivee, datas.exchangeRateDate, True)
        calculType.CalculLigne(datas)
    End Sub
    ''' <summary>
    ''' The array reference is passed by value, so the converted prices written into its elements
    ''' stay visible to the caller after the call.
    ''' </summary>
    Public Sub CalculTotal(ByVal datas() As SCalculData, ByRef dataRetour As SCalculData)
        For i As Integer = 0 To datas.Length - 1
            datas(i).prix = converter.ConversionDevise(datas(i).prix, datas(i).iddeviseDepart, datas(i).iddeviseArrivee, datas(i).exchangeRateDate, True)
        Next
        calculType.CalculTotal(datas, dataRetour)
    End Sub
End Class

Public Class CCalculCreditNote
    Inherits CCalcul
    Public Sub New()
        calculType = New CCalculTypeCreditNote
    End Sub
End Class

Public Class CCalculStandard
    Inherits CCalcul
    Public Sub New()
        calculType = New CCalculTypeStandard
    End Sub
End Class

Public Class CCalculTypeStandard
    Implements ICalculType
    Public Sub CalculLigne(ByRef datas As SCalculData) Implements ICalculType.CalculLigne

    End Sub

    Public Sub CalculTotal(ByVal datas() As SCalculData, ByRef dataRetour As SCalculData) Implements ICalculType.CalculTotal

    End Sub
End Class

Public Class CCalculTypeCreditNote
    Implements ICalculType
    Public Sub CalculLigne(ByRef datas As SCalculData) Implements ICalculType.CalculLigne
        ' For 10 ordered at 5.0 with 2 outstanding and remise 10: authorised 50, requested 2 × 5 ×
        ' 1.10 = 11, totalHT 39, and with tva 20 totalTVA = 39 × 1.20 = 46.8.
        Dim prixDesLignesAutorisees As Double = datas.totalQtyOrdered * datas.unitPrice
        Dim prixDesLignesDemandees As Double = datas.outstandingQty * datas.unitPrice * (1.0 + (datas.remise / 100.0))
        datas.totalHT = prixDesLignesAutorisees - prixDesLignesDemandees
        datas.totalTVA = datas.totalHT * (1.0 + (datas.tva / 100.0))
    End Sub

    ''' <summary>
    ''' Line totals are added onto dataRetour as passed in, so the caller must start it at zero; an
    ''' empty array leaves it unchanged.
    ''' </summary>
    Public Sub CalculTotal(ByVal datas() As SCalculData, ByRef dataRetour As SCalculData) Implements ICalculType.CalculTotal
        For i As Integer = 0 To datas.Length - 1
            CalculLigne(datas(i))
            dataRetour.totalHT += datas(i).totalHT
            dataRetour.totalTVA += datas(i).totalTVA
        Next
    End Sub

End Class
