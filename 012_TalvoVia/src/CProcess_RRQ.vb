Imports DRADEREX_DBTools

''' <summary>
''' Process rooted at an RRQ: RRQ is order 1, RF of the RRQ 2, RO 3, DN and RF of the RO 4 and 5, DN
''' of the RRQ 6.
''' </summary>
<Serializable()> _
Public Class CProcess_RRQ
    Inherits CProcess

    ''' <summary>
    ''' Statuses of a repair requisition (rep_cmdclient) that the delete steps write.
    ''' </summary>
    Public Enum eStatut_RRQ
        closed = Statut.RRQ.ClôturéeSoldée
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
        Dim iddoc_rep_cmdfour As Integer
        iddoc = m_idBaseDoc
        'REP_CMDCLIENT
        AddDocument(New CDeleteDoc_RRQ(iddoc, m_dba, 1)).Load()
        'Looks for RF linked to the RRQ
        iddoc_linked = CType(m_dba.executeRequeteSelectUnique("select idrece from rece where idrep_cmdclient = " & iddoc, -1), Integer)
        If iddoc_linked > 0 Then
            AddDocument(New CDeleteDoc_RF(iddoc_linked, m_dba, 2)).Load()
        End If
        'Looks for RO linked to the RRQ
        iddoc_linked = CType(m_dba.executeRequeteSelectUnique("select id from rep_cmdfour where idrep_cmdclient = " & iddoc, -1), Integer)
        ' iddoc_linked is reused, so the RO id is kept here. When no RO exists it stays 0, and the
        ' RO lookups below run with idrep_cmdfour = 0.
        iddoc_rep_cmdfour = iddoc_linked
        If iddoc_linked > 0 Then
            AddDocument(New CDeleteDoc_RO(iddoc_linked, m_dba, 3)).Load()
        End If
        'Looks for DN linked to the RO
        iddoc_linked = CType(m_dba.executeRequeteSelectUnique("select idexp from exp where idrep_cmdfour = " & iddoc_rep_cmdfour, -1), Integer)
        If iddoc_linked > 0 Then
            AddDocument(New CDeleteDoc_DN(iddoc_linked, m_dba, 4)).Load()
        End If
        'Looks for RF linked to the RO
        iddoc_linked = CType(m_dba.executeRequeteSelectUnique("select idrece from rece where idrep_cmdfour = " & iddoc_rep_cmdfour, -1), Integer)
        If iddoc_linked > 0 Then
            AddDocument(New CDeleteDoc_RF(iddoc_linked, m_dba, 5)).Load()
        End If
        'Looks for DN linked to the RRQ
        iddoc_linked = CType(m_dba.executeRequeteSelectUnique("select idexp from exp where idrep_cmdclient = " & iddoc, -1), Integer)
        If iddoc_linked > 0 Then
            AddDocument(New CDeleteDoc_DN(iddoc_linked, m_dba, 6)).Load()
        End If
    End Sub
#End Region

End Class
