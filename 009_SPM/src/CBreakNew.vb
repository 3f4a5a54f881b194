' Sets up break types that each hold a source price-list dataset and a preview copy of it. A lines
' variant reads a minimum quantity and a price from given column positions in each row of the
' first table of a raw dataset; a columns variant takes a minimum quantity and a price column.
Imports TalvoVia

Public MustInherit Class CBreakNew

    Protected m_dtsSource As dts_priceList
    Protected m_dtsPreview As dts_priceList
    Protected m_dtsRaw As DataSet

    Public Sub New(ByVal source As dts_priceList)
        m_dtsSource = source
        ' DataSet.Copy duplicates schema and data, so changes to the preview leave the source
        ' untouched.
        m_dtsPreview = source.Copy()
    End Sub

    Public ReadOnly Property DtsPreview As dts_priceList
        Get
            Return m_dtsPreview
        End Get
    End Property
End Class

Public Class CBreakNew_Lines
    Inherits CBreakNew


    Public Sub New(ByVal source As dts_priceList)
        MyBase.New(source)
    End Sub

    Public Sub AddBreaks(ByVal MinQtyColumn As Integer, ByVal PriceColumn As Integer)
        Dim minQty As Integer
        Dim Price As Decimal
        For Each row As DataRow In m_dtsRaw.Tables(0).Rows
            ' quantité minimum à partir de laquelle ont bénéficie du prix indiqué
            minQty = CInt(row(MinQtyColumn))
            Price = CDec(row(PriceColumn))
        Next
    End Sub
End Class


Public Class CBreakNew_Columns
    Inherits CBreakNew


    Public Sub New(ByVal source As dts_priceList)
        MyBase.New(source)
    End Sub

    Public Sub AddBreak(ByVal minQty As Integer, ByVal priceColumn As Integer)
        ' quantité minimum
        ' colonne pour le prix

    End Sub

End Class
