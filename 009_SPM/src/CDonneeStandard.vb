' Loads the program's reference lists once, in a fixed sequence during construction, and advances
' a progress bar after each load. The loaded data is kept in fields: cache handles, status
' datasets, simple lists and typed tables, whose labels are then translated once. Most callers
' read through getters that return a Copy or a freshly converted table, so their edits do not
' reach the held data; Jours and getPKG_PrintModelList are the exceptions and return shared
' instances. Simple caches can be refreshed one at a time with RefreshCache, or in a batch by
' queueing types and then calling ListOfCachesToRefresh_Refresh. getLibelleFromId turns an id into
' its label by querying the same bindable properties.
Imports TalvoVia.Dataset_Simple
Imports TalvoVia
Imports SPM_Core

<System.AttributeUsage(System.AttributeTargets.All)> _
Public Class CDonneeStandard
    Private instance As System.ComponentModel.BindableAttribute
    ''' <summary>
    ''' Cache handles are obtained in New before LoadCaches runs; LoadCaches refreshes six of them,
    ''' and the bindable properties read their data again on every access.
    ''' </summary>
    Private m_cacheDevises As CCacheSimple
    Private m_cacheConditions As CCacheSimple
    Private m_cacheMaintenance As CCacheSimple
    Private m_cacheRelationTypeInterchange As CCacheSimple
    Private m_cacheFamille As CCacheSimple
    Private m_cacheUom As CCacheSimple
    Private m_cacheDepot As CCacheSimple
    Private m_cacheCertification As CCacheSimple

    ''' <summary>
    ''' Status lists per document kind, filled by LoadCaches; getListeStatus hands out copies of
    ''' them.
    ''' </summary>
    Private m_StatutQuot As DataSet
    Private m_StatutReq As DataSet
    Private m_StatutPO As DataSet
    Private m_StatutRFQ As DataSet

    ''' <summary>
    ''' Simple lists filled by LoadCaches; getListeSimple returns copies, and the bindable
    ''' properties convert them to DataTable1DataTable.
    ''' </summary>
    Private m_Liste_TVA As DataSet
    Private m_Liste_DelaisPaiement As DataSet
    Private m_Liste_ModePaiement As DataSet
    Private m_liste_PriorityLevel As DataSet
    Private m_liste_Incoterm As DataSet
    ''' <summary>
    ''' These typed tables and the status and day lists are translated in place by translate, so
    ''' every later copy carries the translated labels.
    ''' </summary>
    Private m_liste_RepairType As TalvoVia.DTS_RepairTypes
    Private m_liste_TypeFactureRRQ As TalvoVia.DTS_TypeFacture
    Private m_liste_TypeFactureRO As TalvoVia.DTS_TypeFacture
    Private m_liste_Jours As DataSet
    Private m_liste_poids As DataSet
    ''' <summary>
    ''' Pending cache types for the batch refresh, stored as TypeCacheSimple values; duplicates are
    ''' not filtered, so a type added twice is sent twice.
    ''' </summary>
    Private m_ListOfCachesToRefresh As ArrayList = New ArrayList
    Private m_constantes As CConstantesManager

    ''' <summary>
    ''' Makes translate do its work only once per instance.
    ''' </summary>
    Private m_alreadyTranslated As Boolean = False

    ''' <summary>
    ''' Holds the statuses of every document type; getDatasetStatutFromTypeDoc filters a copy of it
    ''' per type.
    ''' </summary>
    Private m_liste_Statut As TalvoVia.dts_statut

    Private m_wpfGridConfig As SPM_WPF.CWPFGridConfig
    Public ReadOnly Property WPFGridConfig() As SPM_WPF.CWPFGridConfig
        Get
            ' Built on first read from the current user's id, then the same object is returned on
            ' every later read.
            If m_wpfGridConfig Is Nothing Then
                m_wpfGridConfig = New SPM_WPF.CWPFGridConfig(User.IDUser, CTranslator.getInstance, SPM_Core.rs_PersonnalData)
            End If
            Return m_wpfGridConfig
        End Get
    End Property

    Private m_dtsPKG_PrintModelList As DataSet
    Public ReadOnly Property getPKG_PrintModelList() As DataSet
        Get
            ' Built only on first access; later reads return the same DataSet, so a caller's edits
            ' to it are seen by every other caller.
            If m_dtsPKG_PrintModelList Is Nothing Then
                m_dtsPKG_PrintModelList = New Data.DataSet

                Dim coldtsPKG_PRINTLIST_ID As New DataColumn("ID", GetType(System.String))
                Dim coldtsPKG_PRINTLIST_LIBELLE As New DataColumn("LIBELLE", GetType(System.String))

                ' One table named "print": ID holds a report definition name and LIBELLE the label
                ' shown for it.
                Dim dttPKG_PrintModelList As New DataTable("print")
                dttPKG_PrintModelList.Columns.Add(coldtsPKG_PRINTLIST_ID)
                dttPKG_PrintModelList.Columns.Add(coldtsPKG_PRINTLIST_LIBELLE)

                m_dtsPKG_PrintModelList.Tables.Add(dttPKG_PrintModelList)

                Dim rowID_001 As DataRow = dttPKG_PrintModelList.NewRow()
                Dim rowID_002 As DataRow = dttPKG_PrintModelList.NewRow()
                Dim rowID_003 As DataRow = dttPKG_PrintModelList.NewRow()
                Dim rowID_004 As DataRow = dttPKG_PrintModelList.NewRow()


                rowID_001.Item("ID") = "SPM.rpt_packingA.rdlc"
                rowID_001.Item("LIBELLE") = "Model A"
                rowID_002.Item("ID") = "SPM.rpt_packingB.rdlc"
                rowID_002.Item("LIBELLE") = "Model B"
                rowID_003.Item("ID") = "SPM.rpt_packingC.rdlc"
                rowID_003.Item("LIBELLE") = "Model C"
                rowID_004.Item("ID") = "SPM.rpt_packingD.rdlc"
                rowID_004.Item("LIBELLE") = "Model D"

                ' Rows are added in the order A to D, and that is the order binders see.
                dttPKG_PrintModelList.Rows.Add(rowID_001)
                dttPKG_PrintModelList.Rows.Add(rowID_002)
                dttPKG_PrintModelList.Rows.Add(rowID_003)
                dttPKG_PrintModelList.Rows.Add(rowID_004)
            End If

            Return m_dtsPKG_PrintModelList
        End Get
    End Property

    ''' <summary>
    ''' Works on a Copy of the full status list, so the held list never loses rows. For "EXC" it
    ''' keeps both the EXCSTOCK and EXCVENDOR rows under two header rows; with 3 stock rows followed
    ''' by 2 vendor rows, the result is blank, "-- STOCK", the 3 stock rows, "-- VENDOR" and the 2
    ''' vendor rows, 8 rows in all. For any other type it keeps only the rows of that type. Header
    ''' and blank rows get IDSTATUT 0 and TYPEDOC equal to typeDoc.
    ''' </summary>
    Public Function getDatasetStatutFromTypeDoc(ByVal typeDoc As String) As Data.DataSet
        Dim dStatut As TalvoVia.dts_statut = CType(m_liste_Statut.Copy, TalvoVia.dts_statut)
        If typeDoc = "EXC" Then
            ' n is counted before any deletion and is used below to place the vendor header right
            ' after the stock rows.
            Dim n As Integer = CInt(dStatut.TBL_STATUT.Select("TYPEDOC = 'EXCSTOCK'").Length)
            For Each r As DataRow In dStatut.TBL_STATUT.Select("TYPEDOC <> 'EXCSTOCK' AND TYPEDOC <> 'EXCVENDOR'")
                r.Delete()
            Next
            ' Deleted rows stay in the Rows collection until AcceptChanges, so without this call
            ' the InsertAt positions below would also count them.
            dStatut.AcceptChanges()
            Dim rowS1 As TalvoVia.dts_statut.TBL_STATUTRow = dStatut.TBL_STATUT.NewTBL_STATUTRow
            rowS1.IDSTATUT = 0
            rowS1.LIBELLE = "-- STOCK"
            rowS1.TYPEDOC = typeDoc

            dStatut.TBL_STATUT.Rows.InsertAt(rowS1, 0)
            Dim rowS2 As TalvoVia.dts_statut.TBL_STATUTRow = dStatut.TBL_STATUT.NewTBL_STATUTRow
            rowS2.IDSTATUT = 0
            rowS2.LIBELLE = "-- VENDOR"
            rowS2.TYPEDOC = typeDoc
            ' Position n + 1 counts the stock header now at 0. It lands after the stock rows only
            ' if those rows come before the vendor rows in the source table.
            dStatut.TBL_STATUT.Rows.InsertAt(rowS2, n + 1)

        Else
            ' The deleted rows are removed from the collection by the AcceptChanges at the end.
            For Each r As DataRow In dStatut.TBL_STATUT.Select("TYPEDOC <> '" & typeDoc & "'")
                r.Delete()
            Next
        End If
        ' A blank first entry with IDSTATUT 0 is added for every type; in the EXC case it ends up
        ' above "-- STOCK".
        Dim rowS As TalvoVia.dts_statut.TBL_STATUTRow = dStatut.TBL_STATUT.NewTBL_STATUTRow
        rowS.IDSTATUT = 0
        rowS.LIBELLE = " "
        rowS.TYPEDOC = typeDoc
        dStatut.TBL_STATUT.Rows.InsertAt(rowS, 0)


        ' Commits the deletions and insertions, so the returned set contains only the kept rows
        ' and reports no pending changes.
        dStatut.AcceptChanges()
        Return dStatut
    End Function

    Public ReadOnly Property GetAllGridDescriptorClient() As PeldeRex.CAllGridDescriptor
        Get
            Return PeldeRex.CAllGridDescriptor.getInstance(SPM.User.IDUser, SPM.webPersonnalData)
        End Get
    End Property

    ''' <summary>
    ''' Translates the label column of five lists in place through the shared dataset translator. It
    ''' needs LoadCaches to have filled those fields first, which is why New calls it last.
    ''' </summary>
    Public Sub translate()
        If Not m_alreadyTranslated Then
            CDatasetTranslator.getInstance.translate(m_liste_RepairType.TBL_CONST_REPAIRTYPE, "valeur")
            CDatasetTranslator.getInstance.translate(m_liste_TypeFactureRRQ.TBL_CONST_TYPEFACTURE, "nom")
            CDatasetTranslator.getInstance.translate(m_liste_TypeFactureRO.TBL_CONST_TYPEFACTURE, "nom")
            CDatasetTranslator.getInstance.translate(m_liste_Statut.TBL_STATUT, "LIBELLE")
            CDatasetTranslator.getInstance.translate(m_liste_Jours.Tables(0), "LIBELLE")
            ' Tells the Jours getter that the days are already translated, so they are not
            ' translated a second time.
            m_joursTraduit = True
            m_alreadyTranslated = True
        End If
    End Sub

    ''' <summary>
    ''' The progress bar must be non-null and have a Parent, because performStep updates both.
    ''' Construction advances it 24 steps: 23 in LoadCaches and 1 here, so the caller's Maximum
    ''' should allow for that. The order matters: the bar is stored first, the handles are fetched
    ''' before LoadCaches refreshes them, and translate runs only after the lists exist.
    ''' </summary>
    Sub New(ByVal progressBar As ProgressBar)
        ' Stored before anything else because LoadCaches calls performStep right away.
        m_progressbar = progressBar

        m_cacheConditions = CCacheSimple.GetInstance(TalvoVia.RSCache.TypeCacheSimple.CONDITIONS, False)
        m_cacheDevises = CCacheSimple.GetInstance(TalvoVia.RSCache.TypeCacheSimple.DEVISES, False)
        m_cacheMaintenance = CCacheSimple.GetInstance(TalvoVia.RSCache.TypeCacheSimple.MAINTENANCE, False)
        m_cacheRelationTypeInterchange = CCacheSimple.GetInstance(TalvoVia.RSCache.TypeCacheSimple.RELATIONTYPEINTERCHANGE, False)
        m_cacheFamille = CCacheSimple.GetInstance(TalvoVia.RSCache.TypeCacheSimple.FAMILLE, False)
        m_cacheUom = CCacheSimple.GetInstance(TalvoVia.RSCache.TypeCacheSimple.UOMS, False)
        m_cacheDepot = CCacheSimple.GetInstance(TalvoVia.RSCache.TypeCacheSimple.DEPOTS, False)
        m_cacheCertification = CCacheSimple.GetInstance(TalvoVia.RSCache.TypeCacheSimple.CERTIFICATIONS, False)

        LoadCaches()

        m_constantes = CConstantesManager.getInstance()
        performStep()
        translate()

    End Sub

    ''' <summary>
    ''' Control.Update repaints the parent immediately, so the progress shows while the constructor
    ''' is still running rather than only at the end.
    ''' </summary>
    Private Sub performStep()
        m_progressbar.PerformStep()
        m_progressbar.Parent.Update()
    End Sub

    ''' <summary>
    ''' Loads every list in a fixed order, calling performStep after each of the 23 loads. The
    ''' customer and supplier caches are refreshed through CCacheTiers and are not kept in fields
    ''' here.
    ''' </summary>
    Private Sub LoadCaches()
        Dim c As SPM_Core.CacheTools.Tiers.CCacheTiers
        c = SPM_Core.CacheTools.Tiers.CCacheTiers.GetInstance(SPM_Core.CacheTools.Tiers.CCacheTiers.typeReload.OnlyOnLoad, TalvoVia.RSCache.typeCacheTiers.Customer, False, True)
        c.Refresh(False)
        performStep()
        c = SPM_Core.CacheTools.Tiers.CCacheTiers.GetInstance(SPM_Core.CacheTools.Tiers.CCacheTiers.typeReload.OnlyOnLoad, TalvoVia.RSCache.typeCacheTiers.Supplier, False, True)
        c.Refresh(False)
        performStep()

        ' The unit and certification handles are not refreshed here; Uoms and Certifications read
        ' whatever their caches hold.
        m_cacheConditions.Refresh()
        performStep()
        m_cacheDevises.Refresh()
        performStep()
        m_cacheFamille.Refresh()
        performStep()
        m_cacheRelationTypeInterchange.Refresh()
        performStep()
        m_cacheMaintenance.Refresh()
        performStep()
        m_cacheDepot.Refresh()
        performStep()

        m_StatutPO = rs_Cache.getListeStatus(TalvoVia.RSCache.TypeStatut.PO)
        performStep()
        m_StatutReq = rs_Cache.getListeStatus(TalvoVia.RSCache.TypeStatut.REQ)
        performStep()
        m_StatutQuot = rs_Cache.getListeStatus(TalvoVia.RSCache.TypeStatut.QUOT)
        performStep()
        m_StatutRFQ = rs_Cache.getListeStatus(TalvoVia.RSCache.TypeStatut.RFQ)
        performStep()


        m_Liste_TVA = rs_Cache.getListeSimple(TalvoVia.RSCache.TypeListeSimple.TVA)
        performStep()
        m_Liste_DelaisPaiement = rs_Cache.getListeSimple(TalvoVia.RSCache.TypeListeSimple.DELAIPAYEMENT)
        performStep()
        m_Liste_ModePaiement = rs_Cache.getListeSimple(TalvoVia.RSCache.TypeListeSimple.MODESPAIEMENT)
        performStep()
        m_liste_PriorityLevel = rs_Cache.getListeSimple(TalvoVia.RSCache.TypeListeSimple.PRIORITY)
        performStep()
        m_liste_Incoterm = rs_Cache.getListeSimple(TalvoVia.RSCache.TypeListeSimple.INCOTERM)
        performStep()
        m_liste_RepairType = rs_Cache.getListeRepairType
        performStep()
        m_liste_TypeFactureRRQ = rs_Cache.getListeTypeFactureRRQ
        performStep()
        m_liste_TypeFactureRO = rs_Cache.getListeTypeFactureRO
        performStep()
        ' m_liste_Statut must be set before translate and getDatasetStatutFromTypeDoc are used,
        ' since both dereference it.
        m_liste_Statut = rs_Cache.getListeStatut
        performStep()
        ' The day list comes from rs_GeneralData rather than rs_Cache.
        m_liste_Jours = rs_GeneralData.getDatasetJours
        performStep()
        m_liste_poids = rs_Cache.getListeSimple(TalvoVia.RSCache.TypeListeSimple.WEIGHTUNIT)
        performStep()
    End Sub


    Public Sub ListOfCachesToRefresh_Add(ByVal type As TalvoVia.RSCache.TypeCacheSimple)
        m_ListOfCachesToRefresh.Add(type)
    End Sub

    Public Sub ListOfCachesToRefresh_Clear()
        m_ListOfCachesToRefresh.Clear()
    End Sub

    ''' <summary>
    ''' Refreshes one simple cache at once, separately from the queued batch, and leaves the queue
    ''' untouched.
    ''' </summary>
    Public Sub RefreshCache(ByVal type As TalvoVia.RSCache.TypeCacheSimple)
        Dim cac As CCacheSimple = CCacheSimple.GetInstance(type, False)
        cac.Refresh()
    End Sub

    ''' <summary>
    ''' Sends one request for every queued type, carrying each cache's current date and type with no
    ''' data. It then installs, through SetData, each element that comes back with data. If the
    ''' service call throws, the queue is not cleared and stays in place for the next call.
    ''' </summary>
    Public Sub ListOfCachesToRefresh_Refresh()
        Dim x As TalvoVia.RSCache.CCacheDatas()
        ' With an empty queue x would stay Nothing, and the For Each loops below would fail on it,
        ' so the method returns first.
        If m_ListOfCachesToRefresh.Count = 0 Then Return
        For Each type As TalvoVia.RSCache.TypeCacheSimple In m_ListOfCachesToRefresh
            Dim cac As CCacheSimple = CCacheSimple.GetInstance(type, False)
            Dim newelmt As New TalvoVia.RSCache.CCacheDatas
            newelmt.datas = Nothing
            newelmt.dt = cac.dateCache
            newelmt.type = cac.typeDeCache
            Dim sizeCurrent As Integer
            If x Is Nothing Then
                sizeCurrent = 0
            Else
                sizeCurrent = x.Length
            End If

            ' The array grows by one slot per queued type; with 3 types its length goes 1, 2, 3,
            ' and x(sizeCurrent) is always the new last slot.
            ReDim Preserve x(sizeCurrent)
            x(sizeCurrent) = newelmt
        Next

        ' The same elements are read again after this call; the datas and dt it leaves on them
        ' decide what gets installed below.
        rs_Cache.ListOfCacheToRefresh_Refresh(x)


        'récupération des datasets
        For Each elmt As TalvoVia.RSCache.CCacheDatas In x
            ' An element whose datas is Nothing leaves its cache as it was.
            If Not elmt.datas Is Nothing Then
                Dim cac As CCacheSimple = CCacheSimple.GetInstance(elmt.type, False)
                cac.SetData(elmt.dt, elmt.datas)
            End If
        Next

        ' The queue is cleared only after the new data is installed.
        ListOfCachesToRefresh_Clear()
    End Sub

    ''' <summary>
    ''' Returns a Copy typed as Object, so callers must cast. Only the six lists loaded by
    ''' LoadCaches through getListeSimple are handled; any other value throws.
    ''' </summary>
    Public Function getListeSimple(ByVal Type As TalvoVia.RSCache.TypeListeSimple) As Object
        Select Case Type
            Case TalvoVia.RSCache.TypeListeSimple.TVA
                Return m_Liste_TVA.Copy
            Case TalvoVia.RSCache.TypeListeSimple.DELAIPAYEMENT
                Return m_Liste_DelaisPaiement.Copy
            Case TalvoVia.RSCache.TypeListeSimple.MODESPAIEMENT
                Return m_Liste_ModePaiement.Copy
            Case TalvoVia.RSCache.TypeListeSimple.PRIORITY
                Return m_liste_PriorityLevel.Copy
            Case TalvoVia.RSCache.TypeListeSimple.INCOTERM
                Return m_liste_Incoterm.Copy
            Case TalvoVia.RSCache.TypeListeSimple.WEIGHTUNIT
                Return m_liste_poids.Copy
            Case Else
                Throw New Exception("CDonneeStandard.getListeSimple : type non supporté")
        End Select
    End Function

    ''' <summary>
    ''' Handles five cache types; DEPOTS, UOMS and CERTIFICATIONS fall to Case Else and throw here.
    ''' </summary>
    Public Function getListeCacheSimple(ByVal type As TalvoVia.RSCache.TypeCacheSimple) As Data.DataSet
        Select Case type
            Case TalvoVia.RSCache.TypeCacheSimple.CONDITIONS
                Return m_cacheConditions.getData(False).Copy
            Case TalvoVia.RSCache.TypeCacheSimple.DEVISES
                Return m_cacheDevises.getData(False).Copy
            Case TalvoVia.RSCache.TypeCacheSimple.FAMILLE
                Return m_cacheFamille.getData(False).Copy
            Case TalvoVia.RSCache.TypeCacheSimple.MAINTENANCE
                Return m_cacheMaintenance.getData(False).Copy
            Case TalvoVia.RSCache.TypeCacheSimple.RELATIONTYPEINTERCHANGE
                Return m_cacheRelationTypeInterchange.getData(False).Copy
            Case Else
                Throw New Exception("CDonneeStandard.getListe : type non géré")

        End Select
    End Function

    ''' <summary>
    ''' Returns a Copy of one of the four loaded status lists; any other value throws.
    ''' </summary>
    Public Function getListeStatus(ByVal type As TalvoVia.RSCache.TypeStatut) As DataSet
        Select Case type
            Case TalvoVia.RSCache.TypeStatut.PO
                Return m_StatutPO.Copy
            Case TalvoVia.RSCache.TypeStatut.QUOT
                Return m_StatutQuot.Copy
            Case TalvoVia.RSCache.TypeStatut.REQ
                Return m_StatutReq.Copy
            Case TalvoVia.RSCache.TypeStatut.RFQ
                Return m_StatutRFQ.Copy
            Case Else
                Throw New Exception("CDonneeStandard.getListeStatus : type non géré")
        End Select
    End Function

    ''' <summary>
    ''' Each LIBELLE in the first table is used as a resource key and replaced by its resource
    ''' string. The work is done on a copy, so the stored statuses keep their keys.
    ''' </summary>
    Public Function getListeStatusTraduits(ByVal type As TalvoVia.RSCache.TypeStatut) As DataSet
        Dim stat As DataSet = getListeStatus(type)

        For i As Integer = 0 To stat.Tables(0).Rows.Count - 1
            stat.Tables(0).Rows(i).Item("LIBELLE") = ressource.GetString(CStr(stat.Tables(0).Rows(i).Item("LIBELLE")))

        Next
        Return stat
    End Function


    ''' <summary>
    ''' The cache data is converted again on every read; getLibelleFromId relies on the id and
    ''' libelle columns of the result.
    ''' </summary>
    <ComponentModel.Bindable(True)> _
    Public ReadOnly Property Devises() As TalvoVia.Dataset_Simple.DataTable1DataTable
        Get
            Return CTools.convertToDatasetSimple_Datatable(m_cacheDevises.getData(True))
        End Get
    End Property

    ''' <summary>
    ''' A new typed dataset is built on every read, one row per cached depot row. DBNull is replaced
    ''' by 0 for the ids, "" for the texts, and "0" for defaut, which CType turns into False.
    ''' </summary>
    <ComponentModel.Bindable(True)> _
       Public ReadOnly Property Depots() As TalvoVia.DTS_CacheDepot
        Get
            Dim dataset As New TalvoVia.DTS_CacheDepot
            For Each r As DataRow In m_cacheDepot.getData(True).Tables(0).Rows
                Dim cc As New CConvert
                Dim idDepot As Integer = CType(cc.ConvertDBNull(r.Item("idTiers_Depot"), "0"), Integer)
                Dim codeDepot As String = CStr(cc.ConvertDBNull(r.Item("code"), ""))
                Dim nameDepot As String = CStr(cc.ConvertDBNull(r.Item("nom"), ""))
                Dim idTiers_site As Integer = CType(cc.ConvertDBNull(r.Item("idTiers_Site"), "0"), Integer)
                Dim defaut As Boolean = CType(cc.ConvertDBNull(r.Item("defaut"), "0"), Boolean)
                Dim codeName As String = CStr(cc.ConvertDBNull(r.Item("codeName"), ""))
                dataset.TBL_CacheDepot.AddTBL_CacheDepotRow(idDepot, codeDepot, nameDepot, idTiers_site, defaut, codeName)
            Next
            Return dataset

        End Get
    End Property

    ''' <summary>
    ''' Shared with translate, which also sets it, so the days are translated only once whichever of
    ''' the two runs first.
    ''' </summary>
    Private m_joursTraduit As Boolean = False
    ''' <summary>
    ''' Returns the held dataset itself, not a copy, so a caller's changes are seen by every later
    ''' reader.
    ''' </summary>
    Public ReadOnly Property Jours() As DataSet
        Get
            If Not m_joursTraduit Then
                CDatasetTranslator.getInstance.translate(m_liste_Jours.Tables(0), "LIBELLE")
                m_joursTraduit = True
            End If
            Return m_liste_Jours
        End Get
    End Property

    ''' <summary>
    ''' Returns a Copy of the table, with the translated VALEUR labels produced by translate.
    ''' </summary>
    Public ReadOnly Property RepairTypes() As TalvoVia.DTS_RepairTypes.TBL_CONST_REPAIRTYPEDataTable
        Get
            Return CType(m_liste_RepairType.TBL_CONST_REPAIRTYPE.Copy, TalvoVia.DTS_RepairTypes.TBL_CONST_REPAIRTYPEDataTable)
        End Get
    End Property

    Public ReadOnly Property TypesFactureRRQ() As TalvoVia.DTS_TypeFacture.TBL_CONST_TYPEFACTUREDataTable
        Get
            Return CType(m_liste_TypeFactureRRQ.TBL_CONST_TYPEFACTURE.Copy, TalvoVia.DTS_TypeFacture.TBL_CONST_TYPEFACTUREDataTable)
        End Get
    End Property

    Public ReadOnly Property TypesFactureRO() As TalvoVia.DTS_TypeFacture.TBL_CONST_TYPEFACTUREDataTable
        Get
            Return CType(m_liste_TypeFactureRO.TBL_CONST_TYPEFACTURE.Copy, TalvoVia.DTS_TypeFacture.TBL_CONST_TYPEFACTUREDataTable)
        End Get
    End Property

    <ComponentModel.Bindable(True)> _
    Public ReadOnly Property Conditions() As TalvoVia.Dataset_Simple.DataTable1DataTable
        Get
            Return CTools.convertToDatasetSimple_Datatable(m_cacheConditions.getData(True))
        End Get
    End Property

    <ComponentModel.Bindable(True)> _
    Public ReadOnly Property Uoms() As TalvoVia.Dataset_Simple.DataTable1DataTable
        Get
            Return CTools.convertToDatasetSimple_Datatable(m_cacheUom.getData(True))
        End Get
    End Property

    <ComponentModel.Bindable(True)> _
    Public ReadOnly Property Certifications() As TalvoVia.Dataset_Simple.DataTable1DataTable
        Get
            Return CTools.convertToDatasetSimple_Datatable(m_cacheCertification.getData(True))
        End Get
    End Property

    ''' <summary>
    ''' This property and the four below convert the list held in the field, not a copy from the
    ''' cache.
    ''' </summary>
    <ComponentModel.Bindable(True)> _
    Public ReadOnly Property Incoterms() As TalvoVia.Dataset_Simple.DataTable1DataTable
        Get
            Return CTools.convertToDatasetSimple_Datatable(m_liste_Incoterm)
        End Get
    End Property

    <ComponentModel.Bindable(True)> _
    Public ReadOnly Property DelaisPayements() As TalvoVia.Dataset_Simple.DataTable1DataTable
        Get
            Return CTools.convertToDatasetSimple_Datatable(m_Liste_DelaisPaiement)
        End Get
    End Property

    <ComponentModel.Bindable(True)> _
    Public ReadOnly Property ModePayements() As TalvoVia.Dataset_Simple.DataTable1DataTable
        Get
            Return CTools.convertToDatasetSimple_Datatable(m_Liste_ModePaiement)
        End Get
    End Property

    <ComponentModel.Bindable(True)> _
    Public ReadOnly Property PriorityLevels() As TalvoVia.Dataset_Simple.DataTable1DataTable
        Get
            Return CTools.convertToDatasetSimple_Datatable(m_liste_PriorityLevel)
        End Get
    End Property

    <ComponentModel.Bindable(True)> _
    Public ReadOnly Property Poids() As TalvoVia.Dataset_Simple.DataTable1DataTable
        Get
            Return CTools.convertToDatasetSimple_Datatable(m_liste_poids)
        End Get
    End Property

    <ComponentModel.Bindable(True)> _
    Public ReadOnly Property TVA() As TalvoVia.Dataset_Simple.DataTable1DataTable
        Get
            Return CTools.convertToDatasetSimple_Datatable(m_Liste_TVA)
        End Get
    End Property
    <ComponentModel.Bindable(True)> _
    Public ReadOnly Property AllGridDescriptor() As PeldeRex.CAllGridDescriptor
        Get
            Return PeldeRex.CAllGridDescriptor.getInstance(SPM.User.IDUser, webPersonnalData)
        End Get
    End Property
    ''' <summary>
    ''' Returns the manager obtained in New; getYearsForComboBox reads StartDate from it.
    ''' </summary>
    <ComponentModel.Bindable(True)> _
    Public ReadOnly Property Constantes() As CConstantesManager
        Get
            Return m_constantes
        End Get
    End Property


    ''' <summary>
    ''' Kinds of list getLibelleFromId can search; every member has its own case there.
    ''' </summary>
    Public Enum eTypeDonneeStandard
        TVA
        REPAIRTYPE
        CRITICITE
        COND
        INCOTERM
        DEVISE
        CERTIFICATION
        UOM
    End Enum

    ''' <summary>
    ''' Each case reads a property, builds a filter such as "id = 5" from the table's own column
    ''' name, and sorts the matches by label. It requires exactly one match, throwing for none and
    ''' for several. REPAIRTYPE returns the VALEUR column, and CRITICITE searches PriorityLevels.
    ''' Case Else is reached only by a value outside the enum.
    ''' </summary>
    Public Function getLibelleFromId(ByVal type As eTypeDonneeStandard, ByVal id As Integer) As String
        Select Case type
            Case eTypeDonneeStandard.UOM
                Dim idFIELD As String = Uoms.idColumn.ColumnName
                Dim LIBELLEFIELD As String = Uoms.libelleColumn.ColumnName
                ' Every access to Uoms runs the conversion again, so this case converts the cache
                ' data three times: once for each column name and once for Select.
                Dim rows As Dataset_Simple.DataTable1Row() = CType(Uoms.Select(idFIELD & " = " & id, LIBELLEFIELD), Dataset_Simple.DataTable1Row())
                If rows.Length > 1 Then Throw New Exception("CDonneesStandard.getLibelleFromId : plusieurs résultats trouvés")
                If rows.Length <= 0 Then Throw New Exception("CDonneesStandard.getLibelleFromId : aucuns résultats trouvés")
                Return rows(0).libelle
            Case eTypeDonneeStandard.TVA
                Dim idFIELD As String = TVA.idColumn.ColumnName
                Dim LIBELLEFIELD As String = TVA.libelleColumn.ColumnName
                Dim rows As Dataset_Simple.DataTable1Row() = CType(TVA.Select(idFIELD & " = " & id, LIBELLEFIELD), Dataset_Simple.DataTable1Row())
                If rows.Length > 1 Then Throw New Exception("CDonneesStandard.getLibelleFromId : plusieurs résultats trouvés")
                If rows.Length <= 0 Then Throw New Exception("CDonneesStandard.getLibelleFromId : aucuns résultats trouvés")
                Return rows(0).libelle
            Case eTypeDonneeStandard.REPAIRTYPE
                Dim idFIELD As String = RepairTypes.IDColumn.ColumnName
                Dim LIBELLEFIELD As String = RepairTypes.VALEURColumn.ColumnName
                ' The repair type table uses the IDColumn and VALEURColumn names, not id and
                ' libelle.
                Dim rows As TalvoVia.DTS_RepairTypes.TBL_CONST_REPAIRTYPERow() = CType(RepairTypes.Select(idFIELD & " = " & id, LIBELLEFIELD), TalvoVia.DTS_RepairTypes.TBL_CONST_REPAIRTYPERow())
                If rows.Length > 1 Then Throw New Exception("CDonneesStandard.getLibelleFromId : plusieurs résultats trouvés")
                If rows.Length <= 0 Then Throw New Exception("CDonneesStandard.getLibelleFromId : aucuns résultats trouvés")
                Return rows(0).VALEUR
            Case eTypeDonneeStandard.CRITICITE
                Dim idFIELD As String = PriorityLevels.idColumn.ColumnName
                Dim LIBELLEFIELD As String = PriorityLevels.libelleColumn.ColumnName
                Dim rows As Dataset_Simple.DataTable1Row() = CType(PriorityLevels.Select(idFIELD & " = " & id, LIBELLEFIELD), Dataset_Simple.DataTable1Row())
                If rows.Length > 1 Then Throw New Exception("CDonneesStandard.getLibelleFromId : plusieurs résultats trouvés")
                If rows.Length <= 0 Then Throw New Exception("CDonneesStandard.getLibelleFromId : aucuns résultats trouvés")
                Return rows(0).libelle
            Case eTypeDonneeStandard.COND
                Dim idFIELD As String = Conditions.idColumn.ColumnName
                Dim LIBELLEFIELD As String = Conditions.libelleColumn.ColumnName
                Dim rows As Dataset_Simple.DataTable1Row() = CType(Conditions.Select(idFIELD & " = " & id, LIBELLEFIELD), Dataset_Simple.DataTable1Row())
                If rows.Length > 1 Then Throw New Exception("CDonneesStandard.getLibelleFromId : plusieurs résultats trouvés")
                If rows.Length <= 0 Then Throw New Exception("CDonneesStandard.getLibelleFromId : aucuns résultats trouvés")
                Return rows(0).libelle

            Case eTypeDonneeStandard.CERTIFICATION
                Dim idFIELD As String = Certifications.idColumn.ColumnName
                Dim LIBELLEFIELD As String = Certifications.libelleColumn.ColumnName
                Dim rows As Dataset_Simple.DataTable1Row() = CType(Certifications.Select(idFIELD & " = " & id, LIBELLEFIELD), Dataset_Simple.DataTable1Row())
                If rows.Length > 1 Then Throw New Exception("CDonneesStandard.getLibelleFromId : plusieurs résultats trouvés")
                If rows.Length <= 0 Then Throw New Exception("CDonneesStandard.getLibelleFromId : aucuns résultats trouvés")
                Return rows(0).libelle
            Case eTypeDonneeStandard.INCOTERM
                Dim idFIELD As String = Incoterms.idColumn.ColumnName
                Dim LIBELLEFIELD As String = Incoterms.libelleColumn.ColumnName
                Dim rows As Dataset_Simple.DataTable1Row() = CType(Incoterms.Select(idFIELD & " = " & id, LIBELLEFIELD), Dataset_Simple.DataTable1Row())
                If rows.Length > 1 Then Throw New Exception("CDonneesStandard.getLibelleFromId : plusieurs résultats trouvés")
                If rows.Length <= 0 Then Throw New Exception("CDonneesStandard.getLibelleFromId : aucuns résultats trouvés")
                Return rows(0).libelle
            Case eTypeDonneeStandard.DEVISE
                Dim idFIELD As String = Devises.idColumn.ColumnName
                Dim LIBELLEFIELD As String = Devises.libelleColumn.ColumnName
                Dim rows As Dataset_Simple.DataTable1Row() = CType(Devises.Select(idFIELD & " = " & id, LIBELLEFIELD), Dataset_Simple.DataTable1Row())
                If rows.Length > 1 Then Throw New Exception("CDonneesStandard.getLibelleFromId : plusieurs résultats trouvés")
                If rows.Length <= 0 Then Throw New Exception("CDonneesStandard.getLibelleFromId : aucuns résultats trouvés")
                Return rows(0).libelle

            Case Else
                Throw New Exception("CDonneeStandard.getLibelleFromId : type '" & type.ToString & "' non géré.")

        End Select
    End Function

    ''' <summary>
    ''' Lists the years from Constantes.StartDate through the current year, newest first. A
    ''' StartDate two years back gives three entries, and a StartDate after the current year gives
    ''' an empty array.
    ''' </summary>
    Public Function getYearsForComboBox() As Object()
        Dim array As ArrayList = New ArrayList
        For i As Integer = Constantes.StartDate To DateTime.Now.Year
            array.Add(i)
        Next
        array.Reverse()

        Return array.ToArray
    End Function

    ''' <summary>
    ''' Set in New and used only by performStep.
    ''' </summary>
    Private m_progressbar As System.Windows.Forms.ProgressBar


End Class
