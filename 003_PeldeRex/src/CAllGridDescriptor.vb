' Builds and holds one shared list of grid descriptors, one per TBL_SPREAD row, each with its own
' copy of that grid's column preferences. The data comes either from a pluggable loader/saver
' provider or, when none is set, straight from the database through table adapters. getInstance
' creates the instance and loads it on first use, and sets the provider again on every call.
' getGridDescriptor, initPref and loadFiltres look descriptors up by idSpread, so load must have
' run first. save writes back only the descriptors flagged as modified.
Imports DRADEREX_DBTools

<Serializable()> _
Public Class CAllGridDescriptor

    ''' <summary>
    ''' The single instance shared by all callers; Nothing until the first getInstance call.
    ''' </summary>
    Private Shared m_allGridDescriptor As CAllGridDescriptor
    ''' <summary>
    ''' Holds one entry per spread row and is rebuilt by each load.
    ''' </summary>
    Private m_gridDescriptors As IList(Of CGridDescriptor) = New List(Of CGridDescriptor)
    ''' <summary>
    ''' When Nothing, load, save, initPref and loadFiltres use the database table adapters directly
    ''' instead of the provider.
    ''' </summary>
    Private m_rsPersonnalData As ICAllGridDescriptorLoaderSaver

    ''' <summary>
    ''' Private, so instances can only come from getInstance.
    ''' </summary>
    Private Sub New()

    End Sub

    Public Shared Function getInstance(ByVal idUser As Integer, ByVal rsPersonnalData As ICAllGridDescriptorLoaderSaver) As CAllGridDescriptor
        ' idUser is used only when the instance is created; later calls ignore it.
        If m_allGridDescriptor Is Nothing Then
            m_allGridDescriptor = New CAllGridDescriptor()
            ' Set before load, because load picks its data source from this field.
            m_allGridDescriptor.m_rsPersonnalData = rsPersonnalData
            m_allGridDescriptor.load(idUser)
        End If
        ' Replaced on every call, so passing Nothing later switches save and initPref to the
        ' direct database path.
        m_allGridDescriptor.m_rsPersonnalData = rsPersonnalData
        Return m_allGridDescriptor
    End Function

    Public Shared Function getInstance() As CAllGridDescriptor
        ' Keeps the provider already set; Nothing is passed only when no instance exists yet.
        If Not m_allGridDescriptor Is Nothing Then
            Return m_allGridDescriptor
        End If
        Return getInstance(0, Nothing)
    End Function


    Public Sub load(ByVal idUser As Integer)
        Dim dtsGeneral As DTS_SpreadColonnes
        ' Without a provider, -1 is passed to FillByIdUser instead of idUser.
        If m_rsPersonnalData Is Nothing Then
            dtsGeneral = loadGridDescriptors(-1)
        Else
            ' The provider returns a serializer that fills a fresh dataset with both the spread
            ' and column tables.
            Dim oReader As CDatasetBinarySerializer = m_rsPersonnalData.getSpreadColonneSerialized(idUser)
            dtsGeneral = New DTS_SpreadColonnes
            oReader.ReadDataIntoDataSet(dtsGeneral)
        End If
        CreateGridDescriptors(dtsGeneral)
    End Sub

    Private Sub CreateGridDescriptors(ByVal dtsGeneral As DTS_SpreadColonnes)
        ' Cleared first so a reload replaces the descriptors instead of appending duplicates.
        m_gridDescriptors.Clear()
        For Each rowspread As DTS_SpreadColonnes.TBL_SPREADRow In dtsGeneral.TBL_SPREAD.Rows
            Dim dts As New DTS_SpreadColonnes
            Dim filtre As String = "idSpread = " & rowspread.IDSPREAD
            Dim sort As String = "idColonne DESC"
            ' For IDSPREAD 12 the filter is "idSpread = 12", and that grid's columns come back
            ' sorted by idColonne, highest first.
            Dim rowSpreadColonnes() As DTS_SpreadColonnes.TBL_SpreadColonneRow = dtsGeneral.TBL_SpreadColonne.Select(filtre, sort)
            For i As Integer = 0 To rowSpreadColonnes.Length - 1
                ' ImportRow copies each row into the per-grid dataset, so each descriptor works on
                ' its own rows and not on the shared ones.
                dts.TBL_SpreadColonne.ImportRow(rowSpreadColonnes(i))
            Next
            ' These defaults apply when the matching column in the spread row is DBNull.
            Dim tbl As String = ""
            Dim vue As String = ""
            Dim fixe As Boolean = False
            Dim ro As Boolean = False
            Dim isproc As Boolean = False
            Dim isObjet As Boolean = False
            Dim usetm As Boolean = False
            With rowspread
                If Not .IsNOMTABLENull Then tbl = .NOMTABLE
                If Not .IsNOMVUENull Then vue = .NOMVUE
                If Not .IsFIXENull Then fixe = (.FIXE)
                If Not .Is_READONLYNull Then ro = (._READONLY)
                If Not .IsISPROCNull Then isproc = (.ISPROC)
                If Not .IsISOBJETNull Then isObjet = (.ISOBJET)
                If Not .IsUSETMNull Then usetm = (.USETM)
            End With

            'ce qui suit est très important il existe deux systèmes avec deux tables de filtre
            '1) le MetaGrid standard dont les filtres seront stockés dans une table de la classe remontée via le FillByIDUSER du FILTREGRIDTableAdapter
            '2) le système personalisé
            Dim gd As New CGridDescriptor(rowspread.IDSPREAD, dts, tbl, vue, fixe, ro, isproc, isObjet, usetm)
            m_gridDescriptors.Add(gd)
        Next

    End Sub

    Public Function loadGridDescriptors(ByVal idUser As Integer) As DTS_SpreadColonnes
        Dim dba As New CDBAccess
        Dim tbaPref As New DTS_SpreadColonnesTableAdapters.TBA_SpreadColonne
        Dim tblSpread As New DTS_SpreadColonnesTableAdapters.TBL_SPREADTableAdapter
        tbaPref.Connection.ConnectionString = dba.getConnectionString()
        tblSpread.Connection.ConnectionString = dba.getConnectionString()
        loadGridDescriptors = New DTS_SpreadColonnes()
        tbaPref.FillByIdUser(loadGridDescriptors.TBL_SpreadColonne, idUser)
        tblSpread.Fill(loadGridDescriptors.TBL_SPREAD)
    End Function


    ''' <summary>
    ''' Linear search that returns the first descriptor whose idSpread matches. The Finally block
    ''' disposes the enumerator even on the early return.
    ''' </summary>
    Public Function getGridDescriptor(ByVal idSpread As Integer) As CGridDescriptor
        Dim i As IEnumerator(Of CGridDescriptor) = m_gridDescriptors.GetEnumerator
        Try
            While i.MoveNext
                Dim gd As CGridDescriptor = i.Current
                If gd.idSpread = idSpread Then
                    Return gd
                End If
            End While
        Finally
            If Not i Is Nothing Then
                i.Dispose()
            End If
        End Try
        ' Reached only when no descriptor matched, so an unknown idSpread always throws here.
        Throw New Exception("CAllGridDescriptor.getGridDescriptor : Aucun gridDescriptor avec cet idSpread (" & idSpread & ")")
    End Function

    Public Sub save(ByVal idUser As Integer)
        ' Only the column rows of descriptors flagged Modified are gathered here, so unchanged
        ' grids are not written.
        Dim dtsGeneral As New DTS_SpreadColonnes
        Dim i As IEnumerator(Of CGridDescriptor) = m_gridDescriptors.GetEnumerator
        Try
            While i.MoveNext
                Dim gd As CGridDescriptor = i.Current
                If gd.Modified Then
                    For j As Integer = 0 To gd.SpreadColonne.Rows.Count - 1
                        dtsGeneral.TBL_SpreadColonne.ImportRow(gd.SpreadColonne.Rows(j))
                    Next
                End If
            End While
        Finally
            If Not i Is Nothing Then
                i.Dispose()
            End If
        End Try

        If Not m_rsPersonnalData Is Nothing Then
            ' The provider receives the whole set of modified column rows in one call.
            m_rsPersonnalData.saveSpreadColonne(dtsGeneral, idUser)
        Else
            'Methode de sauvegarde sans passer par le MODELE
            Dim tblAdapter As New DTS_SpreadColonnesTableAdapters.TBA_SpreadColonne
            tblAdapter.Connection.ConnectionString = New CDBAccess().getConnectionString()

            For j As Integer = 0 To dtsGeneral.TBL_SpreadColonne.Rows.Count - 1
                Dim pref As DTS_SpreadColonnes.TBL_SpreadColonneRow = dtsGeneral.TBL_SpreadColonne.Rows(j)
                ' Delete then insert, so each column preference row is replaced rather than
                ' duplicated.
                tblAdapter.DeletePrefSpread(idUser, pref.IDCOLONNE)
                ' A null COLOR is passed as Nothing instead of reading the column, which would
                ' throw on DBNull.
                tblAdapter.InsertPrefSpread(idUser, pref.IDCOLONNE, pref.rang, pref.visible, pref.width, pref.IDSPREAD, If(pref.IsCOLORNull, Nothing, pref.COLOR))
            Next
        End If

        'SAUVEGARDE DES FILTRES
        Dim filtresModified As IList(Of CGridDescriptor) = New List(Of CGridDescriptor)
        ' A second pass over the descriptors handles filters separately from the column
        ' preferences.
        Dim i2 As IEnumerator(Of CGridDescriptor) = m_gridDescriptors.GetEnumerator
        Try
            While i2.MoveNext
                Dim gd As CGridDescriptor = i2.Current
                If gd.ModifiedFilters Then
                    'ATTENTION : il faut faire ici avant de sauvgarder un ACCEPT car si on le fait juste avant la return, 
                    'le gridDescriptor de l'idspread n'a pas encore le dataset à jour !!! car pas de retour dans le grid binder 
                    gd.DTS.AcceptChanges()
                    filtresModified.Add(gd)
                End If
            End While
        Finally
            If Not i2 Is Nothing Then
                i2.Dispose()
            End If
        End Try
        If Not m_rsPersonnalData Is Nothing Then
            ' The provider is not called when no descriptor has modified filters. Without a
            ' provider, no filter data is written here.
            If filtresModified.Count <> 0 Then
                m_rsPersonnalData.saveFiltres(idUser, filtresModified)
            End If
        Else

        End If

    End Sub


    ''' <summary>
    ''' Resets one grid's preferences and replaces that descriptor's dataset with the result. An
    ''' unknown idSpread throws from getGridDescriptor.
    ''' </summary>
    Public Sub initPref(ByVal idSpread As Integer, ByVal idUser As Integer)
        If Not m_rsPersonnalData Is Nothing Then
            Dim dtsPref As DTS_SpreadColonnes = m_rsPersonnalData.initPref(idSpread, idUser)
            Dim gridDesciptor As CGridDescriptor = getGridDescriptor(idSpread)
            gridDesciptor.setDataSet(dtsPref)
        Else
            Dim dba As New CDBAccess
            Dim tblAdapter As New DTS_SpreadColonnesTableAdapters.TBA_SpreadColonne
            tblAdapter.Connection.ConnectionString = dba.getConnectionString()
            ' On this path the user's preferences for idSpread are deleted before the descriptor
            ' lookup, so the delete happens even if the lookup then throws.
            tblAdapter.DeletePref(idUser, idSpread)

            Dim dtsPref As New DTS_SpreadColonnes
            ' Refills the preferences for this spread after the delete.
            tblAdapter.FillByIdSpread(dtsPref.TBL_SpreadColonne, idUser, idSpread)
            Dim gridDesciptor As CGridDescriptor = getGridDescriptor(idSpread)
            gridDesciptor.setDataSet(dtsPref)
        End If
    End Sub

    ''' <summary>
    ''' Fetches the user's saved filters for one grid from the provider or the FILTREGRID tables.
    ''' </summary>
    Public Sub loadFiltres(ByVal iduser As Integer, ByVal idspread As Integer)

        Dim dtsFiltre As DTS_SpreadColonnes
        If m_rsPersonnalData Is Nothing Then
            Dim dba As New CDBAccess
            Dim ada As New DTS_SpreadColonnesTableAdapters.FILTREGRIDTableAdapter
            Dim ada2 As New DTS_SpreadColonnesTableAdapters.FILTREGRIDCOLUMNTableAdapter

            ada.Connection.ConnectionString = dba.getConnectionString()
            ada2.Connection.ConnectionString = dba.getConnectionString()

            dtsFiltre = New DTS_SpreadColonnes

            ada.FillByIDUSER(dtsFiltre.FILTREGRID, iduser, idspread)
            ada2.FillByIDUSER(dtsFiltre.FILTREGRIDCOLUMN, iduser, idspread)
        Else
            dtsFiltre = m_rsPersonnalData.getFiltres(iduser, idspread)
        End If
        Dim gridDesciptor As CGridDescriptor = getGridDescriptor(idspread)
        ' Merge adds the fetched filter rows to the descriptor's existing tables instead of
        ' replacing them.
        gridDesciptor.DTS.FILTREGRID.Merge(dtsFiltre.FILTREGRID)
        gridDesciptor.DTS.FILTREGRIDCOLUMN.Merge(dtsFiltre.FILTREGRIDCOLUMN)
        ' Flags the descriptor so its filters are known to have been loaded.
        gridDesciptor.AlreadyLoadedFiltre = True

    End Sub

End Class
