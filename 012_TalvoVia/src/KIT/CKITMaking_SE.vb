' Holds one kit sub-element with reference, line and reception ids, quantities and text values.
' Equals compares IDLGNS alone, so BindingList lookups such as Contains and IndexOf in
' CKITMaking_KIT find an element by that value even when its quantities or text differ.
Namespace KIT
<Serializable()> _
Public Class CKITMaking_SE
#Region "parameters"
    Private m_idRef As Integer
    Public Property IDREF() As Integer
        Get
            Return Me.m_idRef
        End Get
        Set(ByVal value As Integer)
            Me.m_idRef = value
        End Set
    End Property

    Private m_PN As String
    Public Property PN() As String
        Get
            Return Me.m_PN
        End Get
        Set(ByVal value As String)
            Me.m_PN = value
        End Set
    End Property

    Private m_idlgns As Integer
    Public Property IDLGNS() As Integer
        Get
            Return Me.m_idlgns
        End Get
        Set(ByVal value As Integer)
            Me.m_idlgns = value
        End Set
    End Property

    ''' <summary>
    ''' Running quantity that CKITMaking_KIT.AddQte increases for each merged kit.
    ''' </summary>
    Private m_qte As Decimal
    Public Property QTE() As Decimal
        Get
            Return Me.m_qte
        End Get
        Set(ByVal value As Decimal)
            Me.m_qte = value
        End Set
    End Property

    ''' <summary>
    ''' Amount added to the matching element's QTE each time AddQte merges a kit.
    ''' </summary>
    Private m_qtePerKit As Decimal
    Public Property QtePerKit() As Decimal
        Get
            Return Me.m_qtePerKit
        End Get
        Set(ByVal value As Decimal)
            Me.m_qtePerKit = value
        End Set
    End Property


    Private m_SN As String
    Public Property SN() As String
        Get
            Return Me.m_SN
        End Get
        Set(ByVal value As String)
            Me.m_SN = value
        End Set
    End Property

    Private m_RECE As String
    Public Property RECE() As String
        Get
            Return Me.m_RECE
        End Get
        Set(ByVal value As String)
            Me.m_RECE = value
        End Set
    End Property


    Private m_BN As String
    Public Property BN() As String
        Get
            Return Me.m_BN
        End Get
        Set(ByVal value As String)
            Me.m_BN = value
        End Set
    End Property
#End Region

#Region "Interface Public"
    Private m_idRece As Integer
    Public Property IDRece() As Integer
        Get
            Return Me.m_idRece
        End Get
        Set(ByVal value As Integer)
            Me.m_idRece = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Two new instances both have IDLGNS 0 and therefore count as equal; any argument that is not
    ''' a CKITMaking_SE, Nothing included, gives False.
    ''' </summary>
    Public Overrides Function Equals(ByVal obj As Object) As Boolean

        If Not (TypeOf obj Is CKITMaking_SE) Then Return False
        Dim s As CKITMaking_SE = CType(obj, CKITMaking_SE)
        Return s.IDLGNS = Me.IDLGNS
    End Function

End Class

End Namespace
