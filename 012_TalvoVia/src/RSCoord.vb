' Serves read-only lookups of a tiers' coordinates (sites, billing and delivery details) through
' CCoordonnees and typed datasets. Most methods follow the same pattern: open the shared dbAccess
' connection, pass it to a fresh CCoordonnees, delegate, and close in Finally. The two
' typed-dataset methods instead create generated table adapters that get only dbAccess's
' connection string, so they never open dbAccess itself. The billing lookup also substitutes a
' default site name before returning.
Imports System.Data
Imports System.Data.Odbc
Imports DRADEREX_DBTools.CDBAccess
Imports TalvoVia.Third
Public Class RSCoord
    Inherits RSSPM

#Region "Variables"
    ''' <summary>
    ''' Opened and closed within each CCoordonnees-based method; the table-adapter methods only read
    ''' its connection string.
    ''' </summary>
    Private dbAccess As New DRADEREX_DBTools.CDBAccess
#End Region

#Region "Lecture d'elements"

    Public Function getListeSites(ByVal IDTiers As Integer) As DataSet
        Dim Coords As New CCoordonnees
        Dim tmpDS As New DataSet
        dbAccess.openBase()
        Try
            Coords.setAccesBD(dbAccess)
            tmpDS = Coords.getListeSites(IDTiers)
        Finally
            dbAccess.closeBase()
        End Try
        Coords = Nothing
        Return tmpDS
    End Function

    ''' <summary>
    ''' Unlike getListeSites, this filters by TypeCoord and the grid and filter arguments, and
    ''' always passes True as the last argument to getListe.
    ''' </summary>
    Public Function getListeCoordTiers(ByVal IDTiers As Integer, ByVal TypeCoord As Char, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As System.Data.DataSet
        Dim Coords As New CCoordonnees
        Dim tmpDS As New DataSet
        dbAccess.openBase()
        Try
            Coords.setAccesBD(dbAccess)
            tmpDS = Coords.getListe(IDTiers, TypeCoord, Spread, Filtre, IDUser, DisplayAll, True)
        Finally
            dbAccess.closeBase()
        End Try
        Coords = Nothing
        Return tmpDS
    End Function

    ''' <summary>
    ''' Delegates the duplicate check to CCoordonnees on a connection held only for this call.
    ''' </summary>
    Function DejaPresent(ByVal IDCoord As Integer, ByVal NomSite As String, ByVal Type As Char, ByVal IDTiers As Integer) As Boolean
        Dim resultat As Boolean
        Dim Coord As New CCoordonnees
        dbAccess.openBase()
        Try
            Coord.setAccesBD(dbAccess)
            resultat = Coord.DejaPresent(IDCoord, NomSite, Type, IDTiers)
        Finally
            dbAccess.closeBase()
        End Try
        Coord = Nothing
        Return resultat
    End Function

    ''' <summary>
    ''' Fill manages the adapter's own connection, which is separate from dbAccess.
    ''' </summary>
    Public Function getInfosAsDTS_CoordFacturation(ByVal idCoord As Integer) As DTS_CoordFacturation
        Dim adapter As DTS_CoordFacturationTableAdapters.TBA_InfoFacturation
        Dim dts As DTS_CoordFacturation
        Dim row As DTS_CoordFacturation.TBL_InfoFacturationRow
        dts = New DTS_CoordFacturation()
        adapter = New DTS_CoordFacturationTableAdapters.TBA_InfoFacturation()
        adapter.Connection.ConnectionString = dbAccess.getConnectionString()
        adapter.FillByIdCoord(dts.TBL_InfoFacturation, idCoord)

        If (dts.TBL_InfoFacturation.Rows.Count > 0) Then
            row = CType(dts.TBL_InfoFacturation.Rows.Item(0), DTS_CoordFacturation.TBL_InfoFacturationRow)
            ' A null or empty site name in the first row is shown as "Main outlet"; rows after the
            ' first are left unchanged.
            If (row.IsNOMSITENull() OrElse row.NOMSITE = "") Then
                row.NOMSITE = "Main outlet"
            End If
            ' AcceptChanges marks the substituted name as unchanged, so the dataset does not
            ' report it as a pending edit.
            dts.AcceptChanges()
        End If

        Return dts
    End Function

    ''' <summary>
    ''' No name substitution is done here; an unknown id yields an empty TBL_InfoLivraison table.
    ''' </summary>
    Public Function getInfosAsDTS_CoordLivraison(ByVal idCoord As Integer) As DTS_CoordLivraison
        Dim adapter As DTS_CoordLivraisonTableAdapters.TBA_InfoLivraison
        Dim dts As DTS_CoordLivraison = New DTS_CoordLivraison()
        adapter = New DTS_CoordLivraisonTableAdapters.TBA_InfoLivraison()
        adapter.Connection.ConnectionString = dbAccess.getConnectionString()
        adapter.FillByIdCoord(dts.TBL_InfoLivraison, idCoord)
        Return dts
    End Function

    ''' <summary>
    ''' IDCoord must be set before getInfo because it selects the record to load.
    ''' </summary>
    Public Function getInfo(ByVal IDCoord As Integer) As CCoordonnees
        Dim Coords As New CCoordonnees
        Coords.IDCoord = IDCoord
        dbAccess.openBase()
        Try
            Coords.setAccesBD(dbAccess)
            Coords.getInfo()
        Finally
            dbAccess.closeBase()
        End Try
        Return Coords
    End Function

    ''' <summary>
    ''' Unlike RSContact.getDefautInfos, this returns the object even when no default was found, so
    ''' callers must check its fields themselves.
    ''' </summary>
    Public Function getDefautInfos(ByVal IDTiers As Integer, ByVal TypeCoord As Char) As CCoordonnees
        Dim Coords As New CCoordonnees
        dbAccess.openBase()
        Try
            Coords.setAccesBD(dbAccess)
            Coords.getDefautInfo(IDTiers, TypeCoord)
        Finally
            dbAccess.closeBase()
        End Try
        Return Coords
    End Function
#End Region

    Public Overrides Function GetServiceName() As String
        Return Me.ToString()
    End Function

End Class
