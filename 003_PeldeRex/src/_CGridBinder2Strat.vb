''' <summary>
''' Abstract base for binder strategies. Its _CFiltre property keeps no value, and SetDataSet and
''' GetDataSet do nothing.
''' </summary>
Public MustInherit Class _CGridBinder2Strat

    Public Property _CFiltre() As _CFiltre
        Get
        End Get
        Set(ByVal value As _CFiltre)
        End Set
    End Property

    Public Sub SetDataSet(ByVal dts As DataSet)

    End Sub

    Public Function GetDataSet() As DataSet
    End Function

End Class
