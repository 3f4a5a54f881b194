''' <summary>
''' Holds ten integer counters, each a read-write property over its own private field with no
''' validation, computation or link between them, so every value is what a caller last assigned and
''' starts at zero on a new instance. The Serializable attribute makes the private fields the
''' serialized content, so renaming, removing or adding a field changes what a serialized CBarometre
''' contains.
''' </summary>
<Serializable()> Public Class CBarometre

    Private m_nbItemInReceive As Integer
    Public Property NbItemInReceive() As Integer
        Get
            Return m_nbItemInReceive
        End Get
        Set(ByVal value As Integer)
            m_nbItemInReceive = value
        End Set
    End Property

    ''' <summary>
    ''' Separate from m_nbItemInReceive: setting either property leaves the other untouched, so any
    ''' relation between a count and its AOG variant must be kept by whoever fills the object.
    ''' </summary>
    Private m_nbItemInReceiveAOG As Integer

    Public Property NbItemInReceiveAOG() As Integer
        Get
            Return m_nbItemInReceiveAOG
        End Get
        Set(ByVal value As Integer)
            m_nbItemInReceiveAOG = value
        End Set
    End Property

    Private m_NbItemBooked As Integer

    Public Property NbItemBooked() As Integer
        Get
            Return m_NbItemBooked
        End Get
        Set(ByVal value As Integer)
            m_NbItemBooked = value
        End Set
    End Property

    Private m_nbItemEligible As Integer

    Public Property NbItemEligible() As Integer
        Get
            Return m_nbItemEligible
        End Get
        Set(ByVal value As Integer)
            m_nbItemEligible = value
        End Set
    End Property


    Private m_nbAlert As Integer

    Public Property NbAlert() As Integer
        Get
            Return m_nbAlert
        End Get
        Set(ByVal value As Integer)
            m_nbAlert = value
        End Set
    End Property

    Private m_nbAOG As Integer

    Public Property NbAOG() As Integer
        Get
            Return m_nbAOG
        End Get
        Set(ByVal value As Integer)
            m_nbAOG = value
        End Set
    End Property

    Private m_nbToPack As Integer

    Public Property NbToPack() As Integer
        Get
            Return m_nbToPack
        End Get
        Set(ByVal value As Integer)
            m_nbToPack = value
        End Set
    End Property


    ''' <summary>
    ''' As with the other AOG fields, nothing here checks this count against NbToPack, and negative
    ''' values are accepted too.
    ''' </summary>
    Private m_nbToPackAOG As Integer

    Public Property NbToPackAOG() As Integer
        Get
            Return m_nbToPackAOG
        End Get
        Set(ByVal value As Integer)
            m_nbToPackAOG = value
        End Set
    End Property


    Private m_nbDNToExp As Integer

    Public Property NbDNToExp() As Integer
        Get
            Return m_nbDNToExp
        End Get
        Set(ByVal value As Integer)
            m_nbDNToExp = value
        End Set
    End Property

    Private m_nbDNToExpAOG As Integer

    Public Property NbDNToExpAOG() As Integer
        Get
            Return m_nbDNToExpAOG
        End Get
        Set(ByVal value As Integer)
            m_nbDNToExpAOG = value
        End Set
    End Property
End Class
