' Service whose grid-descriptor property returns CAllGridDescriptor.getInstance(0, Nothing) on
' each read and whose service name is its ToString text.
Imports PeldeRex

Public Class CSGrid
    Inherits CSSPM

    Public ReadOnly Property AllGridDescriptor() As CAllGridDescriptor
        Get
            Return CAllGridDescriptor.getInstance(0, Nothing)
        End Get
    End Property

    Public Overrides Function GetServiceName() As String
        Return Me.ToString
    End Function

End Class
