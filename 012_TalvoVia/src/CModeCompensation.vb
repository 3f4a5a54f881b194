''' <summary>
''' Exposes the three compensation modes as shared properties, each pairing an eModeCompensation
''' value with a resource key name in a cValueHeader; every read builds a new instance, so two reads
''' never return the same object.
''' </summary>
Public Class CModeCompensation

    Public Shared ReadOnly Property OnSale As cValueHeader
        Get
            Return New cValueHeader(eModeCompensation.OnSale, "Header_OnSale")
        End Get
    End Property
    Public Shared ReadOnly Property OnGrossRevenue As cValueHeader
        Get
            Return New cValueHeader(eModeCompensation.OnGrossRevenue, "Header_OnGrossRevenue")
        End Get
    End Property
    Public Shared ReadOnly Property OnNetRevenue As cValueHeader
        Get
            Return New cValueHeader(eModeCompensation.OnNetRevenue, "Header_OnNetRevenue")
        End Get
    End Property
End Class
