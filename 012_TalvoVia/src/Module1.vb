' Gathers program-wide values and helpers: IdDeviseParDefaut, IDPOIDSDEFAUT, a public CDBAccess
' field, date rounding, TypeDocument family mapping, SQL quoting and DBNull conversion, plus
' cValueHeader pairing a value with a resource key.
Imports DRADEREX_DBTools
Public Module Module1
    Public Const IdDeviseParDefaut As Integer = 2
    ''' <summary>
    ''' One module field for the whole program; nothing here creates or opens it.
    ''' </summary>
    Public spm_dba As CDBAccess
    Public IDPOIDSDEFAUT As Integer = 2

    Public Function toDatePlus1(ByVal dt As DateTime) As DateTime
        ' Drops the time of day before adding one day, so 15:30 on any day gives midnight at the
        ' start of the following day.
        Dim dtval As New DateTime(dt.Year, dt.Month, dt.Day)
        Return dtval.AddDays(1)
    End Function

    ''' <summary>
    ''' Integer division by 100, which drops the remainder. 312 gives 3,
    ''' 399 gives 3, and 250 gives 2.
    ''' </summary>
    Public Function GetFamillyFromTypeDocument(ByVal t As TypeDocument) As eFamilly
        Return CInt(t) \ 100
    End Function

    Function qt(ByVal str As String) As String
        Return CDBAccess.qt(str)
    End Function

    ''' <summary>
    ''' CConvert.ConvertDBNull for the classes that call it without a converter.
    ''' </summary>
    Public Function ConvertDBNull(ByVal Valeur As Object, Optional ByVal Chaine As Object = Nothing) As Object
        Return (New CConvert).ConvertDBNull(Valeur, Chaine)
    End Function
End Module
''' <summary>
''' Fixed once constructed: both fields are set only in the constructor and exposed read-only.
''' </summary>
Public Class cValueHeader
    Private m_value As Object
    Private m_headerResx As String
    Public Sub New(ByVal value As Object, ByVal headerResx As String)
        m_value = value
        m_headerResx = headerResx
    End Sub
    Public ReadOnly Property Value() As Object
        Get
            Return m_value
        End Get
    End Property
    Public ReadOnly Property HeaderResx() As String
        Get
            Return m_headerResx
        End Get
    End Property
End Class
