Imports DRADEREX_DBTools

''' <summary>
''' Collects the documents of an exchange chain, starting from an exc_cmdclient row. Each creation
''' order gives a document's position in the chain.
''' </summary>
<Serializable()> _
Public Class CProcess_EXC
    Inherits CProcess

    ''' <summary>
    ''' Statuses of an exchange order (exc_cmdfour) that the delete steps write.
    ''' </summary>
    Public Enum eStatut_EO
        Cloture = Statut.EO.ClôturéeSoldée
        CloturedNotSettled = Statut.EO.ClôturéeNonSoldée
    End Enum

    ''' <summary>
    ''' Statuses of the customer exchange (exc_cmdclient) of a vendor exchange that the delete steps
    ''' write.
    ''' </summary>
    Public Enum eStatut_EXCClient
        Cloture = Statut.EXC_Vendor.ClôturéeSoldée
        DealLostByWe = Statut.EXC_Vendor.ClôturéeNonAcceptée
    End Enum

#Region "Constructors"
    Public Sub New(ByVal idBaseDoc As Integer, ByVal dba As CDBAccess)
        MyBase.New(idBaseDoc, dba)
    End Sub
#End Region

#Region "Friend (internal) methods - Inherited from CDeleteProcess"
    ''' <summary>
    ''' The exchange request is always added first, with order 1. idexctype 1 or 3 selects the stock
    ''' path, and 2 or 4 the vendor path. Any other value throws.
    ''' </summary>
    Protected Overrides Sub LoadInternal()
        Dim requete As String
        Dim iddoc, idexctype As Integer
        iddoc = m_idBaseDoc
        'EXC_CMDClient
        AddDocument(New CDeleteDoc_EXCClient(iddoc, m_dba, 1)).Load()
        'retrouve le type de l'exchange et détermine s'il s'agit d'un exchange stock ou vendor
        requete = "select idexctype from exc_cmdclient where id = " & iddoc
        idexctype = CType(m_dba.executeRequeteSelectUnique(requete, -1), Integer)
        If idexctype = 1 Or idexctype = 3 Then
            loadStock()
        ElseIf idexctype = 2 Or idexctype = 4 Then
            loadVendor()
        Else
            Throw New Exception("CProcess_FER.Load : idexctype '" & idexctype & "' non géré.")
        End If
    End Sub

    ''' <summary>
    ''' Stock path: DN of the exchange is order 2, RF of the exchange 3, RO 4, DN of the RO 5, RF of
    ''' the RO 6. An id of 0 or less means no document, and that step is skipped.
    ''' </summary>
    Private Sub loadStock()
        Dim iddoc As Integer
        iddoc = m_idBaseDoc
        Dim iddoc_exp As Integer
        'Looks for DN added linked to the Exchange
        iddoc_exp = CType(m_dba.executeRequeteSelectUnique("select idexp from exp where idexc_cmdclient = " & iddoc, -1), Integer)
        If iddoc_exp > 0 Then
            AddDocument(New CDeleteDoc_DN(iddoc_exp, m_dba, 2)).Load()
        End If
        'EXC_CMDClient,EXC_CMDFOUR ; ID_DN et ID_RF
        Dim iddoc_rece As Integer
        Dim iddoc_rep_cmdfour As Integer
        'Looks for RF added linked to the Exchange
        iddoc_rece = CType(m_dba.executeRequeteSelectUnique("select idrece from rece where idexc_cmdclient = " & iddoc, -1), Integer)
        If iddoc_rece > 0 Then
            AddDocument(New CDeleteDoc_RF(iddoc_rece, m_dba, 3)).Load()
        End If

        'récupére les RO
        iddoc_rep_cmdfour = CType(m_dba.executeRequeteSelectUnique("select id from rep_cmdfour where idexc_cmdclient = " & iddoc, -1), Integer)
        If iddoc_rep_cmdfour > 0 Then
            AddDocument(New CDeleteDoc_RO(iddoc_rep_cmdfour, m_dba, 4)).Load()
        End If

        'Récupère les DN
        iddoc_exp = CType(m_dba.executeRequeteSelectUnique("select idexp from exp where idrep_cmdfour = " & iddoc_rep_cmdfour, -1), Integer)
        If iddoc_exp > 0 Then
            AddDocument(New CDeleteDoc_DN(iddoc_exp, m_dba, 5)).Load()
        End If

        'Récupère les RF
        iddoc_rece = CType(m_dba.executeRequeteSelectUnique("select idrece from rece where idrep_cmdfour = " & iddoc_rep_cmdfour, -1), Integer)
        If iddoc_rece > 0 Then
            AddDocument(New CDeleteDoc_RF(iddoc_rece, m_dba, 6)).Load()
        End If

    End Sub

    ''' <summary>
    ''' Vendor path: EO is order 2, RF of the EO 3, DN of the exchange 4, RF of the exchange 5, DN
    ''' of the EO 6. An id of 0 or less means no document, and that step is skipped.
    ''' </summary>
    Private Sub loadVendor()
        Dim iddoc As Integer
        iddoc = m_idBaseDoc
        'EXC_CMDClient,EXC_CMDFOUR ; ID_DN et ID_RF
        Dim iddoc_rece As Integer
        Dim iddoc_exp As Integer
        Dim iddoc_exc_cmdfour As Integer
        'Looks for EXC_CMDFOUR added linked to the Exchange
        iddoc_exc_cmdfour = CType(m_dba.executeRequeteSelectUnique("select id from exc_cmdfour where idexc_cmdclient = " & iddoc, -1), Integer)
        If iddoc_exc_cmdfour > 0 Then
            AddDocument(New CDeleteDoc_EO(iddoc_exc_cmdfour, m_dba, 2)).Load()
        End If
        'Looks for RF added linked to the EO
        iddoc_rece = CType(m_dba.executeRequeteSelectUnique("select idrece from rece where idexc_cmdfour = " & iddoc_exc_cmdfour, -1), Integer)
        If iddoc_rece > 0 Then
            AddDocument(New CDeleteDoc_RF(iddoc_rece, m_dba, 3)).Load()
        End If
        'Looks for DN added linked to the Exchange
        iddoc_exp = CType(m_dba.executeRequeteSelectUnique("select idexp from exp where idexc_cmdclient = " & iddoc, -1), Integer)
        If iddoc_exp > 0 Then
            AddDocument(New CDeleteDoc_DN(iddoc_exp, m_dba, 4)).Load()
        End If
        'Looks for RF added linked to the Exchange
        iddoc_rece = CType(m_dba.executeRequeteSelectUnique("select idrece from rece where idexc_cmdclient = " & iddoc, -1), Integer)
        If iddoc_rece > 0 Then
            AddDocument(New CDeleteDoc_RF(iddoc_rece, m_dba, 5)).Load()
        End If
        'Looks for DN added linked to the EO
        iddoc_exp = CType(m_dba.executeRequeteSelectUnique("select idexp from exp where idexc_cmdfour = " & iddoc_exc_cmdfour, -1), Integer)
        If iddoc_exp > 0 Then
            AddDocument(New CDeleteDoc_DN(iddoc_exp, m_dba, 6)).Load()
        End If
    End Sub

#End Region

End Class
