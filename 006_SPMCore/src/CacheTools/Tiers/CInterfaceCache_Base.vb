#Region "Imports"
Imports TalvoVia
#End Region

Namespace CacheTools.Tiers
    Public MustInherit Class CInterfaceCache_Base

#Region "Declarations"
        ''' <summary>
        ''' m_cache is the shared per-type instance from GetInstance. m_OldCodeAndName keeps the
        ''' combined code and name of the last selection, so the change callback fires only on a
        ''' real change.
        ''' </summary>
        Protected m_cache As CCacheTiers, m_OldCodeAndName As String
        Protected m_tiersChange As onTiersChange
        Protected m_id As Integer = 0, m_typeDeCache As RSCache.typeCacheTiers
        Protected m_mdiParent As Form, m_size As Integer

        Private m_getIdSite As getIdSite

        ''' <summary>
        ''' Forwards the delegate to the shared cache, so the site filter then applies to every user
        ''' of that cache type.
        ''' </summary>
        Public Function SetIdSite(ByVal delegue As getIdSite)
            m_getIdSite = delegue
            m_cache.SetIdSite(m_getIdSite)
        End Function
        Public Property Size() As Integer
            Get
                Return m_size
            End Get
            Set(ByVal value As Integer)
                m_size = value
            End Set
        End Property

#End Region

#Region "new and search"
        Public Sub New(ByVal typeDeCache As RSCache.typeCacheTiers, ByVal tiersFound As onTiersChange, ByVal mdiParent As Form)
            m_mdiParent = mdiParent
            m_typeDeCache = typeDeCache
            ' Each construction refreshes the shared cache, because GetInstance reloads whenever a
            ' preload is asked. It throws if this cache type was first created with another reload
            ' mode.
            m_cache = CCacheTiers.GetInstance(CCacheTiers.typeReload.OnlyOnLoad, m_typeDeCache, True, False)
            m_tiersChange = tiersFound
        End Sub

        ''' <summary>
        ''' Records the id even when it is not found; because code and name are passed as Nothing,
        ''' only codeName is filled.
        ''' </summary>
        Public Function SearchId(ByVal idTiers As Integer, ByRef codeName As String) As Boolean
            m_id = idTiers
            Return m_cache.SearchById(idTiers, Nothing, Nothing, codeName)
        End Function

        Public Function SearchId(ByVal idTiers As Integer, ByRef code As String, ByRef name As String) As Boolean
            m_id = idTiers
            Return m_cache.SearchById(idTiers, code, name)
        End Function

        Public ReadOnly Property IdTiers() As Integer
            Get
                Return m_id
            End Get
        End Property

        ''' <summary>
        ''' Opens the selector modally at p, seeded with txt2 for a name search and with txt
        ''' otherwise. On OK it stores the chosen id and writes back either the combined text into
        ''' txt for byCodeOrName, or the code into txt and the name into txt2. It then calls
        ''' m_tiersChange only when the selection differs from the last one.
        ''' </summary>
        Protected Sub showList(ByRef txt As String, ByVal typeDeChamps As CCacheTiers.ChampsRecherche, ByVal p As System.Drawing.Point, Optional ByVal flagUseLastResult As Boolean = False, Optional ByVal toSelect As Boolean = False, Optional ByRef txt2 As String = "")

            Dim frmselect As FRM_Selecteur
            Select Case typeDeChamps
                Case CCacheTiers.ChampsRecherche.byCode
                    frmselect = New FRM_Selecteur(txt, typeDeChamps, m_cache, flagUseLastResult, toSelect, m_size)
                Case CCacheTiers.ChampsRecherche.byName
                    frmselect = New FRM_Selecteur(txt2, typeDeChamps, m_cache, flagUseLastResult, toSelect, m_size)
                Case CCacheTiers.ChampsRecherche.byCodeOrName
                    frmselect = New FRM_Selecteur(txt, typeDeChamps, m_cache, flagUseLastResult, toSelect, m_size)
                Case Else
                    Throw New Exception("CinterfaceCache.showlist: type de champs non geré")
            End Select

            frmselect.DesktopLocation = p
            frmselect.ShowDialog()
            If frmselect.DialogResult = Windows.Forms.DialogResult.OK Then
                m_id = frmselect.getResult.m_idTiers
                If typeDeChamps = CCacheTiers.ChampsRecherche.byCodeOrName Then
                    txt = frmselect.getResult.CodeName
                Else
                    txt = frmselect.getResult.m_Code
                    txt2 = frmselect.getResult.m_Name
                End If
                If (Not m_OldCodeAndName = frmselect.getResult.CodeName) Then
                    m_OldCodeAndName = frmselect.getResult.CodeName
                    m_tiersChange.Invoke(m_id)
                End If
            Else
                'Mise à jour du champs ?
            End If
            ' ShowDialog does not dispose the form on close, so it is released here after its
            ' result has been read.
            frmselect.Dispose()
        End Sub
#End Region

    End Class
End Namespace
