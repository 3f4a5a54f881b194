' Keeps one shared cache per simple cache type, each holding a DataSet fetched from
' rs_Cache.getListeCacheSimple. Callers get the instance for a type through GetInstance, which can
' reload it at once. Refresh fetches the rows for the instance's own type and names the first
' table after that type. getData hands the DataSet out and reloads it first by default. SetData
' fills the date and data with no fetch, and getDepotDefautId reads only the depot cache.
Imports TalvoVia

Public Class CCacheSimple
#Region "association singleton / m_typedeCache --> 1 instance par type de cache"
    Private m_dateCache As Date
    Private m_flagCheckDateNextTime As Boolean
    Private m_data As DataSet
    Private m_typeDeCache As RSCache.TypeCacheSimple
    'Singleton pour chaque type de cache
    Private Shared m_instances() As CCacheSimple = Nothing

    Public ReadOnly Property typeDeCache() As RSCache.TypeCacheSimple
        Get
            Return m_typeDeCache
        End Get
    End Property

    'Constructeur privé
    Private Sub New(ByVal type As RSCache.TypeCacheSimple)
        m_typeDeCache = type
    End Sub

    'Retourne le cache pour ce type. 
    'Rend AUTOMATIQUEMENT le cache coherent avec la base de donnée (i.e. vérifier la date via la requete adhoc)
    Public Shared Function GetInstance(ByVal type As RSCache.TypeCacheSimple, Optional ByVal flagPreload As Boolean = False) As CCacheSimple
        If (m_instances Is Nothing) Then
            ' The array is sized from the enum's name count and indexed by each type's numeric
            ' value, so a type fits only if its value does not exceed that count; it is allocated
            ' once and shared by all types.
            ReDim m_instances(System.Enum.GetNames(GetType(RSCache.TypeCacheSimple)).Length)
        End If
        ' Instances are created on first request and reused afterwards, so every caller asking for
        ' the same type shares one DataSet.
        If (m_instances(type) Is Nothing) Then
            m_instances(type) = New CCacheSimple(type)
        End If
        ' With flagPreload the shared instance is reloaded even when it already exists, which
        ' replaces the data seen by every other holder of it.
        If (flagPreload) Then
            m_instances(type).Refresh()
        End If
        Return m_instances(type)
    End Function

    'Utiliser pour préload un cache (version State, affectation directe des membres, sans rien faire d'autre)
    Public Sub SetData(ByVal dat As Date, ByVal data As DataSet)
        ' Nothing is checked here; the date stored becomes the one sent to rs_Cache on the next
        ' Refresh.
        Me.m_dateCache = dat
        Me.m_data = data
    End Sub

    Public ReadOnly Property dateCache() As DateTime
        Get
            Return m_dateCache
        End Get
    End Property
    'Recharge le cache
    Public Sub Refresh()
        Dim result As DataSet = Nothing

        ' Every known type makes the same call with its own value and the cache's current date; an
        ' enum value not listed throws, so a new type needs its own Case.
        Select Case (m_typeDeCache)
            Case RSCache.TypeCacheSimple.filtresFenMatiere
                result = SPM_Core.Module1.rs_Cache.getListeCacheSimple(m_dateCache, RSCache.TypeCacheSimple.filtresFenMatiere)
            Case RSCache.TypeCacheSimple.TVATaux_Libelle
                result = SPM_Core.Module1.rs_Cache.getListeCacheSimple(m_dateCache, RSCache.TypeCacheSimple.TVATaux_Libelle)
            Case RSCache.TypeCacheSimple.Fam_Mat_ss_Fam_Mat
                result = SPM_Core.Module1.rs_Cache.getListeCacheSimple(m_dateCache, RSCache.TypeCacheSimple.Fam_Mat_ss_Fam_Mat)
            Case RSCache.TypeCacheSimple.Transporteurs_ADRESSE_TIERS
                result = SPM_Core.Module1.rs_Cache.getListeCacheSimple(m_dateCache, RSCache.TypeCacheSimple.Transporteurs_ADRESSE_TIERS)
            Case RSCache.TypeCacheSimple.Representants_ADRESSE_TIERS
                result = SPM_Core.Module1.rs_Cache.getListeCacheSimple(m_dateCache, RSCache.TypeCacheSimple.Representants_ADRESSE_TIERS)
            Case RSCache.TypeCacheSimple.magasins_ADRESSE_TIERS
                result = SPM_Core.Module1.rs_Cache.getListeCacheSimple(m_dateCache, RSCache.TypeCacheSimple.magasins_ADRESSE_TIERS)
            Case RSCache.TypeCacheSimple.depot_ADRESSE_TIERS
                result = SPM_Core.Module1.rs_Cache.getListeCacheSimple(m_dateCache, RSCache.TypeCacheSimple.depot_ADRESSE_TIERS)
            Case RSCache.TypeCacheSimple.moyensReglements
                result = SPM_Core.Module1.rs_Cache.getListeCacheSimple(m_dateCache, RSCache.TypeCacheSimple.moyensReglements)
            Case Else
                Throw New Exception("CCacheSimple.Refresh: type de cache inconnu")
        End Select
        m_flagCheckDateNextTime = False
        ' A Nothing result leaves the previous DataSet in place, so the cache keeps serving its
        ' old rows instead of becoming empty.
        If (Not result Is Nothing) Then
            m_data = result

            'positionne le nom de la table selon la valeur de l'énumération Typedecache
            m_data.Tables(0).TableName = CStr(m_typeDeCache)
        End If

    End Sub

    ''' <summary>
    ''' Refreshing is the default, so each plain call goes back to rs_Cache; pass False to read the
    ''' rows already held, which are Nothing before any load.
    ''' </summary>
    Public Function getData(Optional ByVal flagRefresh As Boolean = True) As DataSet
        If (flagRefresh) Then Refresh()
        Return m_data
    End Function

    Public Function getDepotDefautId(ByVal idSite As Integer) As Integer
        If (m_typeDeCache <> RSCache.TypeCacheSimple.depot_ADRESSE_TIERS) Then _
           Throw New Exception("CCacheSimple.getDefautDepotId : fonction uniquement valide pour le type de cache 'Depot'.")

        ' Reads the first table without checking that data is loaded; of the rows for this site
        ' flagged defaut = 1 the first one wins, and with none the function ends without Return
        ' and yields 0.
        Dim dr() As DataRow = _
             m_data.Tables(0).Select("idTiers_Site = " & idSite & " and defaut = 1")
        If (dr.Length > 0) Then
            Return CInt(dr(0)!idTiers_Depot)
        End If

    End Function

#End Region

End Class
