''' <summary>
''' Implements _IDataSourceObservable with addObservateur and removeObservateur, alongside
''' SetDataSet and GetDataSet. Every member has an empty body, so no dataset or observer is kept.
''' </summary>
Public Class _CDataSource
    Implements _IDataSourceObservable

    Public Sub SetDataSet(ByVal dts As DataSet)

    End Sub

    Public Function GetDataSet() As DataSet
    End Function

    Public Sub addObservateur(ByVal observateur As _IDataSourceObservateur) Implements _IDataSourceObservable.addObservateur

    End Sub

    Public Sub removeObservateur(ByVal observateur As _IDataSourceObservateur) Implements _IDataSourceObservable.removeObservateur

    End Sub

End Class
