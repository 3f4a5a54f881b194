''' <summary>
''' Grid descriptors (SPREAD.IDSPREAD) of the WPF views.
''' </summary>
Public Enum GridEnum
    ''' <summary>The grid that TalvoVia.CPN.getDiscrepancyManager loads the discrepancies with.</summary>
    gridDiscrepanyManager = 2162
End Enum
