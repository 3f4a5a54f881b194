' Removes a repair order (rep_cmdfour) as one step of a delete process. deleteInternal removes
' per-line rows, the lines and the header info tables before the order itself. FindProcess
' resolves the owning process from the requisition or customer exchange the order points to, or
' starts a CProcess_RO when it has neither. updateLinkedDocOnDelete returns those parents to
' awaiting-RO-creation, and the reservation and status methods act on resestock and rep_cmdfour by
' m_id.
Imports DRADEREX_DBTools

<Serializable()> _
Public Class CDeleteDoc_RO
    Inherits CDeleteDoc

#Region "Constructors"
    Public Sub New()
    End Sub
    Public Sub New(ByVal idDocument As Integer, ByVal dba As CDBAccess, ByVal creationOrder As Integer)
        MyBase.New(idDocument, dba, creationOrder)
    End Sub
#End Region

#Region "Internal methods - Inherited from CDeleteDoc"
    Friend Overrides Sub deleteInternal()
        Dim requete As String
        'Delete scrap
        requete = "delete from scrap where idrep_lgncmdfour in (select id from rep_lgncmdfour where iddocparent = " & m_id & ")"
        m_dba.executeRequeteAction(requete, -1)
        'Delete rep_fraislgncmdfour
        requete = "delete from rep_fraislgncmdfour where idrep_lgncmdfour in (select id from rep_lgncmdfour where iddocparent = " & m_id & ")"
        m_dba.executeRequeteAction(requete, -1)
        'DELETE LGNE
        requete = "delete from rep_lgncmdfour where iddocparent = " & m_id
        m_dba.executeRequeteAction(requete, -1)
        'Delete rep_infosrepaircmdfour
        requete = "delete from rep_infosrepaircmdfour where iddocparent = " & m_id
        m_dba.executeRequeteAction(requete, -1)
        'Delete rep_contactcmdfour
        requete = "delete from rep_contactcmdfour where iddocparent = " & m_id
        m_dba.executeRequeteAction(requete, -1)
        'Delete rep_infosdeliverycmdfour
        requete = "delete from rep_infosdeliverycmdfour where iddocparent = " & m_id
        m_dba.executeRequeteAction(requete, -1)
        'Delete rep_infosinvoicecmdfour
        requete = "delete from rep_infosinvoicecmdfour where iddocparent = " & m_id
        m_dba.executeRequeteAction(requete, -1)
        'Delete rep_infostransitairecmdfour
        requete = "delete from rep_infostransitairecmdfour where iddocparent = " & m_id
        m_dba.executeRequeteAction(requete, -1)
        'Delete rep_infosenvoicmdfour
        requete = "delete from rep_infosenvoicmdfour where iddocparent = " & m_id
        m_dba.executeRequeteAction(requete, -1)
        'DELETE DOC
        Dim numdoc As String = CType(m_dba.executeRequeteSelectUnique("select numdoc from rep_cmdfour where id = " & m_id, -1), String)
        Dim IDSite As Integer = CType(m_dba.executeRequeteSelectUnique("select idsite from rep_cmdfour where id=" & m_id, -1), Integer)
        Dim doctype As New CDocType
        Dim idsubtype As Integer
        doctype.setDBAccess(m_dba)
        idsubtype = CType(doctype.getFormatSubTypeDoc("ORD", "BD_RepairRO", IDSite).Tables(0).Rows(0).Item(0), Integer)
        doctype.tryToAnnuleResa(idsubtype, numdoc, 0)

        requete = "delete from rep_cmdfour where id = " & m_id
        m_dba.executeRequeteAction(requete, -1)
    End Sub

    Friend Overrides Function FindProcess() As CProcess
        Dim ds As System.Data.DataSet
        Dim convert As CConvert
        Dim requete As String
        Dim dr As System.Data.DataRow
        'Le process est sauvegardé sur l'une de ces colonnes sauf sur DN et RO
        requete = "select idrep_cmdclient, idexc_cmdclient from rep_cmdfour where id = " & m_id
        ds = m_dba.executeRequeteSelect(requete, -1)
        convert = New CConvert
        dr = ds.Tables(0).Rows(0)
        If convert.ConvertDBNull(dr("idrep_cmdclient"), 0) > 0 Then
            'Retrouve le process à partir de RRQ
            Return (New CDeleteDoc_RRQ(CType(dr("idrep_cmdclient"), Integer), m_dba, 0)).FindProcess
        ElseIf convert.ConvertDBNull(dr("idexc_cmdclient"), 0) > 0 Then
            'retrouve le process à partir de EXCClient
            Return (New CDeleteDoc_EXCClient(CType(dr("idexc_cmdclient"), Integer), m_dba, 0)).FindProcess
        Else
            'Création d'un nouveau process qui contient RO, RF, BL.
            Return New CProcess_RO(m_id, m_dba)
        End If
    End Function

    Friend Overrides Function loadInfos() As CDeleteDoc_Infos
        Dim requete As String
        Dim numdoc As String
        requete = "select numdoc from rep_cmdfour where id = " & m_id
        numdoc = CType(m_dba.executeRequeteSelectUnique(requete, -1), String)
        Return New CDeleteDoc_Infos(m_id, numdoc, m_creationOrder, CDeleteDoc_Infos.eTypeDocument.RO)
    End Function

    Friend Overrides Sub updateLinkedDocOnDelete()
        Dim requete As String
        ' Both resets go through a subquery on this order, and a null link matches no row. The
        ' customer exchange always gets the EXC_Stock status without its type being checked;
        ' CProcess_EXC loads an RO only for stock exchanges.
        requete = "update rep_cmdclient set idstatut = " & Statut.RRQ.EnAttenteDeCreationRO & " where id = (select idrep_cmdclient from rep_cmdfour where id = " & m_id & ")"
        m_dba.executeRequeteAction(requete, -1)

        requete = "update exc_cmdclient set idstatut = " & Statut.EXC_Stock.EnAttenteDeCreationRO & " where id = (select idexc_cmdclient from rep_cmdfour where id = " & m_id & ")"
        m_dba.executeRequeteAction(requete, -1)

    End Sub

    Friend Overrides Sub updateResaOnDelete()
        'Delete Resa for lines belonging to the RO
        Dim requete As String = "delete from resestock where idrep_lgncmdfour in (select id from rep_lgncmdfour where iddocparent = " & m_id & ")"
        m_dba.executeRequeteAction(requete, -1)
    End Sub

    Friend Overrides Sub deleteResaOnCloture()
        'Delete Resa for lines belonging to  RO
        Dim requete As String = "delete from resestock where idrep_lgncmdfour in (select id from rep_lgncmdfour where iddocparent = " & m_id & ")"
        m_dba.executeRequeteAction(requete, -1)
    End Sub

    Friend Overrides Sub updateStatutAsClosedNotSettled()
        ' Unlike a receipt, a repair order records its own closed-not-settled state here.
        Dim requete As String = "update rep_cmdfour set idstatut = " & Statut.RO.ClôturéeNonSoldée & " where id = " & m_id
        m_dba.executeRequeteAction(requete, -1)
    End Sub
#End Region

End Class
