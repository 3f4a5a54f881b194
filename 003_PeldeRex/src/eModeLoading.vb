''' <summary>
''' All is zero, so an unset eModeLoading defaults to it.
''' </summary>
Public Enum eModeLoading
    All
    Count
    Limited
    ' Other names of the same modes: CDataSetAdapter reads ExceedOnly and TakeBestSample; the lists
    ' load with a count first (their too-many-lines warning) and force the load with eForceLoad.
    ExceedOnly = Count
    TakeBestSample = Limited
    eFirstLoad = Count
    eReload = Count
    Filtre = Count
    REFRESH = Count
    Normal = Count
    newList = Count
    eForceLoad = All
End Enum
