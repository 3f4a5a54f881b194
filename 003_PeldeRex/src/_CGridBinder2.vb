''' <summary>
''' Holds no state. Its _CGridBinder2Strat property returns Nothing and discards assignments.
''' UpdateDescriptor, SetModeFiltre and SetDataSet have empty bodies.
''' </summary>
Public Class _CGridBinder2

    Public Property _CGridBinder2Strat() As _CGridBinder2Strat
        Get
        End Get
        Set(ByVal value As _CGridBinder2Strat)
        End Set
    End Property

    Public Sub UpdateDescriptor()

    End Sub

    Public Sub SetModeFiltre(ByVal filtre As Boolean)

    End Sub

    Public Sub SetDataSet(ByVal dts As DataSet)

    End Sub

End Class
