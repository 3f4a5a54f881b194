''' <summary>
''' Two spread identifiers given names as integer enum values.
''' </summary>
Public Enum ESpread
    REP_CMDCLIENT_CONTACT = 1116
    REP_CMDCLIENT_INFOSDELIVERY = 1117
End Enum
