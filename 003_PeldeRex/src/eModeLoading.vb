''' <summary>
''' All is zero, so an unset eModeLoading defaults to it.
''' </summary>
Public Enum eModeLoading
    All
    Count
    Limited
End Enum
