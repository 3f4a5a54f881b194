''' <summary>
''' Seven public ArrayList fields, each Nothing until a caller assigns a list; the class is
''' serializable.
''' </summary>
<Serializable()> Public Class CSaveReturn
    Public idContactAdded As ArrayList
    Public idCmd As ArrayList
    Public idLgns As ArrayList
    Public idInvoiceAddress As ArrayList
    Public idTransitaire As ArrayList
    Public idScrap As ArrayList
    Public idLgnsOther As ArrayList

End Class
