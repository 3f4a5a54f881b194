''' <summary>
''' Holds one stock import line as plain data: a PN string with its quantity, a unit of measure
''' given both as a numeric IDUOM and as UOM text, and SN and BN strings. Every property reads and
''' writes its backing field directly with no checks. The class is marked Serializable and every
''' field is a String or a Decimal, so instances serialize by value.
''' </summary>
<Serializable()> _
Public Class CStockImportPN

   
#Region "Attributes"
    Private m_pn As String
    Private m_qty As Decimal
    Private m_IDUOM As Decimal
    Private m_UOM As String
    Private m_sn As String
    Private m_bn As String

#End Region

#Region "Properties"
    Public Property PN() As String
        Get
            Return Me.m_pn
        End Get
        Set(ByVal value As String)
            Me.m_pn = value
        End Set
    End Property

    Public Property Qty() As Decimal
        Get
            Return Me.m_qty
        End Get
        Set(ByVal value As Decimal)
            Me.m_qty = value
        End Set
    End Property

    ''' <summary>
    ''' Nothing in this class checks that IDUOM and UOM describe the same unit.
    ''' </summary>
    Public Property IDUOM() As Decimal
        Get
            Return Me.m_IDUOM
        End Get
        Set(ByVal value As Decimal)
            Me.m_IDUOM = value
        End Set
    End Property

    Public Property UOM() As String
        Get
            Return Me.m_UOM
        End Get
        Set(ByVal value As String)
            Me.m_UOM = value
        End Set
    End Property


    Public Property SN() As String
        Get
            Return Me.m_sn
        End Get
        Set(ByVal value As String)
            Me.m_sn = value
        End Set
    End Property

    Public Property BN() As String
        Get
            Return Me.m_bn
        End Get
        Set(ByVal value As String)
            Me.m_bn = value
        End Set
    End Property

#End Region

    
End Class
