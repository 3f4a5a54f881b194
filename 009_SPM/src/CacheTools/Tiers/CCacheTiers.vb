' Caches lists of tiers per cache type and searches them by code, by name, by either, or by id.
' GetInstance keeps one shared instance per type, always built as CCacheTiersLan, with a reload
' policy fixed by the first request. Every search entry point applies that policy to choose
' between searching the loaded DataSet, reloading through Refresh first, or searching and
' reloading only on a miss. SearchInLocalData does the matching with Compare or CompareBoth,
' writes an exact or lone hit back into the caller's ByRef variables and keeps prefix candidates
' for getLastResults. CheckDateNextTime marks a type so its next search reloads before looking.
Imports TalvoVia

Namespace CacheTools.Tiers
Public Class CCacheTiers
#Region "associations de l'instance : typeDeReload /m_typeDeCache -->- 1 instance par type, selon type de reload"

#Region "Members"
    ''' <summary>
    ''' Date passed with the cache type to rs_Cache on each load.
    ''' </summary>
    Protected m_dateCache As Date
    Protected m_typeReload As CCacheTiers.typeReload
    ''' <summary>
    ''' Set by CheckDateNextTime and cleared by each Refresh; while set, searches under IfNotFound
    ''' and OnlyOnLoad reload before looking.
    ''' </summary>
    Protected m_flagCheckDateNextTime As Boolean
    Protected m_data As DataSet
    Protected m_typeDeCache As RSCache.typeCacheTiers
    ''' <summary>
    ''' Prefix candidates of the latest local search; cleared at the start of each local search and
    ''' on each Refresh, and handed out by reference through getLastResults.
    ''' </summary>
    Protected m_lastSearchResults As New ArrayList
    ''' <summary>
    ''' Gives the current site id; for the membresReseau cache it limits matches to customers paired
    ''' with that site in the Exclu table, and when it is Nothing no such limit applies.
    ''' </summary>
    Private m_getIDSite As getIdSite
    Public Function SetIdSite(ByVal delegue As getIdSite)
        Me.m_getIDSite = delegue
    End Function
    ''' <summary>
    ''' One slot per typeCacheTiers value, shared by the class and its subclasses and allocated on
    ''' the first GetInstance call.
    ''' </summary>
    Protected Shared m_instances() As CCacheTiers = Nothing
#End Region

    Protected Sub New(ByVal typeDeReload As typeReload, ByVal type As RSCache.typeCacheTiers)
        m_typeReload = typeDeReload
        m_typeDeCache = type
    End Sub
    Public Shared Function GetCodeName(ByVal code As String, ByVal name As String) As String
        Return CCacheTiers.CSearchResultsObject.GetCodeName(code, name)
    End Function

    Public ReadOnly Property getTypeDeCache()
        Get
            Return m_typeDeCache
        End Get
    End Property

    Public Shared Function GetInstance(ByVal typeDeReload As typeReload, ByVal type As RSCache.typeCacheTiers, _
                                        Optional ByVal flagPreload As Boolean = False, _
                                        Optional ByVal isSplash As Boolean = False) As CCacheTiers

        If (m_instances Is Nothing) Then
            ReDim m_instances(System.Enum.GetNames(GetType(RSCache.typeCacheTiers)).Length)
        End If
        If (m_instances(type) Is Nothing) Then
            ' The reload policy passed by the first request for a type becomes permanent for that
            ' instance.
            m_instances(type) = New CCacheTiersLan(typeDeReload, type)
            m_instances(type).m_typeDeCache = type
        End If

        ' An OnlyOnLoad cache reloads on every GetInstance call, even when already loaded, unless
        ' isSplash is set; flagPreload forces the same reload for the other policies.
        If (flagPreload = True Or typeDeReload = typeReload.OnlyOnLoad) And (Not isSplash) Then
            m_instances(type).Refresh()
        End If

        ' The policy check runs after the possible Refresh, so a request with a different policy
        ' can still cause a reload before it throws.
        If (m_instances(type).m_typeReload <> typeDeReload) Then
            Throw New Exception("CCACHE.Getinstance: TODO un seul type de reload par cache pour le moment")
        End If

        Return m_instances(type)
    End Function
#End Region

#Region "recherche via cache local vs via serveur : le meme type : retourne un nombre de résultats constant"
    ''' <summary>
    ''' Case-insensitive test: 1 for equal strings unless FiltreMultiple, 2 when toCompare starts
    ''' with toSearch unless UniqueExclusive, else 0. Example: "ab" against "ABC" gives 2 under
    ''' UniqueOuFiltre and 0 under UniqueExclusive; "ab" against "AB" gives 1, but 2 under
    ''' FiltreMultiple, since the exact test is skipped and the prefix test still holds.
    ''' </summary>
    Private Function Compare(ByVal toSearch As String, ByVal toCompare As String, _
        ByVal type As typeSearch) As Integer

        toSearch = toSearch.ToUpper
        toCompare = toCompare.ToUpper

        'cas match exact 
        If (type <> typeSearch.FiltreMultiple) Then
            If (toSearch = toCompare) Then
                Return 1
            End If
        End If

        'cas match Exclusif
        If (type <> typeSearch.UniqueExclusive) Then
            If (toCompare.StartsWith(toSearch)) Then
                Return 2
            End If
        End If
        Return 0
    End Function
    ''' <summary>
    ''' Same rules as Compare, tried against the code, the name and their combined form. Example:
    ''' "c1 - al" against code "C1" and name "Alpha" matches none exactly, but "C1 - ALPHA" starts
    ''' with it, so the result is 2.
    ''' </summary>
    Private Function CompareBoth(ByVal CodeOrNametoSearch As String, _
                                  ByVal CodetoCompare As String, _
                                  ByVal NametoCompare As String, _
                                  ByVal type As typeSearch) As Integer

        CodeOrNametoSearch = CodeOrNametoSearch.ToUpper
        CodetoCompare = CodetoCompare.ToUpper
        NametoCompare = NametoCompare.ToUpper

        Dim CodeNametoCompare As String = CCacheTiers.CSearchResultsObject.GetCodeName(CodetoCompare, NametoCompare)
        'cas match exact 
        If (type <> typeSearch.FiltreMultiple) Then
            If ((CodeOrNametoSearch = CodetoCompare) _
             Or (CodeOrNametoSearch = NametoCompare) _
             Or (CodeOrNametoSearch = CodeNametoCompare)) Then
                Return 1
            End If
        End If

        'cas match Exclusif
        If (type <> typeSearch.UniqueExclusive) Then
            If ((CodetoCompare.StartsWith(CodeOrNametoSearch)) _
             Or (NametoCompare.StartsWith(CodeOrNametoSearch)) _
             Or (CodeNametoCompare.StartsWith(CodeOrNametoSearch))) Then
                Return 2
            End If
        End If
        Return 0
    End Function

    ''' <summary>
    ''' UniqueExclusive accepts only exact matches and FiltreMultiple only prefix candidates;
    ''' UniqueOuFiltre accepts both and also treats a lone candidate as the result.
    ''' </summary>
    Public Enum typeSearch
        UniqueExclusive = 0
        UniqueOuFiltre = 1
        FiltreMultiple = 2
    End Enum


    ''' <summary>
    ''' Returns 1 at the first accepted exact match, after copying it into the ByRef arguments;
    ''' otherwise returns the number of prefix candidates kept. For byCodeOrName the caller passes
    ''' one variable as both code and name, and it receives the combined code - name text.
    ''' </summary>
    Private Function SearchInLocalData(ByRef code As String, _
                                        ByRef idTiers As Integer, _
                                        ByRef name As String, _
                                        ByVal type As CCacheTiers.ChampsRecherche, _
                                        ByVal typeRecherche As typeSearch) As Integer
        m_lastSearchResults.Clear()
        'Si le cache n'est pas à jour, cela ne sert à rien d'y chercher. 
        If (Me.m_data Is Nothing) Then Return 0

        Dim textDebase As String
        Dim textAchercher As String
        Dim rechercheCodeAndName As Boolean = False
        Select Case (type)
            Case ChampsRecherche.byCode
                textDebase = "Code"
                textAchercher = code
            Case ChampsRecherche.byName
                textDebase = "Nom"
                textAchercher = name
            Case ChampsRecherche.byCodeOrName
                ' For byCodeOrName, textDebase and textAchercher stay unset because CompareBoth
                ' reads code directly.
                System.Diagnostics.Debug.Assert(CStr(code) = CStr(name))
                rechercheCodeAndName = True
            Case Else
                Throw New Exception("Unknown " & type.GetType.ToString & " in CCache.searchInData")
        End Select
        Dim result As CCacheTiers.CSearchResultsObject
        Dim res As Integer
        Dim dataTable As DataTable = m_data.Tables(0)
        Dim currentRow As DataRow
        For i As Integer = 0 To dataTable.Rows.Count - 1

            currentRow = dataTable.Rows(i)

            ' Each row is wrapped before comparing so a match can be returned or kept without
            ' going back to the DataRow; rows need idtiers, code and nom columns.
            result = New CacheTools.Tiers.CCacheTiers.CSearchResultsObject(CInt(currentRow("idtiers")), _
                                                                            CStr(currentRow("code")), _
                                                                            CStr(currentRow("nom")))
            If (rechercheCodeAndName) Then
                res = CompareBoth(code, CStr(currentRow("Code")), CStr(currentRow("Nom")), typeRecherche)
            Else
                res = Compare(textAchercher, CStr(currentRow(textDebase)), typeRecherche)
            End If
            currentRow = Nothing

            If (res = 1) Then
                ' An exact match in membresReseau with a site delegate counts only if Exclu pairs
                ' this customer with the delegate's site; a refused exact match is neither
                ' returned nor kept as a candidate, and the scan goes on.
                If (m_typeDeCache <> RSCache.typeCacheTiers.membresReseau OrElse m_getIDSite Is Nothing _
                    OrElse m_data.Tables("Exclu").Select("IDTIERS_CUSTOMER = " & result.m_idTiers & " AND IDTIERS_OUTLET = " & m_getIDSite.Invoke).Length > 0) Then
                    result.updateRef(idTiers, code, name, rechercheCodeAndName)
                    Return 1
                End If
            End If
            If (res = 2) Then
                'has to filter again for applying exeption for clients 
                'little bug: in the case of an unique res in to lastResult => exclue may apply more than once
                If (m_typeDeCache = RSCache.typeCacheTiers.membresReseau) Then

                    ' Exact matches are filtered the same way above. The Exclu table must be
                    ' present in the dataset.
                    If (m_getIDSite Is Nothing) Then
                        Me.m_lastSearchResults.Add(result) 'client without limitation because of an "exclu"
                    Else
                        If (CStr(m_data.Tables("Exclu").Select("IDTIERS_CUSTOMER = " & result.m_idTiers & " AND IDTIERS_OUTLET = " & m_getIDSite.Invoke).Length > 0)) Then
                            Me.m_lastSearchResults.Add(result) 'client with limitation because of an "exclu"
                        Else
                            'rien : le membre ne peut pas etre retenu
                        End If
                    End If
                Else
                    Me.m_lastSearchResults.Add(result)
                End If
            End If

        Next

        'cas special
        'si une ref est exactement associée a un code au début de la recherche,
        'alors, mais alors seulement dans ce cas la, on retourne la ref   
        If (typeRecherche = typeSearch.UniqueOuFiltre) Then
            ' Example: searching "C1" with UniqueOuFiltre where only "C12" starts with it gives
            ' one candidate, which is written back and reported as 1, like an exact match.
            If (m_lastSearchResults.Count = 1) Then
                CType(m_lastSearchResults(0), CCacheTiers.CSearchResultsObject).updateRef(idTiers, code, name, rechercheCodeAndName)
                Return 1
            End If
        End If

        ' With no accepted result, the id and the field not searched are reset so no values from
        ' an earlier hit remain; FiltreMultiple leaves them as they are.
        If (typeRecherche <> typeSearch.FiltreMultiple) Then
            Select Case (type)
                Case ChampsRecherche.byCode
                    name = ""
                    idTiers = 0
                Case ChampsRecherche.byName
                    code = ""
                    idTiers = 0
                Case ChampsRecherche.byCodeOrName
                    idTiers = 0

                Case Else
                    Throw New Exception("Unknown " & type.GetType.ToString & " in CCache.searchInData")
            End Select
        End If

        ' Under FiltreMultiple a count of 1 does not mean the arguments were filled; the candidate
        ' is only in getLastResults.
        Return m_lastSearchResults.Count
    End Function

    'lance un recherche en cascade sur code puis sur libelle.
    Public Function searchFromCodeAndName(ByRef CodeOrName As String, ByRef idTiers As String, ByVal type As CCacheTiers.typeSearch) As Integer
        ' The same variable goes in as code and as name, so a hit comes back as one "code - name"
        ' string in CodeOrName.
        Return searchFromCodeOrName(CodeOrName, idTiers, CodeOrName, type, ChampsRecherche.byCodeOrName)
    End Function

    ''' <summary>
    ''' Under Always and IfNotFound the result is -1 when anything was found, exact or candidates,
    ''' and 0 when nothing was found even after a reload. Under OnlyOnLoad with no pending date
    ''' check, the raw local result is returned: 1 or the candidate count.
    ''' </summary>
    Public Function searchFromCodeOrName(ByRef Code As String, ByRef idTiers As String, ByRef Name As String, ByVal type As CCacheTiers.typeSearch, ByVal typeChamps As ChampsRecherche) As Integer
        Select Case (m_typeReload)
            Case CCacheTiers.typeReload.Always
                Return RefreshAndSearch(Code, idTiers, Name, type, typeChamps)

            Case CCacheTiers.typeReload.IfNotFound
                If Not m_flagCheckDateNextTime Then
                    ' A local search that finds nothing leads to a Refresh and a second search,
                    ' and it does so on every call that misses.
                    Dim res As Integer = SearchInLocalData(Code, idTiers, Name, typeChamps, type)
                    If (res) Then
                        Return -1
                    End If
                    Return RefreshAndSearch(Code, idTiers, Name, type, typeChamps)
                Else
                    'refresh and search
                    Return RefreshAndSearch(Code, idTiers, Name, type, typeChamps)
                End If

            Case CCacheTiers.typeReload.OnlyOnLoad
                If m_flagCheckDateNextTime Then
                    Return RefreshAndSearch(Code, idTiers, Name, type, typeChamps)
                Else
                    Return SearchInLocalData(Code, idTiers, Name, typeChamps, type)
                End If

        End Select
    End Function

    Public Function SearchFromCode(ByRef CodetoSearch As String, ByRef idTiers As String, ByRef Name As String, ByVal type As CCacheTiers.typeSearch) As Integer
        Return searchFromCodeOrName(CodetoSearch, idTiers, Name, type, ChampsRecherche.byCode)
    End Function

    Public Function Search(ByVal txt As String, ByVal ChampsdeRecherche As ChampsRecherche, ByVal type As CCacheTiers.typeSearch) As Integer
        ' The temporary object only carries the ByRef arguments; whatever the search writes into
        ' it is dropped, and only the return value reaches the caller.
        Dim infos As CCacheTiers.CSearchResultsObject = New CacheTools.Tiers.CCacheTiers.CSearchResultsObject(0, "", "")
        infos.InitRecherche(txt, ChampsdeRecherche)
        Dim res As Integer = searchFromCodeOrName(infos.m_Code, infos.m_idTiers, infos.m_Name, type, ChampsdeRecherche)
        Return res
    End Function

    Public Function SearchFromName(ByRef nameToSearch As String, ByRef idTiers As String, ByRef code As String, ByVal type As CCacheTiers.typeSearch) As Integer
        Return searchFromCodeOrName(code, idTiers, nameToSearch, type, ChampsRecherche.byName)
    End Function

    Private Function RefreshAndSearch(ByRef toSearch As String, _
                                      ByRef idTiers As Integer, _
                                      ByRef libelle As String, _
                                        ByVal type As CCacheTiers.typeSearch, _
                                        ByVal typeChamps As CacheTools.Tiers.CCacheTiers.ChampsRecherche) As Integer

        ' If Refresh throws, the exception reaches the caller and no search runs.
        Refresh()
        Dim res As Integer = SearchInLocalData(toSearch, idTiers, libelle, typeChamps, type)
        If res > 0 Then Return -1

        ' On a miss the id and libelle are cleared, but toSearch keeps the text that was searched.
        idTiers = 0
        libelle = ""
        Return 0
    End Function

#End Region


#Region "recherche via cache local : retourne un booleen / l'idTiers"
    Public Enum ChampsRecherche
        byCode = 0
        byName = 1
        byCodeOrName = 2
        ' Names used by FRM_Selecteur, on the fields they search.
        Code = byCode
        QuickSearch = byName
        NameAndCode = byCodeOrName
    End Enum


#End Region

#Region "Controle et check de la date"
    ''' <summary>
    ''' Marks the type so its next search or SearchById reloads first; any exception, such as when
    ''' no instance array exists yet, is swallowed and the call does nothing.
    ''' </summary>
    Public Shared Sub CheckDateNextTime(ByVal type As RSCache.typeCacheTiers)
        Try
            If m_instances(type) IsNot Nothing Then
                m_instances(type).m_flagCheckDateNextTime = True
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "Refresh ds cas standard"
    Public Enum typeReload
        Always = 0
        IfNotFound = 1
        OnlyOnLoad = 2
    End Enum

    ''' <summary>
    ''' Overridable so a subclass can supply the list itself; this version asks rs_Cache for this
    ''' type with the cache date.
    ''' </summary>
    Public Overridable Function getListeTiers() As AMS_DBTools.CDatasetBinarySerializer
        Return SPM_Core.Module1.rs_Cache.getListeCacheTiers(m_dateCache, m_typeDeCache)
    End Function

    Public Sub Refresh(Optional ByVal flagAttente As Boolean = True)
        'en cas d'erreur ds getListTiers, ce traitement ne se fera pas donc on gardera les données anciennes.

        Dim ds As DataSet = New DataSet
        Dim acds As AMS_DBTools.CDatasetBinarySerializer
        ' FinAttente sits in Finally, so the wait state ends even if getListeTiers throws; the
        ' exception then propagates and the steps below are skipped.
        If (flagAttente) Then DebutAttente()
        Try
            acds = getListeTiers()
        Finally
            If (flagAttente) Then FinAttente(False)
        End Try
        ' The pending date check is cleared even when acds is Nothing and the data stays
        ' unchanged.
        m_flagCheckDateNextTime = False
        If (Not acds Is Nothing) Then
            'lis et garde la première table du dataset car seule les tiers de membres sont standardisés
            acds.ReadSchemaIntoDataSet(ds)
            acds.ReadDataIntoDataSet(ds)
            m_data = ds
        End If
        ' Candidates from before the reload are dropped even when no new data arrived.
        m_lastSearchResults.Clear()
    End Sub

    Public ReadOnly Property getLastResults() As ArrayList
        Get
            Return m_lastSearchResults
        End Get
    End Property
#End Region

#Region "recherche locale par id (pas encore testée en cas standard)"
    'retourne le libelle associé a un idTiers donné
    ''' <summary>
    ''' Recherche en mémoire le libelle associé à un idTiers. 
    ''' Rafraichis et recherche à nouveau si nécessaire.
    ''' </summary>
    Public Function SearchById(ByVal idTiers As Integer, ByRef code As String, ByRef name As String, Optional ByRef codeName As String = Nothing) As Boolean
        ' Applies the same reload policy as searchFromCodeOrName but returns a Boolean; an unknown
        ' policy throws here instead of falling through.
        Select Case (m_typeReload)
            Case CCacheTiers.typeReload.Always
                Return refreshAndSearchById(idTiers, code, name, codeName)

            Case CCacheTiers.typeReload.IfNotFound
                If (Not m_flagCheckDateNextTime) Then
                    If (searchByIdInLocalData(idTiers, code, name, codeName)) Then
                        Return True
                    Else
                        Return refreshAndSearchById(idTiers, code, name, codeName)
                    End If
                Else
                    Return refreshAndSearchById(idTiers, code, name, codeName)
                End If

            Case CCacheTiers.typeReload.OnlyOnLoad
                If (m_flagCheckDateNextTime) Then
                    Return refreshAndSearchById(idTiers, code, name, codeName)
                Else
                    Return searchByIdInLocalData(idTiers, code, name, codeName)
                End If
            Case Else
                Throw New Exception("CCache.SearchById: typeDeReload non géré")
        End Select
    End Function
    ''' <summary>
    ''' Scans the first table and stops at the first row whose idTiers matches. Example: a row with
    ''' code "C01" and nom "Alpha" fills code and name and sets codeName to "C01 - Alpha". With no
    ''' data loaded it returns False and leaves the arguments untouched.
    ''' </summary>
    Private Function searchByIdInLocalData(ByVal idTiers As Integer, ByRef code As String, ByRef name As String, Optional ByRef codeName As String = Nothing) As Boolean
        If (m_data Is Nothing) Then
            Return False
        End If

        Dim dt As DataTable = m_data.Tables(0)
        Dim dr As DataRow
        For i As Integer = 0 To dt.Rows.Count - 1
            dr = m_data.Tables(0).Rows(i)
            If dr!idTiers = idTiers Then
                code = dr!code
                name = dr!nom
                codeName = CCacheTiers.GetCodeName(code, name)
                Return True
            End If
            dr = Nothing
        Next
        Return False
    End Function
    Private Function refreshAndSearchById(ByVal idTiers As Integer, ByRef code As String, ByRef name As String, Optional ByRef codeName As String = Nothing) As Boolean
        Me.Refresh()
        Return searchByIdInLocalData(idTiers, code, name, codeName)
    End Function

#End Region

#Region "Resultat de recherche (un objet recencant le tiers)"
    ''' <summary>
    ''' One tiers row, used both as a search candidate and as a holder for the ByRef search
    ''' arguments.
    ''' </summary>
    Public Class CSearchResultsObject
        Public m_idTiers As Integer
        Public m_Code As String
        Public m_Name As String

        ''' <summary>
        ''' Fills only the fields the chosen search reads and leaves the others as they were
        ''' constructed; an unknown value throws.
        ''' </summary>
        Public Sub InitRecherche(ByVal txt As String, ByVal champs As CCacheTiers.ChampsRecherche)
            Select Case (champs)
                Case CCacheTiers.ChampsRecherche.byCode

                    Me.m_Code = txt
                Case CCacheTiers.ChampsRecherche.byName
                    Me.m_Name = txt
                Case CCacheTiers.ChampsRecherche.byCodeOrName
                    Me.m_Code = txt
                    Me.m_Name = txt
                Case Else
                    Throw New Exception

            End Select
        End Sub
        Public Shared Function GetCodeName(ByVal code As String, ByVal name As String) As String
            ' This combined form is also what CompareBoth matches against: "C01" and "Alpha" give
            ' "C01 - Alpha".
            Return code & " - " & name
        End Function

        Public ReadOnly Property CodeName() As String
            Get
                Return CCacheTiers.CSearchResultsObject.GetCodeName(m_Code, m_Name)
            End Get
        End Property


        Public Sub New(ByVal idTiers As Integer, ByVal code As String, ByVal name As String)
            Me.m_idTiers = idTiers
            Me.m_Code = code
            Me.m_Name = name
        End Sub

        ''' <summary>
        ''' Copies this result into the caller's variables. In combined mode, code and name must be
        ''' the same variable, and it receives the "code - name" text; otherwise id, code and name
        ''' are written separately.
        ''' </summary>
        Public Overloads Sub updateRef(ByRef idTiers As Integer, ByRef code As String, ByRef name As String, ByVal flagCodeAndName As Boolean)
            If (flagCodeAndName) Then
                System.Diagnostics.Debug.Assert(name Is code)
                updateRef(idTiers, code)
            Else
                updateRef(idTiers, code, name)
            End If
        End Sub
        Private Overloads Sub updateRef(ByRef idTiers As Integer, ByRef code As String, ByRef name As String)
            idTiers = m_idTiers
            code = Me.m_Code
            name = Me.m_Name
        End Sub
        Private Overloads Sub updateRef(ByRef idTiers As Integer, ByRef codeAndName As String)
            idTiers = m_idTiers
            codeAndName = Me.CodeName
        End Sub
    End Class
#End Region


End Class
End Namespace
