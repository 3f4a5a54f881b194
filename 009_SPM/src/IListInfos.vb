''' <summary>
''' Describes a list screen: spread id, title, context menu and filter text. refresh loads rows into
''' a CListResult from a filter DataSet and a loading mode, and other members translate datasets and
''' create status managers.
''' </summary>
Public Interface IListInfos

    ReadOnly Property IDSpread As Integer
    Sub initContextMenu(ByRef ctx As ContextMenuStrip)
    Function refresh(ByVal datasetFiltre As DataSet, ByVal modeLoading As PeldeRex.eModeLoading) As TalvoVia.CListResult
    ReadOnly Property Title() As String
    Function getNewDTS() As DataSet
    Property Liste As FRM_NewList
    Sub DoubleClick()
    ReadOnly Property HasFilter As Boolean
    Sub ApplyFilter()
    Sub Traduct(ByVal dts As DataSet)
    Property Filter As String
    Sub SetModeListe(ByVal modeliste As Boolean)
    Function getNewStatutManager() As PeldeRex.IStatutManager

End Interface
