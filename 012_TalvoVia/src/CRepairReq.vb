' Repair requisition on the customer side: it configures the generic CRepair base with its dataset
' types, grid IDs and document type, and adds the rules that tie its status to the linked
' rep_cmdfour order. saveCommande adjusts status, customer choice, status user and criticality
' before handing over to the base save. updateLinkedDoc pushes the status and, once
' updateWorkRequiredInLinkedDoc has been called, the repair type onto that supplier order.
' closeDocument cancels the requisition and closes the supplier order. updateRepReqStatusAfterRF
' recomputes the status from the selected quantities.
Imports AMS_DBTools
Imports PeldeRex

<Serializable()> Public Class CRepairReq
    Inherits CRepair(Of DTS_rep_cmdclient, DTS_rep_lgncmdclient, _
        DTS_rep_cmdclient.TBL_REP_CMDCLIENTRow, DTS_rep_lgncmdclient.TBL_REP_LGNCMDCLIENTRow, _
        DTS_rep_ListeRepairReq, DTS_rep_rfdn_cmdclient_plus_four)

    Private m_updateWorkRequiredInLinkedDoc As Boolean = False
#Region "Constructeurs"

    Public Sub New()
        ' Both constructors pass the same grid IDs and the value 67 to the base; only the second
        ' one also hands over the document id.
        MyBase.New(ETypeDocument.RepairRequisition, New CSpiderGridIDs(2015, 2009, 2010, 2011, _
                    2031, 2012, 2022, 2026, 2035, 2037, 2065), 67)
    End Sub

    Public Sub New(ByVal idDocument As Integer)
        MyBase.New(ETypeDocument.RepairRequisition, New CSpiderGridIDs(2015, 2009, 2010, 2011, _
                    2031, 2012, 2022, 2026, 2035, 2037, 2065), 67, idDocument)
    End Sub

#End Region


    Public Sub updateWorkRequiredInLinkedDoc()
        ' Only sets a flag for updateLinkedDoc; nothing here clears it, so every later
        ' updateLinkedDoc call on this instance also copies the repair type.
        m_updateWorkRequiredInLinkedDoc = True
    End Sub

    Protected Overrides Function getNumdocInfos() As CNumdocInfos
        ' -1 stands for a header with no format when IDFORMAT is null.
        Dim idformat As Integer = -1
        If Not Me.CMD.IsIDFORMATNull() Then
            idformat = CMD.IDFORMAT
        End If

        Return New CNumdocInfos() With {.idFormat = idformat, .numdoc = CMD.NUMDOC}
    End Function

    Protected Overrides Function getCmdRefFieldName() As String
        Return "REFCLIENT"
    End Function

    Protected Overrides Property IDCMD() As Integer
        Get
            Return CMD.ID
        End Get
        Set(ByVal Value As Integer)
            CMD.ID = Value
        End Set
    End Property

    Protected Overrides Property IDLigne() As Integer
        Get
            Return Line.ID
        End Get
        Set(ByVal Value As Integer)
            Line.ID = Value
        End Set
    End Property

    Protected Overrides ReadOnly Property IDTiers() As Integer
        Get
            Return CMD.IDCLIENT
        End Get
    End Property

    Protected Overrides Function isIDCmdNull() As Boolean
        Return CMD.IsIDNull()

    End Function
    Protected Overrides Function isIDLigneNull() As Boolean
        Return Line.IsIDNull()

    End Function

    ''' <summary>
    ''' Fonction retournant les DR correspondant a un client
    ''' </summary>
    ''' <param name="IDCustomer">ID du client concerné</param>
    ''' <returns>Dataset descripteurs des entêtes</returns>
    ''' <remarks>Utilise le descripteur de grille 2145 qui donne une liste de DR (la sienne)</remarks>
    Public Function getListeFromIDCustomer(ByVal IDCustomer As Integer) As DTS_rep_ListeRepairReq
        Dim dsCommandes As New DTS_rep_ListeRepairReq
        ' Grid 2145 with user filtering, loaded with IDCustomer as its parameter, fills only the
        ' header table of the returned dataset.
        Dim myGridAdapter As New CDataSetAdapter(2145, m_dbAccess, CAllGridDescriptor.getInstance, CDataSetAdapter.ETypeFiltrage.egf_User)

        myGridAdapter.load(dsCommandes.TBL_REP_CMDCLIENT, IDCustomer, "")

        Return dsCommandes

    End Function

    Protected Overrides Function getNewCertifManager() As CCertif_Saveable
        Return New CCertif_rep_lgncmdclient(m_dbAccess)
    End Function


    Protected Overrides Sub getNewNumdoc(ByVal idUser As Integer, ByVal idsite As Integer)
        Dim myCDoctype As New CDocType
        Dim dsFormat As DataSet

        ' Opens and closes the connection itself. Rows(0) throws if the site has no format row,
        ' and the next number is drawn from the format just stored.
        m_dbAccess.openBase()
        Try
        myCDoctype.setDBAccess(m_dbAccess)
        dsFormat = myCDoctype.getFormatSubTypeDoc("ORD", "BD_RepairRequisition", idsite)
        Me.CMD.IDFORMAT = dsFormat.Tables(0).Rows(0).Item("IDFORMAT")

        CMD.NUMDOC = myCDoctype.getNextDocNumber(CMD.IDFORMAT, False)

        Finally
            m_dbAccess.closeBase()
        End Try
    End Sub


    Protected Overrides Sub updateLinkedDoc()
        Dim req As String, NewStatut As Integer
        ' Status 75 becomes 96, and only idstatut changes. Statuses 76 to 78 become 97 to 99, and
        ' idchoixclient takes the same value, e.g. 77 gives 98 in both columns. Outside 75 to 78,
        ' no status is pushed.
        If CMD.IDSTATUT >= 75 And CMD.IDSTATUT <= 78 Then
            NewStatut = CMD.IDSTATUT + 21 'on ajoute 21 car un statut en 97, 98 et 99 du DR = 75, 76 et 77 du DF ( -97 = 78 ).
            If NewStatut >= 97 And NewStatut <= 99 Then
                req = "update rep_cmdfour set idstatut = " & NewStatut & _
                ", idchoixclient = " & NewStatut & " where idrep_cmdclient = " & CMD.ID
            Else
                req = "update rep_cmdfour set idstatut = " & NewStatut & _
                        " where idrep_cmdclient = " & CMD.ID
            End If
            m_dbAccess.executeRequeteAction(req, -1)
        End If

        If m_updateWorkRequiredInLinkedDoc = True Then
            ' Copies the line's repair type to every line of the supplier order linked to this
            ' requisition; the subquery must yield at most one order.
            req = "update rep_lgncmdfour set idrepairType = " & Line.IDREPAIRTYPE & _
                             " where rep_lgncmdfour.iddocparent = (select id from rep_cmdfour where idrep_cmdclient = " & CMD.ID & ")"
            m_dbAccess.executeRequeteAction(req, -1)
        End If

    End Sub


    ''' <summary>
    ''' Sauvegarde la commande en cours
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Overrides Function saveCommande(ByVal iduser As Integer) As ArrayList
        Dim req As String
        Dim qtyreceived As Integer
        Dim oldstatut As Integer = 0
        If Not Me.CMD.IsIDNull Then
            'récupère le statut avant la sauvegarde de la commande
            oldstatut = m_dbAccess.executeRequeteSelectUnique("select idstatut from rep_cmdclient where id = " & Me.CMD.ID, -1)
            'Le statut ne doit jamais accepter une décrémentation => statut > oldstatut
            If oldstatut > Me.CMD.IDSTATUT Then
                Me.CMD.IDSTATUT = oldstatut
            End If
        End If
        ' 69 is never stored: it moves on to 70, after the no-decrease check has run.
        If Me.CMD.IDSTATUT = 69 Then
            Me.CMD.IDSTATUT = 70
        End If

        If Me.CMD.IDSTATUT = 71 Then
            ' At 71, the status moves to 72 once the received quantity equals the quantity to
            ' repair: with 3 to repair, 3 received gives 72 and 2 received keeps 71.
            req = "select qtyreceived from vrep_lgncmdclient where id = " & Me.Line.ID
            qtyreceived = m_dbAccess.executeRequeteSelectUnique(req, -1)
            If (qtyreceived = Me.Line.QTYTOREPAIR) Then
                Me.CMD.IDSTATUT = 72
            End If
        End If
        ' Statuses 76 to 78 are copied into IDCHOIXCLIENT, matching what updateLinkedDoc writes to
        ' the supplier order.
        If CMD.IDSTATUT >= 76 And CMD.IDSTATUT <= 78 Then
            Me.CMD.IDCHOIXCLIENT = Me.CMD.IDSTATUT
        End If

        If Not CMD.IsIDUSER_STATUTNull Then
            ' A status user of 0 is stored as Null rather than 0.
            If CMD.IDUSER_STATUT = 0 Then
                CMD.SetIDUSER_STATUTNull()
            End If
        End If

        If Not Me.CMD.IsIDNull Then
            req = "select idcriticite from rep_cmdfour where idrep_cmdclient = " & Me.CMD.ID
            ' Criticality is pushed to the supplier order only when that order has a value above 0
            ' and it differs from this header's value.
            Dim idcriticiteDC As Integer = m_dbAccess.executeRequeteSelectUnique(req, -1)
            If idcriticiteDC > 0 Then
                If CMD.IDCRITICITE <> idcriticiteDC Then
                    req = "update rep_cmdfour set idcriticite = " & CMD.IDCRITICITE & " where idrep_cmdclient = " & CMD.ID
                    m_dbAccess.executeRequeteAction(req, -1)
                End If
            End If
        End If

        ' The base save runs last, so the adjusted status, choice and status user are what gets
        ' saved.
        Return MyBase.saveCommande(iduser)
    End Function

    ''' <summary>
    ''' initialise les infos dans l'entête à partir des infos connues.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function getinfosDivers() As DataSet
        ' The left join keeps the row when the client is missing, with TIERS then Null;
        ' idtransitaire is always 10.
        Dim req As String = "select rep_cmdclient.idsite, rep_cmdclient.idcriticite, tiers.code + ' - ' + tiers.nom as TIERS, 10 as idtransitaire" & _
                    " from rep_cmdclient" & _
                    " left join tiers on tiers.idtiers = rep_cmdclient.idclient" & _
                    " where rep_cmdclient.id = " & IDDocument
        Return m_dbAccess.executeRequeteSelect(req, -1)
    End Function


    ''' <summary>
    ''' Passer le statut à "Canceled"
    ''' </summary>
    ''' <remarks></remarks>
    Friend Overrides Function closeDocument() As String
        Dim Req As String
        Dim idrepairCmdFour As Integer
        ' Reservations are removed before the status change.
        Req = "delete from resestock where idrep_lgncmdclient in (select id from rep_lgncmdclient where iddocparent = " & IDDocument & ")"
        m_dbAccess.executeRequeteAction(Req, -1)
        Req = "update rep_cmdclient set idstatut = 82 where id = " & IDDocument
        m_dbAccess.executeRequeteAction(Req, -1)
        Req = "select id from rep_cmdfour where idrep_cmdclient = " & IDDocument
        idrepairCmdFour = m_dbAccess.executeRequeteSelectUnique(Req, -1)
        ' A linked supplier order, if found with an id above 0, is closed through CRepairCmdFour
        ' on the same connection.
        If idrepairCmdFour > 0 Then
            Dim CRCF As New CRepairCmdFour(idrepairCmdFour)
            CRCF.setDBAccess(m_dbAccess)
            CRCF.closeDocument()
        End If

        ' Always returns Nothing.
        Return Nothing
    End Function

    Friend Sub updateRepReqStatusAfterRF(ByVal id As Integer)
        Dim qtyNeeded As Decimal = 0
        Dim qtyInPut As Decimal = 0
        Dim req As String
        Dim newStatut As Integer = 0

        ' qtyNeeded sums qte over the selected lgne rows linked to this requisition's lines;
        ' qtyInPut is the line's qtytorepair, read as a single value.
        req = "select isnull(sum(qte),0) from lgne where selection = 1 and idrep_lgncmdclient in " +
        "(select id from rep_lgncmdclient where iddocparent = " & id & ")"
        qtyNeeded = m_dbAccess.executeRequeteSelectUnique(req, -1)
        req = "select isnull(rep_lgncmdclient.qtytorepair, 0 ) from rep_lgncmdclient " +
              "where rep_lgncmdclient.iddocparent = " & id
        qtyInPut = m_dbAccess.executeRequeteSelectUnique(req, -1)
        ' With 5 to repair: nothing selected gives 70, 3 gives 71, and 5 or more gives 72.
        If qtyNeeded = 0 Then
            newStatut = 70
        ElseIf qtyNeeded < qtyInPut Then
            newStatut = 71
        ElseIf qtyNeeded >= qtyInPut Then
            newStatut = 72
        End If
        ' Only headers still under 72 are updated, so a requisition at 72 or above keeps its
        ' status.
        req = "update rep_cmdclient set idstatut = " & newStatut & " where idstatut <72 and rep_cmdclient.id = " + id.ToString
        m_dbAccess.executeRequeteAction(req, -1)

    End Sub

End Class
