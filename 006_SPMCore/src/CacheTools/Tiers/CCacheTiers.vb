#Region "Imports"
Imports System.ComponentModel
Imports TalvoVia
Imports AMS_DBTools
#End Region

Namespace CacheTools.Tiers
    ''' <summary>
    ''' Keeps one shared in-memory tier list per cache type, reloads it according to a reload mode,
    ''' and searches it by code, name or id.
    ''' </summary>
    Public Class CCacheTiers

#Region "Declarations + Instance"

#Region "declaration des variables"
        ''' <summary>
        ''' Date sent to the server with the cache type each time getListeTiers fetches the list.
        ''' </summary>
        Protected m_dateCache As Date
        ''' <summary>
        ''' Fixed at creation, because GetInstance refuses a later request for the same cache type
        ''' with another mode, so every search on this instance follows one reload policy.
        ''' </summary>
        Protected m_typeReload As typeReload
        ''' <summary>
        ''' Raised by CheckDateNextTime and lowered by Refresh; while it is raised, the next search
        ''' or SearchById reloads before looking, whatever the reload mode.
        ''' </summary>
        Protected m_flagCheckDateNextTime As Boolean = False

        ''' <summary>
        ''' Table 0 holds the tiers rows, read through the columns idtiers, code and nom, and the
        ''' Exclu table is read by isServedBySite. It stays Nothing until the first Refresh that
        ''' gets data, and until then searches find nothing.
        ''' </summary>
        Protected m_data As DataSet
        Protected m_typeDeCache As RSCache.typeCacheTiers

        ''' <summary>
        ''' Holds the CSearchResultsObject items for the prefix matches of the latest search; it is
        ''' cleared at the start of each search and by Refresh.
        ''' </summary>
        Protected m_lastSearchResults As New ArrayList
#End Region

        ''' <summary>
        ''' UniqueExclusive accepts only an exact match, UniqueOuFiltre accepts an exact match or a
        ''' single prefix match, and FiltreMultiple only collects prefix matches into the result
        ''' list.
        ''' </summary>
        Public Enum typeSearch As Integer
            UniqueExclusive = 0
            UniqueOuFiltre = 1
            FiltreMultiple = 2
        End Enum

        Public Enum ChampsRecherche
            byCode
            byName
            byCodeOrName
        End Enum

        ''' <summary>
        ''' Always reloads before every search, IfNotFound searches the loaded data first and
        ''' reloads only on a miss, and OnlyOnLoad reloads only through GetInstance or after
        ''' CheckDateNextTime.
        ''' </summary>
        Public Enum typeReload As Integer
            Always
            IfNotFound
            OnlyOnLoad
        End Enum

#Region "Getinstance"
        ''' <summary>
        ''' Protected, so callers go through GetInstance, which keeps one instance per cache type.
        ''' </summary>
        Protected Sub New(ByVal typeDeReload As typeReload, ByVal type As RSCache.typeCacheTiers)
            m_typeReload = typeDeReload
            m_typeDeCache = type
        End Sub

        Public ReadOnly Property getTypeDeCache() As Object
            Get
                Return m_typeDeCache
            End Get
        End Property

        ''' <summary>
        ''' Indexed by the integer value of RSCache.typeCacheTiers and shared by all callers, so
        ''' every screen using one cache type shares its data, reload flag and last results.
        ''' </summary>
        Protected Shared m_instances() As CCacheTiers = Nothing
        ''' <summary>
        ''' Creates the instance on the first request for the type. It then refreshes the instance
        ''' on every call that asks for a preload or for OnlyOnLoad, unless isSplash is set. The
        ''' refresh runs before the reload mode check, so a call with a conflicting mode still
        ''' reloads the existing instance before it throws.
        ''' </summary>
        Public Shared Function GetInstance(ByVal typeDeReload As typeReload, ByVal type As RSCache.typeCacheTiers, Optional ByVal flagPreload As Boolean = False, Optional ByVal isSplash As Boolean = False) As CCacheTiers

            If m_instances Is Nothing Then
                ' ReDim with the name count n gives indices 0 to n, so each enum value from 0 to n
                ' has a slot.
                ReDim m_instances(System.Enum.GetNames(GetType(RSCache.typeCacheTiers)).Length)
            End If

            If m_instances(CType(type, Integer)) Is Nothing Then
                ' Instances are always created as CCacheTiersLan.
                m_instances(CType(type, Integer)) = New CCacheTiersLan(typeDeReload, type)
                m_instances(CType(type, Integer)).m_typeDeCache = type
            End If

            If (flagPreload OrElse typeDeReload = typeReload.OnlyOnLoad) And Not isSplash Then
                m_instances(CType(type, Integer)).Refresh()
            End If

            If Not m_instances(CType(type, Integer)).m_typeReload = typeDeReload Then
                Throw New Exception("CCACHE.Getinstance: TODO un seul type de reload par cache pour le moment")
            End If

            Return m_instances(CType(type, Integer))

        End Function
#End Region

#End Region

#Region "Compare"

        ''' <summary>
        ''' Compares without regard to case by upper-casing both strings. It returns 1 for an exact
        ''' match unless the mode is FiltreMultiple, 2 for a prefix match unless the mode is
        ''' UniqueExclusive, and 0 otherwise. For example, "ab" against "Abc" gives 2 in
        ''' UniqueOuFiltre and 0 in UniqueExclusive. Under FiltreMultiple an equal string also gives
        ''' 2, because StartsWith is true for equal text.
        ''' </summary>
        Private Function Compare(ByVal toSearch As String, ByVal toCompare As String, ByVal type As typeSearch) As Integer

            toSearch = toSearch.ToUpper
            toCompare = toCompare.ToUpper

            If Not type = typeSearch.FiltreMultiple Then
                If toSearch = toCompare Then
                    Return 1
                End If
            End If

            If Not type = typeSearch.UniqueExclusive Then
                If toCompare.StartsWith(toSearch) Then
                    Return 2
                End If
            End If

            Return 0
        End Function

        ' A customer cache with a site keeps only the customers that the site serves (table Exclu).
        Private Function isServedBySite(ByVal idTiers As Integer) As Boolean
            ' Returns True at once for any other cache type or when no site delegate is set.
            ' Otherwise it looks for an Exclu row that pairs this customer with the site id, which
            ' the delegate returns on each call.
            Return m_typeDeCache <> RSCache.typeCacheTiers.Customer_exclu OrElse m_getIDSite Is Nothing _
                OrElse m_data.Tables("Exclu").Select("IDTIERS_CUSTOMER = " & idTiers & " AND IDTIERS_OUTLET = " & m_getIDSite.Invoke).Length > 0
        End Function

        ''' <summary>
        ''' Uses the same 1, 2, 0 scheme as Compare, but the text may match the code, the name or
        ''' the combined form from GetCodeName. For example, code "C1" and name "ABC" give "C1 -
        ''' ABC", so "c1 - a" is a prefix match (2) and "abc" is an exact match (1).
        ''' </summary>
        Private Function CompareBoth(ByVal CodeOrNametoSearch As String, ByVal CodetoCompare As String, ByVal NametoCompare As String, ByVal type As typeSearch) As Integer

            CodeOrNametoSearch = CodeOrNametoSearch.ToUpper
            CodetoCompare = CodetoCompare.ToUpper
            NametoCompare = NametoCompare.ToUpper
            Dim codeName As String = CSearchResultsObject.GetCodeName(CodetoCompare, NametoCompare)

            If Not type = typeSearch.FiltreMultiple Then
                If (CodeOrNametoSearch = CodetoCompare OrElse CodeOrNametoSearch = NametoCompare OrElse CodeOrNametoSearch = codeName) Then
                    Return 1
                End If
            End If

            If Not type = typeSearch.UniqueExclusive Then
                If (CodetoCompare.StartsWith(CodeOrNametoSearch) OrElse NametoCompare.StartsWith(CodeOrNametoSearch) OrElse codeName.StartsWith(CodeOrNametoSearch)) Then
                    Return 2
                End If
            End If

            Return 0
        End Function

#End Region

#Region "Coeur du cache : SearchInData et AddFound"
        ''' <summary>
        ''' Scans table 0 and returns either 1, with the found tiers written back through the ByRef
        ''' arguments, or the number of prefix matches left in m_lastSearchResults. Rows that
        ''' isServedBySite rejects count as no match.
        ''' </summary>
        Private Function SearchInLocalData(ByRef code As String, ByRef idTiers As Integer, ByRef name As String, ByVal type As ChampsRecherche, ByVal typeRecherche As typeSearch) As Integer
            Dim codeAndname As Boolean = False : Dim nomChamp As String : Dim toSearch As String

            ' Cleared first so that the list always belongs to this search, even when no data is
            ' loaded.
            m_lastSearchResults.Clear()
            If m_data Is Nothing Then
                Return 0
            End If

            Select Case type
                Case ChampsRecherche.byCode
                    nomChamp = "Code"
                    toSearch = code
                Case ChampsRecherche.byName
                    nomChamp = "Nom"
                    toSearch = name
                Case ChampsRecherche.byCodeOrName
                    ' A code-or-name search needs both ByRef parameters to refer to the same
                    ' variable, because updateRef then writes the combined code and name into it.
                    System.Diagnostics.Debug.Assert(code Is name)
                    codeAndname = True
                Case Else
                    Throw New Exception("Unknown " + type.GetType.ToString + " in CCache.searchInData")
            End Select
            Dim i As Integer
            Dim dtTemp As DataTable, dr As DataRow
            dtTemp = m_data.Tables(0)

            For i = 0 To dtTemp.Rows.Count - 1
                dr = dtTemp.Rows(i)

                Dim resultatutile As CCacheTiers.CSearchResultsObject = New CSearchResultsObject(dr("idtiers"), dr("code"), dr("nom"))

                Dim res As Integer
                If codeAndname Then
                    res = CompareBoth(code, dr("Code"), dr("Nom"), typeRecherche)
                Else
                    res = Compare(toSearch, dr(nomChamp), typeRecherche)
                End If
                dr = Nothing

                ' The first exact match wins and ends the scan; prefix matches met before it
                ' remain in m_lastSearchResults.
                If res = 1 Then
                    If isServedBySite(resultatutile.m_idTiers) Then
                        resultatutile.updateRef(idTiers, code, name, codeAndname)
                        Return 1
                    End If
                ElseIf res = 2 Then
                    If isServedBySite(resultatutile.m_idTiers) Then
                        m_lastSearchResults.Add(resultatutile)
                    End If
                End If

            Next i

            dtTemp = Nothing

            ' In UniqueOuFiltre a lone prefix match counts as unique: with "ab" and only "ABC"
            ' matching, the row is written back and 1 is returned. With two prefix matches, 2 is
            ' returned and the list holds both.
            If typeRecherche = typeSearch.UniqueOuFiltre AndAlso m_lastSearchResults.Count = 1 Then
                DirectCast(m_lastSearchResults(0), CCacheTiers.CSearchResultsObject).updateRef(idTiers, code, name, codeAndname)
                Return 1
            Else
                ' In the unique modes, a search without a hit blanks the outputs other than the
                ' searched text, so no tiers from an earlier search remains in them;
                ' FiltreMultiple leaves them untouched.
                If Not typeRecherche = typeSearch.FiltreMultiple Then
                    Select Case type
                        Case CCacheTiers.ChampsRecherche.byCode
                            name = ""
                            idTiers = 0
                        Case CCacheTiers.ChampsRecherche.byName
                            code = ""
                            idTiers = 0
                        Case CCacheTiers.ChampsRecherche.byCodeOrName
                            idTiers = 0
                        Case Else
                            Throw New Exception("Unknown " + type.GetType.ToString + " in CCache.searchInData")
                    End Select
                End If
                Return m_lastSearchResults.Count
            End If

        End Function

#End Region

#Region "Search From"
        ''' <summary>
        ''' Passes one variable as both code and name, as the byCodeOrName path requires; on a hit
        ''' that variable receives the combined code and name.
        ''' </summary>
        Public Function searchFromCodeAndName(ByRef CodeOrName As String, ByRef idTiers As String, ByVal type As typeSearch) As Integer
            Return searchFromCodeOrName(CodeOrName, idTiers, CodeOrName, type, ChampsRecherche.byCodeOrName)
        End Function

        ''' <summary>
        ''' Dispatches on the reload mode. It returns -1 when a search through the refresh path or
        ''' an IfNotFound local hit succeeds, and 0 when a refreshed search finds nothing. For
        ''' OnlyOnLoad with no pending reload it returns the raw count from SearchInLocalData, which
        ''' is 1 for a unique hit or otherwise the number of prefix matches.
        ''' </summary>
        Public Function searchFromCodeOrName(ByRef Code As String, ByRef idTiers As String, ByRef Name As String, ByVal type As typeSearch, ByVal typeChamps As ChampsRecherche) As Integer

            Select Case m_typeReload
                Case typeReload.Always
                    Return RefreshAndSearch(Code, idTiers, Name, type, typeChamps)
                Case typeReload.IfNotFound
                    'hypothese pessimiste
                    If Not m_flagCheckDateNextTime Then
                        ' Any nonzero local count, even several prefix matches, counts as found
                        ' here and skips the reload.
                        If SearchInLocalData(Code, idTiers, Name, typeChamps, type) Then
                            Return -1
                        Else
                            Return RefreshAndSearch(Code, idTiers, Name, type, typeChamps)
                        End If
                    Else
                        Return RefreshAndSearch(Code, idTiers, Name, type, typeChamps)
                    End If
                Case typeReload.OnlyOnLoad
                    If m_flagCheckDateNextTime Then
                        Return RefreshAndSearch(Code, idTiers, Name, type, typeChamps)
                    Else
                        Return SearchInLocalData(Code, idTiers, Name, typeChamps, type)
                    End If
            End Select

        End Function

        Public Function SearchFromCode(ByRef CodetoSearch As String, ByRef idTiers As String, ByRef Name As String, ByVal type As typeSearch) As Integer
            Return searchFromCodeOrName(CodetoSearch, idTiers, Name, type, ChampsRecherche.byCode)
        End Function

        ''' <summary>
        ''' Wraps the text in a throwaway CSearchResultsObject whose fields serve as the ByRef
        ''' targets, so only the return value and getLastResults carry the outcome back to the
        ''' caller.
        ''' </summary>
        Public Function Search(ByVal txt As String, ByVal ChampsdeRecherche As ChampsRecherche, ByVal type As typeSearch) As Integer
            Dim resultatutile As CCacheTiers.CSearchResultsObject = New CSearchResultsObject(0, "", "")
            resultatutile.InitRecherche(txt, ChampsdeRecherche)
            Return searchFromCodeOrName(resultatutile.m_Code, resultatutile.m_idTiers, resultatutile.m_Name, type, ChampsdeRecherche)
        End Function

        ''' <summary>
        ''' The argument order differs from the other searches: the searched name comes first, and
        ''' code receives the found code.
        ''' </summary>
        Public Function SearchFromName(ByRef nameToSearch As String, ByRef idTiers As String, ByRef code As String, ByVal type As typeSearch) As Integer
            Return searchFromCodeOrName(code, idTiers, nameToSearch, type, ChampsRecherche.byName)
        End Function
#End Region

#Region "Refresh and Search"
        ''' <summary>
        ''' Always reloads before searching. Any positive local result, exact or prefix, becomes -1;
        ''' when there is none, idTiers and libelle are cleared and the searched text is kept.
        ''' </summary>
        Private Function RefreshAndSearch(ByRef toSearch As String, ByRef idTiers As Integer, ByRef libelle As String, ByVal type As typeSearch, ByVal typeChamps As ChampsRecherche) As Integer

            Refresh()
            If SearchInLocalData(toSearch, idTiers, libelle, typeChamps, type) > 0 Then
                Return -1
            Else
                idTiers = 0
                libelle = ""
                Return 0
            End If

        End Function
#End Region

#Region "Refreshcache"
        ''' <summary>
        ''' Marks an existing instance so that its next search or SearchById reloads first. If no
        ''' instance array exists yet, the exception from indexing it is caught and the call does
        ''' nothing.
        ''' </summary>
        Public Shared Sub CheckDateNextTime(ByVal type As RSCache.typeCacheTiers)
            Try
                If m_instances(CType(type, Integer)) IsNot Nothing Then
                    m_instances(CType(type, Integer)).m_flagCheckDateNextTime = True
                End If
            Catch ex As Exception

            End Try
        End Sub
        ''' <summary>
        ''' Fetches the serialized tier list for this cache type from rs_Cache; the method is
        ''' Overridable, so a derived class can supply another source.
        ''' </summary>
        Public Overridable Function getListeTiers() As CDatasetBinarySerializer
            Return rs_Cache.getListeCacheTiers(m_dateCache, m_typeDeCache)
        End Function

        ''' <summary>
        ''' Loads into a fresh DataSet and swaps it in only when data came back, so if getListeTiers
        ''' returns Nothing the old data is kept. In both cases the pending reload flag and the last
        ''' results are cleared.
        ''' </summary>
        Public Sub Refresh(Optional ByVal flagAttente As Boolean = True)
            Dim data As New DataSet
            Dim cds As CDatasetBinarySerializer = getListeTiers()

            m_flagCheckDateNextTime = False
            If Not cds Is Nothing Then
                cds.ReadSchemaIntoDataSet(data)
                cds.ReadDataIntoDataSet(data)
                m_data = data
            End If
            m_lastSearchResults.Clear()
        End Sub

#End Region

#Region "Recherche Par Id"

        ''' <summary>
        ''' Returns the live list, not a copy; the next search or Refresh replaces its items.
        ''' </summary>
        Public ReadOnly Property getLastResults() As ArrayList
            Get
                Return m_lastSearchResults
            End Get
        End Property

        ''' <summary>
        ''' Uses the same reload dispatch as searchFromCodeOrName but returns True or False. Under
        ''' IfNotFound, an id missing from the loaded data is looked up once more in freshly loaded
        ''' data.
        ''' </summary>
        Public Function SearchById(ByVal idTiers As Integer, ByRef code As String, ByRef name As String, Optional ByRef codeName As String = Nothing) As Boolean
            Select Case m_typeReload
                Case typeReload.OnlyOnLoad
                    If m_flagCheckDateNextTime Then
                        Return refreshAndSearchById(idTiers, code, name, codeName)
                    Else
                        Return searchByIdInLocalData(idTiers, code, name, codeName)
                    End If


                Case typeReload.IfNotFound
                    If Not m_flagCheckDateNextTime Then
                        If searchByIdInLocalData(idTiers, code, name, codeName) Then
                            Return True
                        Else
                            'Si l'utilisateur zappe, ou autre, on peut créer un nouveau tiers. 
                            Return refreshAndSearchById(idTiers, code, name, codeName)
                        End If
                    Else
                        Return refreshAndSearchById(idTiers, code, name, codeName)
                    End If

                Case typeReload.Always
                    Return refreshAndSearchById(idTiers, code, name, codeName)

                Case Else
                    Throw New Exception("CCache.SearchById: typeDeReload non géré")

            End Select


        End Function

        ''' <summary>
        ''' Scans table 0 for the first row with this id and fills code, name and the combined form.
        ''' Unlike the text searches, it applies no site filter.
        ''' </summary>
        Private Function searchByIdInLocalData(ByVal idTiers As Integer, ByRef code As String, ByRef name As String, Optional ByRef codeName As String = Nothing) As Boolean
            If m_data Is Nothing Then
                Return False
            End If

            Dim i As Integer
            Dim row As DataRow
            For i = 0 To m_data.Tables(0).Rows.Count - 1
                row = m_data.Tables(0).Rows(i)
                If row("idTiers") = idTiers Then
                    code = row("code")
                    name = row("nom")
                    codeName = GetCodeName(code, name)
                    Return True
                End If
                row = Nothing
            Next

            Return False
        End Function

        Private Function refreshAndSearchById(ByVal idTiers As Integer, ByRef code As String, ByRef name As String, Optional ByRef codeName As String = Nothing) As Boolean
            Refresh()
            Return searchByIdInLocalData(idTiers, code, name, codeName)
        End Function

#End Region

#Region "Encapsulation du résultat de la recherche, pour gérer l'ambiguité"
        ''' <summary>
        ''' Shared, so callers without an instance build the combined text the same way.
        ''' </summary>
        Public Shared Function GetCodeName(ByVal code As String, ByVal name As String) As String
            Return CSearchResultsObject.GetCodeName(code, name)
        End Function

        ''' <summary>
        ''' Holds one row's id, code and name; it serves both as a search hit and, in Search, as the
        ''' set of ByRef targets.
        ''' </summary>
        Public Class CSearchResultsObject
            Public m_idTiers As Integer
            Public m_Code, m_Name As String

            ''' <summary>
            ''' Puts the search text into the field being searched; byCodeOrName puts the same
            ''' string into both fields.
            ''' </summary>
            Public Sub InitRecherche(ByVal txt As String, ByVal champs As ChampsRecherche)
                Select Case champs
                    Case ChampsRecherche.byCode
                        m_Code = txt
                    Case ChampsRecherche.byName
                        m_Name = txt
                    Case ChampsRecherche.byCodeOrName
                        m_Code = txt
                        m_Name = txt
                    Case Else
                        Throw New Exception
                End Select
            End Sub

            ''' <summary>
            ''' For example, code "C1" and name "ABC" give "C1 - ABC"; CompareBoth and the combined
            ''' search outputs use this same text.
            ''' </summary>
            Public Shared Function GetCodeName(ByVal code As String, ByVal name As String) As String
                Return code & " - " & name
            End Function

            Public ReadOnly Property CodeName() As String
                Get
                    Return GetCodeName(m_Code, m_Name)
                End Get
            End Property

            Sub New(ByVal idTiers As Integer, ByVal code As String, ByVal name As String)
                m_idTiers = idTiers
                m_Code = code
                m_Name = name
            End Sub

            ''' <summary>
            ''' With flagCodeAndName, code and name must be the same variable, and it receives the
            ''' combined code and name; otherwise id, code and name are written separately.
            ''' </summary>
            Sub updateRef(ByRef idTiers As Integer, ByRef code As String, ByRef name As String, ByVal flagCodeAndName As Boolean)
                If flagCodeAndName Then
                    System.Diagnostics.Debug.Assert(name Is code)
                    updateRef(idTiers, code)
                Else
                    updateRef(idTiers, code, name)
                End If
            End Sub

            Private Sub updateRef(ByRef idTiers As Integer, ByRef code As String, ByRef name As String)
                idTiers = m_idTiers : code = m_Code : name = m_Name
            End Sub

            Private Sub updateRef(ByRef idTiers As Integer, ByRef codeAndName As String)
                idTiers = m_idTiers : codeAndName = CodeName
            End Sub
        End Class
#End Region

#Region "get codeName From Id"
        ''' <summary>
        ''' Holds the delegate that returns the current site id; while it is Nothing, isServedBySite
        ''' applies no site filter.
        ''' </summary>
        Private m_getIDSite As getIdSite
        Public Function SetIdSite(ByVal delegue As getIdSite)
            m_getIDSite = delegue
        End Function

#End Region

    End Class

End Namespace
