' Serializable container carrying an integer and a DataSet together as one value.
Imports System.Data

<System.Serializable()> _
Public Class CQuotation_Return
    Public idRetour As Integer
    Public dts_otherQuotations As DataSet
End Class
