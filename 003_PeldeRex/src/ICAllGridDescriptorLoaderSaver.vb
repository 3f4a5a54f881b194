' Storage contract for a user's column descriptors: loading them plainly or serialized, saving
' them, initializing preferences for one spread, and loading or saving filters.
Imports DRADEREX_DBTools
Public Interface ICAllGridDescriptorLoaderSaver
    Function getSpreadColonne(idUser As Integer) As DTS_SpreadColonnes
    Function getSpreadColonneSerialized(idUser As Integer) As CDatasetBinarySerializer
    Sub saveSpreadColonne(dts As DTS_SpreadColonnes, idUser As Integer)

    Function initPref(idSpread As Integer, idUser As Integer) As DTS_SpreadColonnes

    Function getFiltres(idspread As Integer, iduser As Integer) As DTS_SpreadColonnes
    Sub saveFiltres(iduser As Integer, list As List(Of CGridDescriptor))
End Interface
