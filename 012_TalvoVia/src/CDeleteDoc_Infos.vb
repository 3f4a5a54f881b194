''' <summary>
''' Describes one document of a delete or close process: its id, number, creation order, type and
''' whether it is to be deleted. Everything except ToDelete is fixed at construction. ToDelete
''' starts False; CProcess.MarkDocToDelete rewrites it, and CProcess.Delete then acts only on the
''' flagged entries. In eTypeDocument the first nine members take the values 0 to 8 in order, and
''' every later name is an alias sharing one of those values. So CmdClient and RepairReq both equal
''' RRQ (1) and count as the same type when MarkDocToDelete compares types. CreationOrder is the key
''' for both sorts in CProcess.
''' </summary>
<Serializable()> Public Class CDeleteDoc_Infos
    Enum eTypeDocument
        Other
        RRQ
        RF
        DN
        RO
        EO
        EXCClient
        WO
        PNInfosReq
        ' Names used by the client's refresh requests, on the document above that they name (REF: the
        ' part whose work orders FRM_RequisitionInfos lists).
        RepairReq = RRQ
        REP_RREQ = RRQ
        RepairCustomerOrder = RRQ
        CmdClient = RRQ
        RepairSupplierOrder = RO
        CmdFournisseur = RO
        RECEIPT = RF
        ReceiptForm = RF
        Delivery = DN
        BonLivraison = DN
        MissionLogistique = DN
        ExcFour = EO
        ExchangeOrder = EO
        ExchangeSupplierOrder = EO
        Exc_commandeFournisseur = EO
        BonReceptCmdFour = EO
        EXC_CLIENT = EXCClient
        Exc_CmdClient = EXCClient
        ExchangeCustomerOrder = EXCClient
        BonExpedCmdClient = EXCClient
        WORKORDER = WO
        KitWorkOrder = WO
        ConstructionKit = WO
        REF = PNInfosReq
    End Enum

    Private m_id As Integer
    Private m_creationOrder As Integer
    Private m_type As eTypeDocument
    Private m_numdoc As String
    Private m_toDelete As Boolean = False

    Sub New(ByVal id As Integer, ByVal numdoc As String, ByVal creationOrder As Integer, ByVal type As eTypeDocument)
        m_id = id
        m_creationOrder = creationOrder
        m_type = type
        m_numdoc = numdoc
    End Sub

    Public Property ToDelete As Boolean
        Get
            Return m_toDelete
        End Get
        Set(ByVal value As Boolean)
            m_toDelete = value
        End Set
    End Property

    Public ReadOnly Property Numdoc As String
        Get
            Return m_numdoc
        End Get
    End Property

    Public ReadOnly Property IDDocument As Integer
        Get
            Return m_id
        End Get
    End Property

    Public ReadOnly Property CreationOrder As Integer
        Get
            Return m_creationOrder
        End Get
    End Property

    Public ReadOnly Property Type As eTypeDocument
        Get
            Return m_type
        End Get
    End Property

End Class
