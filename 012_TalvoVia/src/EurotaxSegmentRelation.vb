Imports System.Data.SqlClient

''' <summary>
''' Marked serializable so the .NET formatters can persist or transfer all three private fields; the
''' empty constructor below leaves PN as Nothing, IDREF as 0 and ISFound as False until the
''' properties are set.
''' </summary>
<Serializable()> _
Public Class CPriceList_PN
    Private m_pn As String
    Private m_idref As Integer
    Private m_isFound As Boolean

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Sets all three fields in one call without checks, so a Nothing PN or any integer IDREF is
    ''' stored as given.
    ''' </summary>
    Public Sub New(ByVal pn As String, ByVal idref As Integer, ByVal isFound As Boolean)
        m_pn = pn
        m_idref = idref
        m_isFound = isFound
    End Sub

    Public Property PN() As String
        Get
            Return m_pn
        End Get
        Set(ByVal value As String)
            m_pn = value
        End Set
    End Property

    Public Property IDREF() As Integer
        Get
            Return m_idref
        End Get
        Set(ByVal value As Integer)
            m_idref = value
        End Set
    End Property

    Public Property ISFound() As Boolean
        Get
            Return m_isFound
        End Get
        Set(ByVal value As Boolean)
            m_isFound = value
        End Set
    End Property
End Class

''' <summary>
''' Each counter starts at 0 because no constructor is declared; the setters overwrite rather than
''' add, so callers must read, increment and write back.
''' </summary>
<Serializable()> _
Public Class CPriceList_Result

    Private m_removed As Integer
    Private m_added As Integer
    Private m_updated As Integer

    Public Property Removed() As Integer
        Get
            Return m_removed
        End Get
        Set(ByVal value As Integer)
            m_removed = value
        End Set
    End Property

    Public Property Added() As Integer
        Get
            Return m_added
        End Get
        Set(ByVal value As Integer)
            m_added = value
        End Set
    End Property

    Public Property Updated() As Integer
        Get
            Return m_updated
        End Get
        Set(ByVal value As Integer)
            m_updated = value
        End Set
    End Property

End Class
