Imports DRADEREX_DBTools

''' <summary>
''' Process for an RO that has no RRQ or exchange origin. It holds the RO and the DN and RF raised
''' from it.
''' </summary>
<Serializable()> _
Public Class CProcess_RO
    Inherits CProcess

    ''' <summary>
    ''' Statuses of a repair order (rep_cmdfour) that the delete steps write.
    ''' </summary>
    Public Enum eStatut_RepNeuf
        closed_completed = Statut.RO.ClôturéeSoldée
    End Enum

#Region "Constructors"
    Public Sub New(ByVal idBaseDoc As Integer, ByVal dba As CDBAccess)
        MyBase.New(idBaseDoc, dba)
    End Sub
#End Region

#Region "Friend (internal) methods - Inherited from CDeleteProcess"
    Protected Overrides Sub LoadInternal()
        Dim iddoc As Integer
        Dim iddoc_linked As Integer
        iddoc = m_idBaseDoc
        'REP_CMDFOUR
        AddDocument(New CDeleteDoc_RO(iddoc, m_dba, 1)).Load()
        'Looks for DN linked to the RO
        iddoc_linked = CType(m_dba.executeRequeteSelectUnique("select idexp from exp where idrep_cmdfour = " & iddoc, -1), Integer)
        If iddoc_linked > 0 Then
            ' Orders 4 and 5 match those CProcess_RRQ gives to the DN and RF of an RO.
            AddDocument(New CDeleteDoc_DN(iddoc_linked, m_dba, 4)).Load()
        End If
        'Looks for RF linked to the RO
        iddoc_linked = CType(m_dba.executeRequeteSelectUnique("select idrece from rece where idrep_cmdfour = " & iddoc, -1), Integer)
        If iddoc_linked > 0 Then
            AddDocument(New CDeleteDoc_RF(iddoc_linked, m_dba, 5)).Load()
        End If
    End Sub
#End Region

End Class
