' Two serializable exchange documents built on the generic CRepair base: CExcClient for the
' customer side and CExcFour for the vendor side. Each gives the base its document type, grid IDs
' and a number. Each also supplies accessors for header and line IDs, a numbering format, a
' reference column name and a certificate manager. The header and line saves run extra SQL on
' linked tables and then hand over to the base save. CExcFour.createEOFromExc loads a customer
' exchange and fills a new vendor order from its header, its first line and its certificate.
Imports DRADEREX_DBTools
Imports TelteRel
Imports PeldeRex
''' <summary>
''' Customer-side exchange document; the base class type arguments bind it to the customer header,
''' line, list and RFDN typed datasets.
''' </summary>
<Serializable()> Public Class CExcClient
    Inherits CRepair(Of DTS_Exc_CmdClient, DTS_Exc_LgnCmdClient, DTS_Exc_CmdClient.TBL_EXC_CMDCLIENTRow, DTS_Exc_LgnCmdClient.TBL_EXC_LGNCMDCLIENTRow, DTS_Exc_ListeCmdClient, DTS_Exc_RFDN)

    Public Sub New()
        MyBase.New(ETypeDocument.ExchangeClient, New CSpiderGridIDs(2049, 2042, 2043, 2044, 2046, 2045, 2047, 2059, 2048, 2062, 2064), 110)
    End Sub

    ''' <summary>
    ''' Same setup as the parameterless constructor, plus the ID of an existing document to work on.
    ''' </summary>
    Public Sub New(ByVal idDocument As Integer)
        MyBase.New(ETypeDocument.ExchangeClient, New CSpiderGridIDs(2049, 2042, 2043, 2044, 2046, 2045, 2047, 2059, 2048, 2062, 2064), 110, idDocument)
    End Sub
    ''' <summary>
    ''' A null IDFORMAT is reported as -1, so callers always get an integer format ID alongside
    ''' NUMDOC.
    ''' </summary>
    Protected Overrides Function getNumdocInfos() As CNumdocInfos

        Dim idFormat As Integer = -1
        If Not Me.CMD.IsIDFORMATNull Then
            idFormat = Me.CMD.IDFORMAT
        End If

        Return New CNumdocInfos With {.idFormat = idFormat, .numdoc = Me.CMD.NUMDOC}

    End Function

    ''' <summary>
    ''' Any attempt to close this document type fails with NotSupportedException.
    ''' </summary>
    Friend Overrides Function closeDocument() As String
        Throw New NotSupportedException
    End Function

    Protected Overrides Function getCmdRefFieldName() As String
        Return "REFCUSTOMER"
    End Function

    ''' <summary>
    ''' Numbers a new document by looking up the "BD_ExchangeFLAT" subtype of "ORD" for the given
    ''' site, then asking that format for the next number; the Finally block closes the connection
    ''' even if the lookup throws.
    ''' </summary>
    Protected Overrides Sub getNewNumdoc(ByVal idUser As Integer, ByVal idsite As Integer)

        Dim ds As DataSet
        Dim docTypes As New CDocType

        m_dbAccess.openBase()
        Try
            docTypes.setDBAccess(m_dbAccess)
            ds = docTypes.getFormatSubTypeDoc("ORD", "BD_ExchangeFLAT", idsite)
            ' Only the first returned format row is used; an empty result throws here before any
            ' number is taken.
            Me.CMD.IDFORMAT = CInt(ds.Tables(0).Rows(0).Item("IDFORMAT"))
            Me.CMD.NUMDOC = docTypes.getNextDocNumber(Me.CMD.IDFORMAT, False)
        Finally
            m_dbAccess.closeBase()
        End Try

    End Sub
    Protected Overrides Property IDCMD() As Integer
        Get
            Return Me.CMD.ID
        End Get
        Set(ByVal Value As Integer)
            Me.CMD.ID = Value
        End Set
    End Property
    Protected Overrides Property IDLigne() As Integer
        Get
            Return Me.Line.ID
        End Get
        Set(ByVal Value As Integer)
            Me.Line.ID = Value
        End Set
    End Property
    Protected Overrides ReadOnly Property IDTiers() As Integer
        Get
            Return Me.CMD.IDTIERS_CUSTOMER
        End Get
    End Property
    Protected Overrides Function isIDCmdNull() As Boolean
        Return Me.CMD.IsIDNull
    End Function
    Protected Overrides Function isIDLigneNull() As Boolean
        Return Me.Line.IsIDNull()
    End Function

    ''' <summary>
    ''' Returns one row for this document: site, criticity, a "code - nom" label for the customer
    ''' and a constant 10 as idtransitaire; the left join keeps the row with a null TIERS when the
    ''' customer is missing.
    ''' </summary>
    Public Function getInfosDivers() As DataSet
        Dim req As String

        req = "select exc_cmdclient.idoutlet as idsite, exc_cmdclient.idcriticite, " & _
            "tiers.code + ' - ' + tiers.nom as TIERS, " & _
           "10 as idtransitaire from exc_cmdclient " & _
           "left join tiers on tiers.idtiers = exc_cmdclient.idtiers_customer " & _
           "where exc_cmdclient.id = " & Me.IDDocument

        Return Me.m_dbAccess.executeRequeteSelect(req, -1)

    End Function

    Friend Overrides Function saveCommande(ByVal iduser As Integer) As System.Collections.ArrayList

        Dim IDsaved As Integer
        Dim req As String
        Dim idCritCmd As Integer
        Dim reqCmd As String

        ' For an Integer, Nothing is 0, so an unsaved document has its header row reset to
        ' Unchanged and then marked Added, which makes the base save insert it; SetAdded needs the
        ' Unchanged state, hence AcceptChanges first.
        If MyBase.IDDocument = Nothing Then
            Me.CMD.AcceptChanges()
            Me.CMD.SetAdded()
        End If
        If Not Me.CMD.IsIDNull Then
            req = "select idcriticite " & _
             "from rep_cmdfour where idexc_cmdclient = " & Me.CMD.ID
            ' Only a positive criticity read from rep_cmdfour triggers the sync; for example, a
            ' stored 2 against a header value of 3 rewrites the linked rows to 3.
            IDsaved = CInt(m_dbAccess.executeRequeteSelectUnique(req, -1))
            If IDsaved > Nothing Then
                If Not Me.CMD.IDCRITICITE = IDsaved Then
                    req = "update rep_cmdfour set idcriticite = " & Me.CMD.IDCRITICITE & " where idexc_cmdclient = " & Me.CMD.ID
                    m_dbAccess.executeRequeteAction(req, -1)
                End If
            End If
        End If

        ' Same criticity sync for the vendor exchange orders linked to this customer exchange.
        If Not Me.CMD.IsIDNull Then
            reqCmd = "select idcriticite " & _
             "from exc_cmdfour where idexc_cmdclient = " & Me.CMD.ID
            idCritCmd = CInt(m_dbAccess.executeRequeteSelectUnique(reqCmd, -1))
            If idCritCmd > Nothing Then
                If Not Me.CMD.IDCRITICITE = idCritCmd Then
                    reqCmd = "update exc_cmdfour set idcriticite = " & Me.CMD.IDCRITICITE & " where idexc_cmdclient = " & Me.CMD.ID
                    m_dbAccess.executeRequeteAction(reqCmd, -1)
                End If
            End If
        End If

        ' Both syncs run before the base save, so they only touch rows of a header that already
        ' has an ID.
        Return MyBase.saveCommande(iduser)

    End Function
    ''' <summary>
    ''' Saves the lines through the base first, then refreshes the stock reservation of the current
    ''' line while the order has not yet reached its "awaiting shipment" status.
    ''' </summary>
    Friend Overrides Function saveLignes(ByVal iduser As Integer) As System.Collections.ArrayList
        Dim res As ArrayList
        Dim req As String
        Dim oldStatut As Integer
        res = MyBase.saveLignes(iduser)
        If Ligne Is Nothing Then Return res

        ' The threshold depends on the exchange type: stock statuses for customer exchanges and
        ' loans, vendor statuses for advanced exchanges and partial loans; any other type throws
        ' after the base line save has already run.
        If Me.CMD.IDEXCTYPE = eExcType.CustomerExchange Or Me.CMD.IDEXCTYPE = eExcType.Loan Then
            oldStatut = Statut.EXC_Stock.EnAttenteDeExpedition
        ElseIf Me.CMD.IDEXCTYPE = eExcType.Advanced_Exchange Or Me.CMD.IDEXCTYPE = eExcType.Partial_Loan Then
            oldStatut = Statut.EXC_Vendor.EnAttenteDeExpedition
        Else
            Throw New Exception("CExc_Client.saveLignes : type '" & Me.CMD.IDEXCTYPE.ToString & "' non géré.")
        End If

        ' Example: a loan whose status is below Statut.EXC_Stock.EnAttenteDeExpedition still gets
        ' its reservation rebuilt.
        If Me.CMD.IDSTATUT < oldStatut Then
            If Not (Me.Line.IsIDLGNENull) Then
                ' The delete comes before the insert, so repeated saves leave one reservation row
                ' (quantity 1, rank 1) for the line's IDLGNE.
                req = "delete from resestock where idexc_lgncmdclient = " & Me.Line.ID
                Me.m_dbAccess.executeRequeteAction(req, -1)
                req = "insert into resestock (idlgne, qteuombase, rang, idexc_lgncmdclient) values (" & Me.Line.IDLGNE & ", 1, 1, " & Me.IDLigne & ")"
                Me.m_dbAccess.executeRequeteAction(req, -1)
            End If
        End If

        Return res
    End Function

    ''' <summary>
    ''' Fills the customer's exchange list through list adapter 2146, passing the customer ID as a
    ''' string filter.
    ''' </summary>
    Public Function getListeFromIDCustomer(ByVal IDCustomer As Int32) As DTS_Exc_ListeCmdClient
        Dim lAdp As New CDataSetAdapter(2146, Me.m_dbAccess, CAllGridDescriptor.getInstance(), CDataSetAdapter.ETypeFiltrage.TOUS)
        Dim ds As New DTS_Exc_ListeCmdClient

        lAdp.load(ds.TBL_VEXC_LISTECMDCLIENT, CStr(IDCustomer), "")

        Return ds

    End Function

    Protected Overrides Function getNewCertifManager() As CCertif_Saveable

        Return New CCertif_exc_lgncmdclient(m_dbAccess)

    End Function

    ''' <summary>
    ''' True once the status is past "awaiting customer acknowledgement" for the type's status
    ''' family; OrElse stops before IDEXCTYPE is read when it is null, and a null type counts as the
    ''' stock family.
    ''' </summary>
    Public Function isReq() As Boolean
        If (Me.CMD.IsIDEXCTYPENull) OrElse Me.CMD.IDEXCTYPE = eExcType.CustomerExchange OrElse Me.CMD.IDEXCTYPE = eExcType.Loan Then
            Return Me.CMD.IDSTATUT > Statut.EXC_Stock.EnAttenteDeCustomerAck
        ElseIf Me.CMD.IDEXCTYPE = eExcType.Advanced_Exchange OrElse Me.CMD.IDEXCTYPE = eExcType.Partial_Loan Then
            Return Me.CMD.IDSTATUT > Statut.EXC_Vendor.EnAttenteDeCustomerAck
        Else
            Throw New Exception("CExcClient.isReq : idExcType " & Me.CMD.IDEXCTYPE & " non géré.")
        End If
    End Function

End Class
''' <summary>
''' Vendor-side exchange order, the counterpart of CExcClient over the vendor typed datasets.
''' </summary>
<Serializable()> Public Class CExcFour
    Inherits CRepair(Of DTS_Exc_CmdFour, DTS_Exc_LgnCmdFour, DTS_Exc_CmdFour.TBL_EXC_CMDFOURRow, DTS_Exc_LgnCmdFour.TBL_EXC_LGNCMDFOURRow, DTS_Exc_ListeCmdFour, DTS_Exc_RFDN_CMDFOUR)

    Public Sub New()
        MyBase.New(ETypeDocument.ExchangeFour, New CSpiderGridIDs(2058, 2051, 2052, 2053, 2055, 2054, 2056, 2060, 2057, 2072, 2063), 150)
    End Sub

    Public Sub New(ByVal idDocument As Integer)
        MyBase.New(ETypeDocument.ExchangeFour, New CSpiderGridIDs(2058, 2051, 2052, 2053, 2055, 2054, 2056, 2060, 2057, 2072, 2063), 150, idDocument)
    End Sub
    ''' <summary>
    ''' Fills the vendor's exchange order list through list adapter 2148, filtered by the vendor ID
    ''' as a string.
    ''' </summary>
    Public Function getListeFromIDVendor(ByVal IDVendor As Int32) As DTS_Exc_ListeCmdFour

        Dim lAdp As New CDataSetAdapter(2148, Me.m_dbAccess, CAllGridDescriptor.getInstance(), CDataSetAdapter.ETypeFiltrage.TOUS)
        Dim ds As New DTS_Exc_ListeCmdFour

        lAdp.load(ds.TBL_VEXC_LISTECMDFOUR, CStr(IDVendor), "")

        Return ds

    End Function

    Protected Overrides Function getNewCertifManager() As CCertif_Saveable

        Return New CCertif_exc_lgncmdfour(m_dbAccess)

    End Function
    Protected Overrides Function getNumdocInfos() As CNumdocInfos

        Dim idFormat As Integer = -1
        If Not Me.CMD.IsIDFORMATNull Then
            idFormat = Me.CMD.IDFORMAT
        End If

        Return New CNumdocInfos With {.idFormat = idFormat, .numdoc = Me.CMD.NUMDOC}

    End Function

    Friend Overrides Function closeDocument() As String
        Throw New NotSupportedException
    End Function

    Protected Overrides Function getCmdRefFieldName() As String
        Return "REFFOUR"
    End Function

    ''' <summary>
    ''' Same numbering steps as the customer side, using the "BD_ExchangeOrder" subtype.
    ''' </summary>
    Protected Overrides Sub getNewNumdoc(ByVal idUser As Integer, ByVal idsite As Integer)

        Dim ds As DataSet
        Dim docTypes As New CDocType

        m_dbAccess.openBase()
        Try
            docTypes.setDBAccess(m_dbAccess)
            ds = docTypes.getFormatSubTypeDoc("ORD", "BD_ExchangeOrder", idsite)
            Me.CMD.IDFORMAT = CInt(ds.Tables(0).Rows(0).Item("IDFORMAT"))
            Me.CMD.NUMDOC = docTypes.getNextDocNumber(Me.CMD.IDFORMAT, False)
        Finally
            m_dbAccess.closeBase()
        End Try

    End Sub
    Protected Overrides Property IDCMD() As Integer
        Get
            Return Me.CMD.ID
        End Get
        Set(ByVal Value As Integer)
            Me.CMD.ID = Value
        End Set
    End Property
    Protected Overrides Property IDLigne() As Integer
        Get
            Return Me.Line.ID
        End Get
        Set(ByVal Value As Integer)
            Me.Line.ID = Value
        End Set
    End Property
    Protected Overrides ReadOnly Property IDTiers() As Integer
        Get
            Return Me.CMD.IDTIERS_FOUR
        End Get
    End Property
    Protected Overrides Function isIDCmdNull() As Boolean
        Return Me.CMD.IsIDNull
    End Function
    Protected Overrides Function isIDLigneNull() As Boolean
        Return Me.Line.IsIDNull()
    End Function

    ''' <summary>
    ''' Builds this vendor order from customer exchange idExc, which is loaded on this document's
    ''' connection; numbering uses the customer's outlet as the site, with user 0.
    ''' </summary>
    Public Sub createEOFromExc(ByVal idExc As Integer)

        Dim excClt As New CExcClient(idExc)
        excClt.setDBAccess(Me.m_dbAccess)
        excClt.load()

        getNewNumdoc(0, excClt.CMD.IDOUTLET)

        With Me.CMD
            .IDCRITICITE = excClt.CMD.IDCRITICITE
            .IDDEVISE = excClt.CMD.IDCURRENCY
            .IDSITE = excClt.CMD.IDOUTLET
            .IDEXC_CMDCLIENT = excClt.CMD.ID
            .DSTOCUSTOMER = excClt.CMD.DSTOCUSTOMER
            ' The order is flagged as linked when the customer exchange is a loan or a partial
            ' loan.
            .ISLINKEDWITHECR = (excClt.CMD.IDEXCTYPE = eExcType.Loan OrElse excClt.CMD.IDEXCTYPE = eExcType.Partial_Loan)
        End With
        ' The line dataset is replaced by one holding a single new row, which becomes the order's
        ' only line.
        Me.Ligne = New DTS_Exc_LgnCmdFour
        Me.Ligne.TBL_EXC_LGNCMDFOUR.AddTBL_EXC_LGNCMDFOURRow(Me.Ligne.TBL_EXC_LGNCMDFOUR.NewRow)

        Dim lgnFOUR As DTS_Exc_LgnCmdFour.TBL_EXC_LGNCMDFOURRow = Me.Ligne.TBL_EXC_LGNCMDFOUR.Rows(0)
        ' Only the first customer line is copied, so the customer exchange must have loaded at
        ' least one line.
        Dim lgnClt As DTS_Exc_LgnCmdClient.TBL_EXC_LGNCMDCLIENTRow = excClt.Ligne.TBL_EXC_LGNCMDCLIENT.Rows(0)

        ' The vendor on the header comes from the customer line, not from the customer header.
        Me.CMD.IDTIERS_FOUR = lgnClt.IDTIERS_FOUR

        With lgnFOUR
            ' Nullable columns are read only when set, because reading a null typed column throws.
            If Not lgnClt.IsIDDEVISEANull Then .IDDEVISE = lgnClt.IDDEVISEA
            .IDINCOTERM = lgnClt.IDINCOTERM
            .IDREF = lgnClt.IDREF
            .IDEXC_LGNCMDCLIENT = lgnClt.ID
            .PN = lgnClt.PN
            .DESCRIPTION = lgnClt.DESCRIPTION
            .IDDEPOTRECE = 0
            .IDCOND = lgnClt.IDCOND
            .PRIXEXCHANGE = lgnClt.PRIXUNITA
            ' The exchange rate date is stamped with the current time, not copied from the
            ' customer line.
            .EXCHANGERATEDATE = Date.Now
            If Not lgnClt.IsSNATTENDUNull Then .EXPECTEDSERIAL = lgnClt.SNATTENDU
            ' A certificate is carried over only when the customer exchange has one; the copy is
            ' marked isFromOtherTable before it is attached here.
            If Not excClt.Certif Is Nothing Then
                Dim c As CCert = excClt.Certif.Copy
                c.isFromOtherTable = True
                Me.Certif = c
            End If
        End With

    End Sub

    ''' <summary>
    ''' Besides the new-header handling shared with the customer side, this moves the linked
    ''' customer exchange from "awaiting EO creation" to "awaiting vendor exchange"; that update
    ''' runs before the base save.
    ''' </summary>
    Friend Overrides Function saveCommande(ByVal iduser As Integer) As System.Collections.ArrayList

        Dim statutExcClient As Integer
        Dim reqExcC As String

        If MyBase.IDDocument = Nothing Then
            Me.CMD.AcceptChanges()
            Me.CMD.SetAdded()
        End If

        reqExcC = "select idstatut " & _
         "from exc_cmdclient where id = " & Me.CMD.IDEXC_CMDCLIENT
        statutExcClient = CInt(m_dbAccess.executeRequeteSelectUnique(reqExcC, -1))

        If statutExcClient = Statut.EXC_Vendor.EnAttenteDeCreationEO Then
            reqExcC = "update exc_cmdclient set idstatut = " & Statut.EXC_Vendor.EnAttenteDeEchangeFournisseur & " where id = " & Me.CMD.IDEXC_CMDCLIENT
            m_dbAccess.executeRequeteAction(reqExcC, -1)
        End If

        Return MyBase.saveCommande(iduser)

    End Function

    ''' <summary>
    ''' Vendor counterpart of the customer info query: reads idsite directly and joins the vendor
    ''' instead of the customer.
    ''' </summary>
    Public Function getinfosDivers() As DataSet
        Dim req As String

        req = "select exc_cmdfour.idsite, exc_cmdfour.idcriticite, " & _
            "tiers.code + ' - ' + tiers.nom as TIERS, " & _
           "10 as idtransitaire from exc_cmdfour " & _
           "left join tiers on tiers.idtiers = exc_cmdfour.idtiers_four " & _
           "where exc_cmdfour.id = " & Me.IDDocument

        Return Me.m_dbAccess.executeRequeteSelect(req, -1)

    End Function

End Class
