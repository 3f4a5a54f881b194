''' <summary>
''' Carries grid identifiers that are fixed at construction and exposed read-only. Only idListe,
''' idCommande and idLignes are required; every optional id defaults to -1. Parameters are
''' positional and ordered differently from the fields. So CRepairReq's New CSpiderGridIDs(2015,
''' 2009, 2010, 2011, 2031, 2012, 2022, 2026, 2035, 2037, 2065) gives IdListe 2015, IdCommande 2009,
''' IdLignes 2010, IdContact 2011, IdAddressDelivery 2031, IdAddressInvoice 2012, IdTransitaire
''' 2022, IdRFDNTab 2026, IDAddressRepair 2035, idInvoice 2037 and idInfosEnvoi 2065. IDLGNOther has
''' no parameter: it starts at 0, not -1, and is the only settable value.
''' </summary>
<Serializable()> Public Class CSpiderGridIDs
    Private m_idListe As Integer
    Private m_idContact As Integer
    Private m_idAddressDelivery As Integer
    Private m_idTransitaire As Integer
    Private m_idAddressInvoice As Integer
    Private m_idCommande As Integer
    Private m_idLignes As Integer
    Private m_idRFDNTab As Integer
    Private m_idAddressRepair As Integer
    Private m_idInvoice As Integer
    Private m_idInfosEnvoi As Integer
    Private m_idLgnOther As Integer

    Sub New(ByVal idListe As Integer, ByVal idCommande As Integer, ByVal idLignes As Integer, Optional ByVal idContact As Integer = -1, Optional ByVal idAddressDelivery As Integer = -1, Optional ByVal idAddressInvoice As Integer = -1, Optional ByVal idTransitaire As Integer = -1, Optional ByVal idRFDNTab As Integer = -1, Optional ByVal idAddressRepair As Integer = -1, Optional ByVal idInvoice As Integer = -1, Optional ByVal idInfosEnvoi As Integer = -1)
        m_idListe = idListe
        m_idAddressDelivery = idAddressDelivery
        m_idAddressInvoice = idAddressInvoice
        m_idTransitaire = idTransitaire
        m_idCommande = idCommande
        m_idLignes = idLignes
        m_idContact = idContact
        m_idRFDNTab = idRFDNTab
        m_idAddressRepair = idAddressRepair
        m_idInvoice = idInvoice
        m_idInfosEnvoi = idInfosEnvoi
    End Sub


    Public ReadOnly Property idInfosEnvoi() As Integer
        Get
            Return m_idInfosEnvoi
        End Get
    End Property

    Public ReadOnly Property idInvoice() As Integer
        Get
            Return m_idInvoice
        End Get
    End Property
    Public ReadOnly Property IdRFDNTab() As Integer
        Get
            Return m_idRFDNTab
        End Get
    End Property


    Public ReadOnly Property IdCommande() As Integer
        Get
            Return m_idCommande
        End Get
    End Property


    ''' <summary>
    ''' Retourne récupérer IDListe de la grille spider qui donne accès à la création de Devis ou de Commande)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property IdListe() As Integer
        Get
            Return m_idListe
        End Get
    End Property

    ''' <summary>
    ''' Retourne IDContact de la grille spider Contact
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property IdContact() As Integer
        Get
            Return m_idContact
        End Get
    End Property

    Public ReadOnly Property IdAddressDelivery() As Integer
        Get
            Return m_idAddressDelivery
        End Get
    End Property

    Public ReadOnly Property IdAddressInvoice() As Integer
        Get
            Return m_idAddressInvoice
        End Get
    End Property

    Public ReadOnly Property IdTransitaire() As Integer
        Get
            Return m_idTransitaire
        End Get
    End Property

    Public ReadOnly Property IdLignes() As Integer
        Get
            Return m_idLignes
        End Get
    End Property
    Public ReadOnly Property IDAddressRepair() As Integer
        Get
            Return m_idAddressRepair

        End Get
    End Property

    Public Property IDLGNOther() As Integer
        Get
            Return m_idLgnOther
        End Get
        Set(ByVal value As Integer)
            m_idLgnOther = value
        End Set
    End Property

End Class
