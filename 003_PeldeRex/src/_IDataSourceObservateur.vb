' Observer callbacks that receive the DataSet after a data source is added and before one is
' fetched.
Imports System.Data

Public Interface _IDataSourceObservateur
    Sub afterDataSourceAdded(ByVal dts As DataSet)
    Sub beforeDataSourceGetted(ByVal dts As DataSet)
End Interface
