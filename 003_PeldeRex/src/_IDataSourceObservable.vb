''' <summary>
''' Lets observers of type _IDataSourceObservateur register for data source notifications and
''' unregister from them.
''' </summary>
Public Interface _IDataSourceObservable
    Sub addObservateur(ByVal observateur As _IDataSourceObservateur)
    Sub removeObservateur(ByVal observateur As _IDataSourceObservateur)
End Interface
