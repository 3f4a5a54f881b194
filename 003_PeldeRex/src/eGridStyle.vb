''' <summary>
''' Two grid display styles: a read-only display mode and the standard mode.
''' </summary>
Public Enum eGridStyle
    AffichageReadonly
    Standard
End Enum
