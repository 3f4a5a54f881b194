' Describes one kit entry with identifiers, quantities and a bindable list of sub-elements, and
' lets equal kits be merged. Equality ignores the header fields and compares only the sub-element
' lists, which must have the same count with each element of one found in the other by
' CKITMaking_SE.Equals, that is by IDLGNS. AddQte relies on that match to add quantities element
' by element.
Namespace KIT
<Serializable()> _
Public Class CKITMaking_KIT
    Private m_idRef As Integer
    Public Property IDREF() As Integer
        Get
            Return Me.m_idRef
        End Get
        Set(ByVal value As Integer)
            Me.m_idRef = value
        End Set
    End Property
    Private m_pn As String
    Public Property PN() As String
        Get
            Return Me.m_pn
        End Get
        Set(ByVal value As String)
            Me.m_pn = value
        End Set
    End Property

    Private m_serialized As Boolean
    Public Property Serialized() As Boolean
        Get
            Return Me.m_serialized
        End Get
        Set(ByVal value As Boolean)
            Me.m_serialized = value
        End Set
    End Property

    Private m_sn As String
    Public Property SN() As String
        Get
            Return Me.m_sn
        End Get
        Set(ByVal value As String)
            Me.m_sn = value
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

    ''' <summary>
    ''' Created with the instance, so SE is an empty list rather than Nothing unless the setter
    ''' replaces it.
    ''' </summary>
    Private m_se As CKITMaking_SEList = New CKITMaking_SEList
    Public Property SE() As CKITMaking_SEList
        Get
            Return Me.m_se
        End Get
        Set(ByVal value As CKITMaking_SEList)
            Me.m_se = value
        End Set
    End Property

    Private m_index As Integer
    Public Property Index() As Integer
        Get
            Return Me.m_index
        End Get
        Set(ByVal value As Integer)
            Me.m_index = value
        End Set
    End Property

    Private m_qte As Integer
    Public Property Qte() As Integer
        Get
            Return Me.m_qte
        End Get
        Set(ByVal value As Integer)
            Me.m_qte = value
        End Set
    End Property

    Public Overrides Function Equals(ByVal obj As Object) As Boolean

        If Not (TypeOf obj Is CKITMaking_KIT) Then Return False

        Dim k As CKITMaking_KIT = CType(obj, CKITMaking_KIT)
        ' Two kits with empty lists pass both checks and count as equal.
        If Me.SE.Count <> k.SE.Count Then Return False

        For Each s As CKITMaking_SE In Me.SE
            If Not k.SE.Contains(s) Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' Throws when the kits are not equal. Qte adds up, for example 2 plus 3 gives 5, and each own
    ''' element's QTE grows by the QtePerKit of the element in k with the same IDLGNS, found through
    ''' IndexOf, so QTE 4 plus QtePerKit 2 gives 6.
    ''' </summary>
    Public Sub AddQte(ByVal k As CKITMaking_KIT)
        If Me.Equals(k) = False Then Throw New Exception
        Me.Qte = Me.Qte + k.Qte
        For Each s As CKITMaking_SE In Me.SE
            ' CKITMaking_SE is a class, so this local refers to the list item itself and the
            ' change stays in the list.
            Dim se As CKITMaking_SE = s
            se.QTE = se.QTE + k.SE.Item(k.SE.IndexOf(s)).QtePerKit
        Next
    End Sub

End Class

End Namespace
