' Creates, loads and saves packing lists for shipments (exp rows), keeping the header, the lines
' and the delivery address in three typed datasets. creerPackingList inserts a header filled from
' the customer's defaults, links the shipment to it and copies the shipment's address. loadFromID
' reads the header, address and lines back, and numbers the lines in order. Every database call
' goes through the object passed to setDBAccess, so that must be set first. save writes the header
' and line weights, then acceptChanges clears the change state that IsModified and getChanges
' read.
Imports System.collections.generic
Imports System.Data

<Serializable()> _
Public Class CPackingList
    ''' <summary>
    ''' Header dataset. PackingList reads row 0, so this must hold at least one header row; the
    ''' constructor adds one and loadFromID replaces it.
    ''' </summary>
    Private m_dts As dts_packingList
    Private m_dtsLgn As dts_lgnPackingList
    Private m_dtsAddressDelivery As DTS_CoordLivraison
    ''' <summary>
    ''' Id of the loaded packing list; stays 0 until loadFromID sets it, keys loadLines and save,
    ''' and is copied by getChanges.
    ''' </summary>
    Private m_id As Integer
    Private m_dba As AMS_DBTools.CDBAccess

    Public ReadOnly Property PackingList() As dts_packingList.TBL_PACKINGLISTRow
        Get
            ' Throws when the header table is empty, for example after loading an id with no
            ' record.
            Return CType(m_dts.TBL_PACKINGLIST.Rows(0), dts_packingList.TBL_PACKINGLISTRow)
        End Get
    End Property

    Public ReadOnly Property PackingListDTS() As dts_packingList
        Get
            Return Me.m_dts
        End Get
    End Property

    Public ReadOnly Property Lines() As dts_lgnPackingList
        Get
            Return Me.m_dtsLgn
        End Get
    End Property

    Public Property AddressDelivery() As DTS_CoordLivraison
        Get
            Return Me.m_dtsAddressDelivery
        End Get
        Set(ByVal value As DTS_CoordLivraison)
            Me.m_dtsAddressDelivery = value
        End Set
    End Property

    ''' <summary>
    ''' Starts with empty line data, no address, and one header row dated now.
    ''' </summary>
    Public Sub New()
        Me.m_dts = New dts_packingList
        Me.m_dtsLgn = New dts_lgnPackingList

        Dim dr As dts_packingList.TBL_PACKINGLISTRow = m_dts.TBL_PACKINGLIST.NewTBL_PACKINGLISTRow
        dr.DATEPACKING = Now
        m_dts.TBL_PACKINGLIST.AddTBL_PACKINGLISTRow(dr)
        ' Marks the default row as unchanged, so a fresh object reports IsModified as False.
        m_dts.AcceptChanges()
    End Sub

    Friend Sub setDBAccess(ByVal dba As AMS_DBTools.CDBAccess)
        Me.m_dba = dba
    End Sub

    ''' <summary>
    ''' Returns -1 without writing anything when the delivery note has no client (lookup default -1
    ''' or a 0 id); otherwise returns the new packing list id.
    ''' </summary>
    Public Function creerPackingList(ByVal idDN As Integer, ByVal idUser As Integer) As Integer
        Dim sqlQuery As String = ""
        Dim idClient As Integer = 0
        Dim idPkg As Integer
        sqlQuery = "select idclient from vlist_delivery where idexp = " & idDN

        idClient = m_dba.executeRequeteSelectUnique(sqlQuery, -1)
        If idClient <= 0 Then
            Return -1
        End If

        Dim idSite As Integer = 0
        sqlQuery = "select idsite from exp where idexp = " & idDN
        idSite = m_dba.executeRequeteSelectUnique(sqlQuery, -1)

        Dim dt As New CDocType
        dt.setDBAccess(m_dba)
        ' The document type is the first cell of the first row of the subtype lookup for the
        ' note's site, and the new number is drawn from it; an empty result throws.
        Dim idtypedocPkg As Integer = CInt(dt.getFormatSubTypeDoc("ORD", "BD_PackingList", idsite).Tables(0).Rows(0).Item(0))
        Dim newNumDoc As String = dt.getNextDocNumber(idtypedocPkg, False)


        sqlQuery = "select * from customer_packinglist where idtiers = " & idClient
        Dim dsPkg As DataSet

        dsPkg = m_dba.executeRequeteSelect(sqlQuery, -1)
        Dim iduom As Integer = 0
        Dim desc As String = ""
        Dim contrat As String = ""
        ' Without a customer row the defaults stay: no unit, empty description and contract, and
        ' nomprint as the text "null", which the insert writes as a quoted string.
        Dim nomprint As String = "null"
        ' Only the first customer_packinglist row is used; database nulls become 0 or an empty
        ' string.
        If (dsPkg.Tables(0).Rows.Count > 0) Then
            Dim convert As New CConvert
            Dim dr As DataRow = dsPkg.Tables(0).Rows(0)
            iduom = convert.ConvertDBNull(dr("iduom"), 0)
            desc = convert.ConvertDBNull(dr("descr"), "")
            contrat = convert.ConvertDBNull(dr("contrat"), "")
            nomprint = convert.ConvertDBNull(dr("nomprint"), "")
        End If

        ' Single quotes are doubled in text values; the box count starts at 1 and both dates come
        ' from the server clock.
        sqlQuery = "insert into packinglist (iduser_createur, description, nomprint, idunitepoids, datepacking, numcontrat, numdoc, nbboite, [user], [date]) values (" & idUser & ", " & _
                "'" & Replace(desc, "'", "''") & "', " & _
                "'" & Replace(nomprint, "'", "''") & "'," & _
                "" & iduom & ", getdate(), '" & Replace(contrat, "'", "''") & "', '" & Replace(newNumDoc, "'", "''") & "', 1, " & idUser & ", getdate())"

        m_dba.executeRequeteAction(sqlQuery, -1)
        ' Reads the identity produced by the insert, so it must run directly after it on the same
        ' access object.
        sqlQuery = "select @@identity"
        idPkg = m_dba.executeRequeteSelectUnique(sqlQuery, -1)

        ' Links the note to the new list before its address is copied under that id.
        sqlQuery = "update exp set idpackinglist = " & idPkg & " where idexp = " & idDN
        m_dba.executeRequeteAction(sqlQuery, -1)
        saveAddress(idPkg, idDN, iduser)
        Return idPkg
    End Function

    Private Sub saveAddress(ByVal idpkg As Integer, ByVal idexp As Integer, ByVal iduser As Integer)
        ' Returns early when address rows already exist for this list, so repeated calls add no
        ' duplicates.
        If m_dba.executeRequeteSelectUnique("select count(id) from pkg_infosdelivery where iddocparent = " & idpkg, -1) > 0 Then Exit Sub
        Dim dtsAddress As DTS_CoordLivraison = getDeliveryAddressFromExp(idexp)
        Dim dra As DTS_CoordLivraison.TBL_InfoLivraisonRow

        ' Rows from getDeliveryAddressFromExp are unchanged after AcceptChanges; SetAdded makes
        ' the adapter insert them under the packing list id.
        For Each dra In dtsAddress.TBL_InfoLivraison.Rows
            dra.SetAdded()
        Next

        Dim adp As New PeldeRex.CDataSetAdapter(2156, m_dba, PeldeRex.CAllGridDescriptor.getInstance(), 0)
        adp.save(iduser, dtsAddress.TBL_InfoLivraison, idpkg, True)

        ' The copied address becomes the cached AddressDelivery.
        Me.m_dtsAddressDelivery = dtsAddress
    End Sub

    ''' <summary>
    ''' Picks one address source in a fixed order: idcmdclient, idrep_cmdclient, idrep_cmdfour,
    ''' idexc_cmdclient, idexc_cmdfour; isnull turns missing links into 0, and the first id above 0
    ''' wins. Example: idcmdclient 0 and idrep_cmdclient 7 loads through adapter 2031 with key 7.
    ''' With all zero the dataset stays empty.
    ''' </summary>
    Private Function getDeliveryAddressFromExp(ByVal idexp As Integer) As DTS_CoordLivraison
        Dim sqlQuery As String
        sqlQuery = "select isnull(idcmdclient,0) as idcmdclient, isnull(idrep_cmdclient,0) as idrep_cmdclient, " & _
                    "isnull(idexc_cmdclient,0) as idexc_cmdclient, isnull(idrep_cmdfour,0) as idrep_cmdfour, " & _
                    "isnull(idexc_cmdfour,0) as idexc_cmdfour " & _
                    "from exp where idexp = " & idexp

        Dim dsExp As DataSet = m_dba.executeRequeteSelect(sqlQuery, -1)
        Dim dtsAddress As New DTS_CoordLivraison
        ' Rows(0) throws when the shipment id does not exist.
        With dsExp.Tables(0).Rows(0)
            If .Item("idcmdclient") > 0 Then
                sqlQuery = "select LNOMSITE, LADRESSE1, LADRESSE2, LADRESSE3, LZC, LVILLE, LETAT, LIDPAYS, LTEL, LFAX, LMAIL from INFOSCMDCLIENT where idcmdclient = " & .Item("idcmdclient")
                Dim dsAddr As DataSet = m_dba.executeRequeteSelect(sqlQuery, -1)
                Dim dra As DTS_CoordLivraison.TBL_InfoLivraisonRow
                dra = dtsAddress.TBL_InfoLivraison.NewTBL_InfoLivraisonRow

                ' Copies the L-prefixed order columns into one new address row; an order without a
                ' row throws here.
                With dsAddr.Tables(0).Rows(0)
                    dra.Item("NOMSITE") = .Item("lnomsite")
                    dra.Item("ADRESSE1") = .Item("ladresse1")
                    dra.Item("ADRESSE2") = .Item("ladresse2")
                    dra.Item("ADRESSE3") = .Item("ladresse3")
                    dra.Item("ZC") = .Item("lzc")
                    dra.Item("VILLE") = .Item("lville")
                    dra.Item("ETAT") = .Item("letat")
                    dra.Item("IDPAYS") = .Item("lidpays")
                    dra.Item("TEL") = .Item("ltel")
                    dra.Item("FAX") = .Item("lfax")
                    dtsAddress.TBL_InfoLivraison.AddTBL_InfoLivraisonRow(dra)
                End With
            ElseIf .Item("idrep_cmdclient") > 0 Then
                Dim adpc As New PeldeRex.CDataSetAdapter(2031, m_dba, PeldeRex.CAllGridDescriptor.getInstance(), 0)
                adpc.load(dtsAddress.TBL_InfoLivraison, .Item("idrep_cmdclient"))
            ElseIf .Item("idrep_cmdfour") > 0 Then
                Dim adpf As New PeldeRex.CDataSetAdapter(2032, m_dba, PeldeRex.CAllGridDescriptor.getInstance(), 0)
                adpf.load(dtsAddress.TBL_InfoLivraison, .Item("idrep_cmdfour"))
            ElseIf .Item("idexc_cmdclient") > 0 Then
                Dim adpf As New PeldeRex.CDataSetAdapter(2046, m_dba, PeldeRex.CAllGridDescriptor.getInstance(), 0)
                adpf.load(dtsAddress.TBL_InfoLivraison, .Item("idexc_cmdclient"))
            ElseIf .Item("idexc_cmdfour") > 0 Then
                Dim adpf As New PeldeRex.CDataSetAdapter(2055, m_dba, PeldeRex.CAllGridDescriptor.getInstance(), 0)
                adpf.load(dtsAddress.TBL_InfoLivraison, .Item("idexc_cmdfour"))
            End If
        End With
        ' Leaves every row unchanged, which is why saveAddress has to mark them as added.
        dtsAddress.AcceptChanges()
        Return dtsAddress
    End Function

    ''' <summary>
    ''' Compares the site name of the shipment's address with the packing list's first address row.
    ''' When no address is cached it calls loadFromID, which also replaces the header and lines.
    ''' Either table being empty throws.
    ''' </summary>
    Private Function isAddressOK(ByVal idexp, ByVal idpkg) As Boolean
        If m_dtsAddressDelivery Is Nothing Then
            loadFromID(idpkg)
        End If

        Dim dtsaddr As DTS_CoordLivraison = getDeliveryAddressFromExp(idexp)
        If m_dtsAddressDelivery Is Nothing Then
            loadFromID(idpkg)
        End If

        Dim dtsaddr2 As DTS_CoordLivraison = Me.AddressDelivery

        Return dtsaddr.TBL_InfoLivraison.Rows(0).Item("nomsite") = dtsaddr2.TBL_InfoLivraison.Rows(0).Item("nomsite")
    End Function

    ''' <summary>
    ''' The link is written first, so a False result still leaves the shipment attached to the list.
    ''' </summary>
    Friend Function addExpToPacking(ByVal idexp As Integer, ByVal idpkg As Integer) As Boolean
        Dim sqlQuery As String = "update exp set idpackinglist = " & idpkg & " where idexp = " & idexp
        m_dba.executeRequeteAction(sqlQuery, -1)
        Return isAddressOK(idexp, idpkg)
    End Function

    ''' <summary>
    ''' Every id is linked. After the first mismatch ret stays False and the remaining ids are not
    ''' checked. Example: for ids 1, 2, 3 with 2 mismatching, 3 is linked unchecked and the result
    ''' is False.
    ''' </summary>
    Friend Function addExpToPacking(ByVal idexp As List(Of Integer), ByVal idpkg As Integer) As Boolean
        Dim ret As Boolean = True
        For Each id As Integer In idexp
            Dim sqlQuery As String = "update exp set idpackinglist = " & idpkg & " where idexp = " & id
            m_dba.executeRequeteAction(sqlQuery, -1)
            If ret Then
                ret = isAddressOK(id, idpkg)
            End If
        Next
        Return ret
    End Function

    ''' <summary>
    ''' isnull maps an unlinked shipment to 0, giving False.
    ''' </summary>
    Friend Function IsPkgExistForExp(ByVal idExp As Integer) As Boolean
        Dim sql As String = "select isnull(idpackinglist, 0) from exp where idexp = " & idExp
        Dim id As Integer = m_dba.executeRequeteSelectUnique(sql, -1)
        Return id > 0
    End Function

    ''' <summary>
    ''' An unlinked shipment leads to loadFromID(0).
    ''' </summary>
    Public Sub loadFromIDExp(ByVal idExp As Integer)
        Dim sql As String = "select isnull(idpackinglist,0) from exp where idexp = " & idExp
        Dim idpkg As Integer = m_dba.executeRequeteSelectUnique(sql, -1)
        loadFromID(idpkg)
    End Sub

    Friend Sub loadFromID(ByVal IDPkg As Integer)
        ' The stored procedure runs before any read, so the loaded header reflects its changes.
        Dim sql As String = "exec update_default_packinglist " & IDPkg
        m_dba.executeRequeteAction(sql, -1)

        Dim adpPkg As New PeldeRex.CDataSetAdapter(2155, m_dba, PeldeRex.CAllGridDescriptor.getInstance(), 0)
        Dim dtsPkg As New dts_packingList
        adpPkg.load(dtsPkg.TBL_PACKINGLIST, IDPkg, "")
        Me.m_dts = dtsPkg
        ' m_id must be set before loadLines, which uses it as the load key; setting ID also needs
        ' a loaded header row.
        Me.PackingList.ID = IDPkg
        Me.m_id = IDPkg

        adpPkg = New PeldeRex.CDataSetAdapter(2156, m_dba, PeldeRex.CAllGridDescriptor.getInstance(), 0)
        Dim dtsAdd As New DTS_CoordLivraison
        adpPkg.load(dtsAdd.TBL_InfoLivraison, IDPkg, "")
        ' Adapter 2156 is the same one saveAddress writes the address rows with.
        Me.m_dtsAddressDelivery = dtsAdd


        loadLines()
        acceptChanges()
    End Sub

    Private Sub loadLines()
        Dim adpPkg As New PeldeRex.CDataSetAdapter(2154, m_dba, PeldeRex.CAllGridDescriptor.getInstance(), 0)
        Dim dtsLgn As New dts_lgnPackingList
        Dim iRow As Integer
        Dim drc As dts_lgnPackingList.TBL_VLGNEXPCLIENT_PKGRow
        ' Lines come sorted by ITEM then REFCLIENT, and PkgItem numbers them in that order from 1;
        ' three lines get 1, 2, 3.
        adpPkg.load(dtsLgn.TBL_VLGNEXPCLIENT_PKG, Me.m_id, "order by ITEM, REFCLIENT")
        Me.m_dtsLgn = dtsLgn

        For iRow = 0 To Me.m_dtsLgn.TBL_VLGNEXPCLIENT_PKG.Rows.Count - 1
            drc = CType(Me.m_dtsLgn.TBL_VLGNEXPCLIENT_PKG.Rows(iRow), dts_lgnPackingList.TBL_VLGNEXPCLIENT_PKGRow)
            drc.PkgItem = iRow + 1
        Next
        ' Accepting here keeps the PkgItem numbering from counting as a pending change.
        acceptChanges()
    End Sub

    ''' <summary>
    ''' True when either the line or the header dataset has pending changes; missing datasets count
    ''' as unchanged.
    ''' </summary>
    Public ReadOnly Property IsModified() As Boolean
        Get
            If Not m_dtsLgn Is Nothing Then
                If Not Me.m_dtsLgn.GetChanges Is Nothing Then
                    Return True
                End If
            End If

            If Not m_dts Is Nothing Then
                If Not m_dts.GetChanges Is Nothing Then
                    Return True
                End If
            End If

            Return False
        End Get
    End Property

    ''' <summary>
    ''' The header goes through the same adapter that loads it, keyed by m_id. Every line row is
    ''' then written, changed or not, with its package number and weights, and nulls are kept as SQL
    ''' null.
    ''' </summary>
    Friend Sub save(ByVal idUser As Integer)
        If Not m_dts Is Nothing Then
            Dim adp As New PeldeRex.CDataSetAdapter(2155, m_dba, PeldeRex.CAllGridDescriptor.getInstance(), 0)
            adp.save(idUser, Me.m_dts.TBL_PACKINGLIST, m_id, True)
        End If

        If Not m_dtsLgn Is Nothing Then
            For Each dr As dts_lgnPackingList.TBL_VLGNEXPCLIENT_PKGRow In Me.m_dtsLgn.TBL_VLGNEXPCLIENT_PKG.Rows
                Dim sqlQuery As String = "update lgnexpclient set numeropackage = "
                If dr.IsNUMEROPACKAGENull Then
                    sqlQuery &= "null, "
                Else
                    sqlQuery &= dr.NUMEROPACKAGE & ", "
                End If

                sqlQuery &= "poidsnet = "
                If dr.IsPOIDSNETNull Then
                    sqlQuery &= "null, "
                Else
                    ' InvariantCulture keeps a decimal point in the SQL whatever the current
                    ' culture, so 12.5 never becomes 12,5.
                    sqlQuery &= dr.POIDSNET.ToString(System.Globalization.CultureInfo.InvariantCulture) & ", "
                End If
                sqlQuery &= "poidsnettotal = "
                If dr.IsPOIDSNETTOTALNull Then
                    sqlQuery &= "null "
                Else
                    sqlQuery &= dr.POIDSNETTOTAL.ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                End If
                sqlQuery &= "where idlgnexpclient = " & dr.IDLGNEXPCLIENT
                m_dba.executeRequeteAction(sqlQuery, -1)
            Next
        End If

        ' Clears the change state after writing, so IsModified turns False.
        acceptChanges()
    End Sub

    Public Function acceptChanges()
        If Not m_dts Is Nothing Then
            m_dts.AcceptChanges()
        End If
        If Not m_dtsLgn Is Nothing Then
            m_dtsLgn.AcceptChanges()
        End If
    End Function

    ''' <summary>
    ''' Returns Nothing when unchanged; otherwise a new object holding only the changed rows and the
    ''' same id. Either dataset may be Nothing when only the other changed, and save skips it. The
    ''' access object is not copied, so setDBAccess must be called before saving the copy.
    ''' </summary>
    Public Function getChanges() As CPackingList
        If Not Me.IsModified Then Return Nothing

        Dim pkgL As New CPackingList

        pkgL.m_dts = Me.m_dts.GetChanges()
        pkgL.m_dtsLgn = Me.m_dtsLgn.GetChanges()
        pkgL.m_id = Me.m_id

        Return pkgL
    End Function

    ''' <summary>
    ''' Both ids stay 0 when no packing list is found.
    ''' </summary>
    <Serializable()> _
    Public Class CPackingListQuestionResult
        Public idPkgForThisExp As Integer = 0
        Public idPkgForThisCust As Integer = 0
    End Class
    ''' <summary>
    ''' idPkgForThisExp is the shipment's own link; idPkgForThisCust comes from the
    ''' GetLastIDPACKINGLISTFromIDEXP procedure.
    ''' </summary>
    Friend Function getPackingListQuestionResult(ByVal idExp As Integer) As CPackingListQuestionResult
        Dim sql As String
        Dim res As New CPackingListQuestionResult

        sql = "select isnull(idpackinglist, 0) from exp where idexp = " & idExp
        res.idPkgForThisExp = m_dba.executeRequeteSelectUnique(sql, -1)

        sql = "exec GetLastIDPACKINGLISTFromIDEXP " & idExp
        res.idPkgForThisCust = m_dba.executeRequeteSelectUnique(sql, -1)

        Return res
    End Function

    ''' <summary>
    ''' Unlinks the shipment and deletes the list once no shipment points to it; returns True while
    ''' others remain. Example: removing one of two gives a count of 1 and True; removing the last
    ''' deletes the list and returns False.
    ''' </summary>
    Friend Function removeExpFromPacking(ByVal idexp As Integer, ByVal idpkg As Integer) As Boolean
        Dim sql As String = "update exp set idpackinglist = null where idexp = " & idexp
        m_dba.executeRequeteAction(sql, -1)
        sql = "select count(idexp) from exp where idpackinglist = " & idpkg
        Dim cpt As Integer = m_dba.executeRequeteSelectUnique(sql, -1)
        If cpt = 0 Then
            sql = "delete from packinglist where id = " & idpkg
            m_dba.executeRequeteAction(sql, -1)
        End If
        Return cpt > 0
    End Function
End Class
