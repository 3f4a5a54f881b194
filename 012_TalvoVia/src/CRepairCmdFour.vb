' Manages a repair order sent to a repair shop. The order has one header row (CMD), one line row
' (Line/Ligne), optional scrap rows and a list of stock line ids (m_idsLgne). The order can be
' built from a client exchange or from a repair request: header and line fields are copied, the
' matching stock lines are collected, and their count becomes QTYTOREPAIR. Saving goes through the
' base class hooks. saveCommande adjusts the status, saveLignes pushes prices back to the client
' repair line, the insert and update hooks rebuild stock reservations from m_idsLgne, and
' updateLinkedDoc moves the linked client document's status. save then stores the scrap rows.
' closeDocument ends the order unless a linked client order blocks it.
Imports System.Data.SqlClient
Imports PeldeRex

<Serializable()>
Public Class CRepairCmdFour
    Inherits CRepair(Of DTS_rep_cmdfour, DTS_rep_lgncmdfour, DTS_rep_cmdfour.TBL_REP_CMDFOURRow, DTS_rep_lgncmdfour.TBL_REP_LGNCMDFOURRow, DTS_rep_ListeRepairOrder, DTS_rep_rfdn_cmdclient_plus_four)

    ''' <summary>
    ''' Scrap rows for the line. Stays Nothing when none exist, so change detection, acceptChanges
    ''' and saveScrap all skip scrap.
    ''' </summary>
    Private m_scrap As DTS_Scrap
    ''' <summary>
    ''' Stock line ids tied to this order's line. Holds Nothing when loadLine finds none. updateResa
    ''' writes one reservation per id.
    ''' </summary>
    Private m_idsLgne As ArrayList
    ''' <summary>
    ''' Set only by updateRepairTypeInLinkedDoc and read in updateLinkedDoc. Nothing in this class
    ''' resets it, so once set it applies to every later save of this object.
    ''' </summary>
    Private m_updateRepairTypeInLinkedDoc As Boolean = False

    ''' <summary>
    ''' A appeler pour que l'attibut REPAIRTYPE (DTSscriptDB.BD_RepairFourCDE.LGNREPAIRORDER.REPAIRTYPE) soit copié dans la ligne du document lié (commande client if exist)
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub updateRepairTypeInLinkedDoc()
        ' Has no effect by itself; the repair type is copied during the next updateLinkedDoc.
        m_updateRepairTypeInLinkedDoc = True
    End Sub

    ''' <summary>
    ''' A new adapter is built on each call and filters the list grid with the vendor id as its
    ''' criterion. Only TBL_REP_CMDFOUR of the returned set is filled.
    ''' </summary>
    Public Function getListeFromIDVendor(IDVendor As Integer) As DTS_rep_ListeRepairOrder
        Dim adapt As CDataSetAdapter = New CDataSetAdapter(2147, m_dbAccess, CAllGridDescriptor.getInstance, CDataSetAdapter.ETypeFiltrage.CRITERE)
        Dim dts As DTS_rep_ListeRepairOrder = New DTS_rep_ListeRepairOrder
        adapt.load(dts.TBL_REP_CMDFOUR, IDVendor)
        Return dts
    End Function

    Public Sub New()
        ' Both constructors pass the same document type, grid ids and 90 to the base, and the
        ' second also passes an existing document id, so a change to one must be made in the
        ' other.
        MyBase.New(ETypeDocument.RepairOrder, New CSpiderGridIDs(2021, 2018, 2019, 2020, 2032, 2033, 2023, 2027, 2036, 2038, 2066), 90)
    End Sub

    Public Sub New(ByVal idDocument As Integer)
        MyBase.New(ETypeDocument.RepairOrder, New CSpiderGridIDs(2021, 2018, 2019, 2020, 2032, 2033, 2023, 2027, 2036, 2038, 2066), 90, idDocument)
    End Sub

    Protected Overrides Function getCmdRefFieldName() As String
        ' Tells the base class which header column holds the repair shop's reference for the
        ' order.
        Return "REFREPAIRSHOP"
    End Function

    Protected Overrides Function getNumdocInfos() As CNumdocInfos
        ' -1 is returned as the format when the header has no IDFORMAT.
        Dim idFormat As Integer = -1
        If Not CMD.IsIDFORMATNull Then
            idFormat = CMD.IDFORMAT
        End If
        Return New CNumdocInfos With {.idFormat = idFormat, .numdoc = CMD.NUMDOC}
    End Function

    Protected Overrides Sub getNewNumdoc(ByVal idUser As Integer, ByVal idsite As Integer)
        Dim DocTypeManager As CDocType = New CDocType()
        Dim dsFormats As DataSet

        ' The base must be open for the format lookup and the number request. The Finally block
        ' closes it even when either call throws.
        m_dbAccess.openBase()
        Try
            DocTypeManager.setDBAccess(m_dbAccess)
            dsFormats = DocTypeManager.getFormatSubTypeDoc("ORD", "BD_RepairRO", idsite)
            ' Takes the first format row for the site; with no configured row, Rows(0) throws and
            ' the header is left unchanged.
            CMD.IDFORMAT = dsFormats.Tables(0).Rows(0)("IDFORMAT")
            ' The number comes from the format just stored, so IDFORMAT and NUMDOC always come
            ' from the same format.
            CMD.NUMDOC = DocTypeManager.getNextDocNumber(CMD.IDFORMAT, False)
        Finally
            m_dbAccess.closeBase()
        End Try
    End Sub

    Protected Overrides Property IDCMD() As Integer
        Get
            Return CMD.ID
        End Get
        Set(ByVal value As Integer)
            CMD.ID = value
        End Set
    End Property

    Protected Overrides Property IDLigne() As Integer
        Get
            Return Line.ID
        End Get
        Set(ByVal value As Integer)
            Line.ID = value
        End Set
    End Property

    Protected Overrides Function isIDCmdNull() As Boolean
        Return CMD.IsIDNull
    End Function

    Protected Overrides Function isIDLigneNull() As Boolean
        Return Line.IsIDNull
    End Function

    Protected Overrides ReadOnly Property IDTiers() As Integer
        Get
            Return CMD.IDTIERS_REPAIRSHOP
        End Get
    End Property

    ''' <summary>
    ''' Extends the base load by re-reading the stock line ids of the loaded line from the view.
    ''' m_idsLgne is reset to Nothing first, so an empty result leaves Nothing rather than an empty
    ''' list. When no line exists, the previous ids are kept.
    ''' </summary>
    Friend Overrides Sub loadLine()

        Dim rowlgne As DataRow

        MyBase.loadLine()

        If Not Ligne Is Nothing Then

            Dim dslgne As DataSet = m_dbAccess.executeRequeteSelect("select idlgne from VREP_REPAIRORDERINFOS_STOCK_PLUSENVOIS where idrep_lgncmdfour = " & DirectCast(Ligne.TBL_REP_LGNCMDFOUR.Rows(0), DTS_rep_lgncmdfour.TBL_REP_LGNCMDFOURRow).ID, -1)

            m_idsLgne = Nothing
            For Each rowlgne In dslgne.Tables(0).Rows()
                If m_idsLgne Is Nothing Then
                    m_idsLgne = New ArrayList
                End If
                m_idsLgne.Add(rowlgne(0))
            Next
        End If
    End Sub

    Friend Overrides Sub load()
        MyBase.load()
        ' loadScrap needs the line loaded by MyBase.load, so it must run after it.
        loadScrap()
    End Sub

    Protected Overrides Function getNewCertifManager() As CCertif_Saveable
        Return New CCertif_rep_lgncmdfour(m_dbAccess)
    End Function

    Public Property Scrap() As DTS_Scrap
        Get
            Return m_scrap
        End Get
        Set(ByVal value As DTS_Scrap)
            m_scrap = value
        End Set
    End Property

    Public Property IdsLgne() As ArrayList
        Get
            Return m_idsLgne
        End Get
        Set(ByVal value As ArrayList)
            m_idsLgne = value
        End Set
    End Property

    Public ReadOnly Property ModeLibre() As Boolean
        Get
            ' True only when the order is linked neither to a client repair order nor to a client
            ' exchange.
            Return CMD.IsIDREP_CMDCLIENTNull And CMD.IsIDEXC_CMDCLIENTNull
        End Get
    End Property
    ''' <summary>
    ''' Création d'unc commande four pour un echange standard a partir d'echange client
    ''' </summary>
    ''' <param name="idExc"></param>
    ''' <remarks></remarks>
    Friend Function createROFromExc(ByVal idExc As Integer) As CRepairCmdFour

        ' Loads the exchange with this object's database access. getNewNumdoc receives user 0,
        ' which it does not use, and the exchange outlet as site.
        Dim excClient As CExcClient = New CExcClient(idExc)
        excClient.setDBAccess(m_dbAccess)
        excClient.load()

        getNewNumdoc(0, excClient.CMD.IDOUTLET)

        With CMD
            .IDCRITICITE = excClient.CMD.IDCRITICITE
            .IDDEVISE = excClient.CMD.IDCURRENCY
            .IDSITE = excClient.CMD.IDOUTLET
            .IDEXC_CMDCLIENT = excClient.CMD.ID
        End With

        ' Replaces any current line with a fresh set holding a single row, so Rows(0) below is
        ' that new row.
        Ligne = New DTS_rep_lgncmdfour
        Ligne.TBL_REP_LGNCMDFOUR.AddTBL_REP_LGNCMDFOURRow(Ligne.TBL_REP_LGNCMDFOUR.NewRow)
        Dim lgne As DTS_rep_lgncmdfour.TBL_REP_LGNCMDFOURRow = Ligne.TBL_REP_LGNCMDFOUR.Rows(0)
        ' Only the first exchange line is used; the repair shop is that line's supplier.
        Dim exclgne As DTS_Exc_LgnCmdClient.TBL_EXC_LGNCMDCLIENTRow = excClient.Ligne.TBL_EXC_LGNCMDCLIENT.Rows(0)

        CMD.IDTIERS_REPAIRSHOP = exclgne.IDTIERS_FOUR

        ' Reads the reference, part number and description from the first selected stock line of
        ' the exchange line. If no row is selected, Rows(0) throws.
        Dim sql As String = "select lgne.idrece, lgne.idref, ref.pn, description.libelle as description from lgne left join ref on ref.idref = lgne.idref left join description on description.iddescription = ref.iddescription where idexc_lgncmdclient = " & exclgne.ID & " and selection = 1"
        Dim ds As DataSet = m_dbAccess.executeRequeteSelect(sql)

        With ds.Tables(0).Rows(0)
            lgne.IDREF = .Item("idref")
            lgne.DESCRIPTION = .Item("description")
            lgne.pn = .Item("pn")
        End With

        With lgne
            If Not exclgne.IsIDDEVISEANull Then .IDDEVISE = exclgne.IDDEVISEA
            .IDINCOTERM = exclgne.IDINCOTERM
            ' The exchange line's description replaces the one just read from stock.
            .DESCRIPTION = exclgne.DESCRIPTION
            If Not exclgne.IsPRIXUNITANull Then .PRIXUNIT = exclgne.PRIXUNITA
            ' The exchange line's selling unit price becomes the labor price; spares are set to
            ' zero and the reception depot to 0.
            If Not exclgne.IsPRIXUNITVNull Then .PRIXLABOR = exclgne.PRIXUNITV
            .PRIXSPARES = 0
            .IDDEPOTRECE = 0
            .IDREPAIRTYPE = exclgne.IDREPAIRTYPE
            .IDCOND = exclgne.IDCOND
        End With


        ' Collects every selected stock line of the exchange line. For example, three selected
        ' rows give three ids and QTYTOREPAIR = 3.
        sql = "select idlgne from lgne where selection = 1 and idexc_lgncmdclient = " & exclgne.ID
        ds = m_dbAccess.executeRequeteSelect(sql)

        Me.IdsLgne = New ArrayList
        Dim i As Integer
        For i = 0 To ds.Tables(0).Rows.Count - 1
            Me.IdsLgne.Add(ds.Tables(0).Rows(i).Item("idlgne"))
        Next

        'mise a jour quantite réparée
        lgne.QTYTOREPAIR = New Decimal(ds.Tables(0).Rows.Count())

    End Function

    ''' <summary>
    ''' Builds the order from a repair request in the same way. The request's repair station becomes
    ''' the repair shop, the line keeps IDREP_LGNCMDCLIENT, and DSToCustomer is copied to the
    ''' header.
    ''' </summary>
    Friend Function createROFromRepReq(ByVal idReq As Integer) As CRepairCmdFour

        Dim reqManager As CRepairReq = New CRepairReq(idReq)
        reqManager.setDBAccess(m_dbAccess)
        reqManager.load()

        getNewNumdoc(0, reqManager.CMD.IDSITE)

        With CMD
            .IDCRITICITE = reqManager.CMD.IDCRITICITE
            .IDDEVISE = reqManager.CMD.IDDEVISE
            .IDSITE = reqManager.CMD.IDSITE
            .IDREP_CMDCLIENT = reqManager.CMD.ID
            .DSToCustomer = reqManager.CMD.DSToCustomer
        End With

        Ligne = New DTS_rep_lgncmdfour
        Ligne.TBL_REP_LGNCMDFOUR.AddTBL_REP_LGNCMDFOURRow(Ligne.TBL_REP_LGNCMDFOUR.NewRow)
        Dim lgne As DTS_rep_lgncmdfour.TBL_REP_LGNCMDFOURRow = Ligne.TBL_REP_LGNCMDFOUR.Rows(0)
        Dim reqlgne As DTS_rep_lgncmdclient.TBL_REP_LGNCMDCLIENTRow = reqManager.Ligne.TBL_REP_LGNCMDCLIENT.Rows(0)

        CMD.IDTIERS_REPAIRSHOP = reqlgne.IDREPAIRSTATION

        With lgne
            If Not reqlgne.IsIDDEVISEANull Then .IDDEVISE = reqlgne.IDDEVISEA
            .IDINCOTERM = reqlgne.IDINCOTERM
            .IDREF = reqlgne.IDREF
            .IDREP_LGNCMDCLIENT = reqlgne.ID
            .pn = reqlgne.PN
            ' Description, prices and removal reason are copied only when set on the request line,
            ' so unset fields stay null on the new line.
            If Not reqlgne.IsDESCRIPTIONNull Then .DESCRIPTION = reqlgne.DESCRIPTION
            If Not reqlgne.IsPRIXUNITANull Then .PRIXUNIT = reqlgne.PRIXUNITA
            If Not reqlgne.IsPRIXLABORNull Then .PRIXLABOR = reqlgne.PRIXLABOR
            If Not reqlgne.IsPRIXSPARESNull Then .PRIXSPARES = reqlgne.PRIXSPARES
            If Not reqlgne.IsREASONFORREMOVALNull Then .REASONFORREMOVAL = reqlgne.REASONFORREMOVAL
            .IDDEPOTRECE = 0
            .IDREPAIRTYPE = reqlgne.IDREPAIRTYPE
            .IDCOND = reqlgne.IDCOND
        End With

        'Certificats d'origine de la requete
        If Not reqManager.Certif Is Nothing Then
            ' The request's certificate is copied and marked as coming from another table before
            ' it is attached to this order.
            Dim certifCopy As CCert = reqManager.Certif.Copy
            certifCopy.isFromOtherTable = True
            Certif = certifCopy
        End If

        ' Unlike the exchange path, there is no selection filter: every stock line tied to the
        ' request line is collected and counted.
        Dim sql As String = "select idlgne from lgne where idrep_lgncmdclient = " & reqlgne.ID
        Dim ds As DataSet = m_dbAccess.executeRequeteSelect(sql)

        Me.IdsLgne = New ArrayList
        Dim i As Integer
        For i = 0 To ds.Tables(0).Rows.Count - 1
            Me.IdsLgne.Add(ds.Tables(0).Rows(i).Item("idlgne"))
        Next

        'mise a jour quantite réparée
        lgne.QTYTOREPAIR = New Decimal(ds.Tables(0).Rows.Count())

    End Function

    Friend Function getinfosDivers() As DataSet
        ' Returns one row for the document with site, criticity, a "code - name" label for the
        ' repair shop, the fixed value 10 as idtransitaire, and TearDownReport.
        Dim request As String = "select rep_cmdfour.idsite, rep_cmdfour.idcriticite, tiers.code + ' - ' + tiers.nom as TIERS, 10 as idtransitaire, TearDownReport from rep_cmdfour left join tiers on tiers.idtiers = rep_cmdfour.idtiers_repairshop where rep_cmdfour.id = " & Me.IDDocument
        Return m_dbAccess.executeRequeteSelect(request)
    End Function

    Private Sub loadScrap()
        If Me.Ligne Is Nothing Then
            Exit Sub
        End If
        Dim scrapdtadapt As CDataSetAdapter
        scrapdtadapt = New CDataSetAdapter(2030, m_dbAccess, CAllGridDescriptor.getInstance, CDataSetAdapter.ETypeFiltrage.CRITERE)
        m_scrap = New DTS_Scrap
        ' Scrap rows are filtered by the current line id.
        scrapdtadapt.load(Me.Scrap.TBL_SCRAP, Me.Line.ID)
        If m_scrap.TBL_SCRAP.Rows.Count = 0 Then
            ' An empty result is turned back into Nothing.
            m_scrap = Nothing
        End If
    End Sub

    Friend Overrides Sub on_afterInsert(ByVal r As System.Data.DataRow)
        updateResa(r)
    End Sub

    Friend Overrides Sub on_afterUpdate(ByVal r As System.Data.DataRow)
        updateResa(r)
    End Sub

    Friend Overrides Sub on_beforeDelete(ByVal r As System.Data.DataRow)
        ' Reservations for the line are removed before the line row itself is deleted.
        Dim sql As String = "delete from resestock where idrep_lgncmdfour = " & (CType(r, DTS_rep_lgncmdfour.TBL_REP_LGNCMDFOURRow).ID)
        m_dbAccess.executeRequeteAction(sql)
    End Sub

    Private Sub updateResa(ByVal r As DTS_rep_lgncmdfour.TBL_REP_LGNCMDFOURRow)
        ' From status 95 upward, reservations are left as they are.
        If CMD.IDSTATUT >= 95 Then
            Return
        End If
        ' Existing reservations are always removed first. A line whose m_idsLgne is Nothing
        ' therefore ends with no reservation at all.
        Dim sql As String = "delete from resestock where idrep_lgncmdfour = " & r.ID & ""
        m_dbAccess.executeRequeteAction(sql)

        If m_idsLgne Is Nothing Then
            Exit Sub
        End If
        Dim idLgne As Integer
        For Each idLgne In m_idsLgne
            ' One reservation per stock line, each with quantity 1 and rank 1, with no client
            ' line. For example, two ids give two rows for r.ID.
            sql = "insert into resestock (idlgncmdclient, idlgne, qteuombase, rang, idrep_lgncmdfour) values (null, " & idLgne & ",1, 1, " & r.ID & ")"
            m_dbAccess.executeRequeteAction(sql)
        Next
    End Sub

    Protected Overrides Function isAnotherObjectModified() As Boolean
        If Not Scrap Is Nothing Then
            ' Lets the base class treat pending scrap changes as a modification of the document.
            Return Not (Scrap.GetChanges Is Nothing)
        Else
            Return False
        End If
    End Function

    Public Overrides Sub acceptChanges()
        MyBase.acceptChanges()
        If Not Scrap Is Nothing Then
            Scrap.AcceptChanges()
        End If
    End Sub
    Protected Overrides Sub updateLinkedDoc()
        ' A link counts only when IDREP_CMDCLIENT is set and positive. Otherwise the exchange link
        ' is checked instead.
        Dim linkedCmd As Integer = If(Not CMD.IsIDREP_CMDCLIENTNull AndAlso CMD.IDREP_CMDCLIENT > 0, 1, 0)
        Dim request As String
        Dim status As Integer
        If linkedCmd Then
            request = "select idstatut from rep_cmdclient where id = " & CMD.IDREP_CMDCLIENT
            status = CType(m_dbAccess.executeRequeteSelectUnique(request), Integer)
            ' Both checks use the status read once, so a client order at 72 moves only to 73 in
            ' this call. It reaches 74 on a later save if this order's status is above 95.
            If status = 72 Then
                request = "update rep_cmdclient set idstatut = " & 73 & " where id = " & CMD.IDREP_CMDCLIENT
                m_dbAccess.executeRequeteAction(request)
            End If

            If status = 73 Then
                If CMD.IDSTATUT > 95 Then
                    request = "update rep_cmdclient set idstatut = " & 74 & " where id = " & CMD.IDREP_CMDCLIENT
                    m_dbAccess.executeRequeteAction(request)
                End If
            End If
            'Affectation du DSToCustomer à la commande du client

            If Not CMD.IsIDREP_CMDCLIENTNull Then
                'Mise à Jour
                request = "update rep_cmdclient set DSToCustomer = " & Convert.ToSingle(CMD.DSToCustomer) & " where id = " & CMD.IDREP_CMDCLIENT
                ' DSToCustomer is pushed to the client order on every save while the link exists.
                m_dbAccess.executeRequeteAction(request)
            End If
        Else
            ' Only exchange types 1 and 3 are handled. Below status 100 the exchange gets 118, and
            ' from 100 it gets 119. Any other type throws before any update.
            Dim exchangeLinked As Integer = If(Not CMD.IsIDEXC_CMDCLIENTNull AndAlso CMD.IDEXC_CMDCLIENT > 0, 1, 0)
            Dim idTypeExc As Integer
            Dim idStatusExc As Integer
            If exchangeLinked Then
                idTypeExc = CType(m_dbAccess.executeRequeteSelectUnique("select idexctype from exc_cmdclient where id = " & CMD.IDEXC_CMDCLIENT), Integer)

                'en 100, on ferme l'échange client
                If CMD.IDSTATUT < 100 Then
                    If idTypeExc = 1 Or idTypeExc = 3 Then
                        idStatusExc = 118
                    Else
                        Throw New Exception("CRepairCmdFour.updateLinkedDoc : type d'echange '" & idTypeExc & "' non géré.")
                    End If
                Else 'statut>=100
                    If idTypeExc = 1 Or idTypeExc = 3 Then
                        idStatusExc = 119
                    Else
                        Throw New Exception("CRepairCmdFour.updateLinkedDoc : type d'echange '" & idTypeExc & "' non géré.")
                    End If
                End If
                m_dbAccess.executeRequeteAction("update exc_cmdclient set idstatut = " & idStatusExc & " where id = " & CMD.IDEXC_CMDCLIENT)
            End If
        End If

        If m_updateRepairTypeInLinkedDoc Then
            ' Runs after either link branch and targets the client repair line by
            ' IDREP_LGNCMDCLIENT.
            Dim requete As String = "update rep_lgncmdclient set idrepairtype = " & Line.IDREPAIRTYPE & " where id = " & Line.IDREP_LGNCMDCLIENT
            m_dbAccess.executeRequeteAction(requete)
        End If
    End Sub

    Friend Overrides Function saveCommande(ByVal iduser As Integer) As ArrayList
        Dim status As Integer = 0
        If Not CMD.IsIDNull() Then
            ' The stored status wins when higher, so this save never lowers it. For example, 93 in
            ' memory and 96 in the database gives 96.
            status = m_dbAccess.executeRequeteSelectUnique("select idstatut from rep_cmdfour where id = " & CMD.ID)
            If status > CMD.IDSTATUT Then
                CMD.IDSTATUT = status
            End If
        End If
        If CMD.IDSTATUT = 92 Then
            CMD.IDSTATUT = 93
        End If
        ' Statuses 97 to 99 are also recorded as the client's choice.
        If CMD.IDSTATUT >= 97 And CMD.IDSTATUT <= 99 Then
            CMD.IDCHOIXCLIENT = CMD.IDSTATUT
        End If
        If IDDocument = 0 Then
            ' For a new document the header row is forced into the Added state, so the base
            ' inserts it whatever its previous row state.
            CMD.AcceptChanges()
            CMD.SetAdded()
        End If
        Return MyBase.saveCommande(iduser)
    End Function

    Friend Overrides Function save(ByVal idUser As Integer) As CSaveReturn
        Dim saveReturn As CSaveReturn = MyBase.save(idUser)
        ' Scrap is saved after the base save, and the ids of the saved scrap rows are returned in
        ' idScrap.
        saveReturn.idScrap = saveScrap(idUser)
        Return saveReturn
    End Function

    Private Function saveScrap(ByVal iduser As Integer) As ArrayList
        If m_scrap Is Nothing Then
            Return Nothing
        End If

        ' The scrap rows are saved against the line id read back from the database by parent
        ' document.
        Dim idLigneRFDN As Integer = m_dbAccess.executeRequeteSelectUnique("select id from rep_lgncmdfour where iddocparent = " & IDDocument)
        Dim scrapdtadapt As CDataSetAdapter
        scrapdtadapt = New CDataSetAdapter(2030, m_dbAccess, CAllGridDescriptor.getInstance, CDataSetAdapter.ETypeFiltrage.CRITERE)

        ' The True passed to save is the option the source comment names "refacturer".
        Dim idsRetour As ArrayList = scrapdtadapt.save(iduser, Me.Scrap.TBL_SCRAP, idLigneRFDN, True) 'refacturer

        'update statut
        If CMD.IDSTATUT = 99 Then
            ' Only the database row moves from 99 to 100; CMD in memory keeps 99.
            m_dbAccess.executeRequeteAction("update rep_cmdfour set idstatut = " & 100 & " where id = " & CMD.ID)
        End If
        If CMD.IsIDREP_CMDCLIENTNull Then
            Return idsRetour
        Else
            ' Reloads the line (and the stock ids) before testing whether it belongs to a client
            ' exchange line.
            loadLine()
            If Line.IsIDEXC_LGNCMDCLIENTNull Then
                Dim statutReq As Integer = CInt(m_dbAccess.executeRequeteSelectUnique("select idstatut from rep_cmdclient where id = " & CMD.IDREP_CMDCLIENT))
                ' When the client repair order is at 78 and the line has no exchange line, it
                ' moves to 81. Every branch returns the same scrap ids.
                If statutReq = 78 Then
                    m_dbAccess.executeRequeteAction("update rep_cmdclient set idstatut = " & 81 & " where id = " & CMD.IDREP_CMDCLIENT)
                End If
                Return idsRetour
            Else
                Return idsRetour
            End If
        End If
    End Function

    Friend Overrides Function saveLignes(ByVal iduser As Integer) As ArrayList

        If Ligne Is Nothing Then
            Return Nothing
        End If

        If Not Line.IsIDREP_LGNCMDCLIENTNull Then
            ' Prices are pushed to the client repair line only when the unit price and the
            ' currency are both set. Invariant culture keeps a dot as the decimal separator in the
            ' SQL, and the same currency is written as both iddevisea and iddevisev.
            If Not Line.IsPRIXUNITNull And Not Line.IsIDDEVISENull Then
                Dim requete As String = "update rep_lgncmdclient set prixlabor = " & Line.PRIXLABOR.ToString(System.Globalization.CultureInfo.InvariantCulture) & ", prixspares = " & Line.PRIXSPARES.ToString(System.Globalization.CultureInfo.InvariantCulture) & ", iddevisea = " & Line.IDDEVISE & ", iddevisev = " & Line.IDDEVISE & " where id = " & Line.IDREP_LGNCMDCLIENT
                m_dbAccess.executeRequeteAction(requete)
            End If
        End If


        Return MyBase.saveLignes(iduser)

    End Function

    Friend Overrides Function closeDocument() As String

        ' Finds the client repair order linked to this document, if any.
        Dim request As String = "select rep_cmdclient.numdoc, rep_cmdclient.idstatut from rep_cmdclient left join rep_cmdfour on rep_cmdclient.id = rep_cmdfour.idrep_cmdclient where rep_cmdfour.id = " & Me.IDDocument
        Dim ds As DataSet = m_dbAccess.executeRequeteSelect(request)
        Dim linkedRC As Boolean = False
        If ds.Tables(0).Rows.Count > 0 Then
            ' A linked client order blocks closing unless its status is 82.
            linkedRC = ds.Tables(0).Rows(0).Item("idstatut") <> 82
        End If
        If Not linkedRC Then

            ' Without a blocking client order, reservations of all lines of the document are
            ' removed and the status is set to 101. Nothing is returned as the success signal.
            request = "delete from resestock where idrep_lgncmdfour in (select id from rep_lgncmdfour where iddocparent = " & IDDocument & ")"
            m_dbAccess.executeRequeteAction(request)

            request = "update rep_cmdfour set idstatut = " & 101 & " where id = " & IDDocument
            m_dbAccess.executeRequeteAction(request)

            Return Nothing
        Else
            ' Returns the blocking client order's document number and changes nothing. For
            ' example, a linked order at status 80 returns its numdoc.
            Return ds.Tables(0).Rows(0).Item("numdoc")
        End If

    End Function

End Class
