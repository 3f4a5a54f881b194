' Removes a receipt (rece) as one step of a delete process. deleteInternal clears the rows hanging
' off the receipt lines, then the lines, then the receipt itself. FindProcess follows whichever
' parent order the receipt records and asks that parent's CDeleteDoc for the process.
' updateLinkedDocOnDelete puts that parent back to an awaiting status, and the reservation methods
' remove stock reservations on the receipt lines. Every query is built by concatenating m_id and
' runs through the shared m_dba.
Imports DRADEREX_DBTools

<Serializable()> _
Public Class CDeleteDoc_RF
    Inherits CDeleteDoc

#Region "Constructors"
    Public Sub New(ByVal idDocument As Integer, ByVal dba As CDBAccess, ByVal creationOrder As Integer)
        MyBase.New(idDocument, dba, creationOrder)
    End Sub
    Public Sub New()
    End Sub
#End Region

#Region "Internal methods - Inherited from CDeleteDoc"
    Friend Overrides Sub deleteInternal()
        Dim requete As String
        'delete ES
        requete = "delete from es where idlgne in (select idlgne from lgne where idrece = " & m_id & ")"
        m_dba.executeRequeteAction(requete, -1)
        'Delete SE
        requete = "delete from se where idlgne in (select idlgne from lgne where idrece = " & m_id & ")"
        m_dba.executeRequeteAction(requete, -1)
        'Delete Resa
        requete = "delete from resestock where idlgne in (select idlgne from lgne where idrece = " & m_id & ")"
        m_dba.executeRequeteAction(requete, -1)
        'Delete LGNE
        requete = "delete from lgne where idrece = " & m_id
        m_dba.executeRequeteAction(requete, -1)
        'Delete DOC
        Dim numdoc As String = CType(m_dba.executeRequeteSelectUnique("select numdoc from rece where idrece = " & m_id, -1), String)
        Dim IDSite As Integer = CType(m_dba.executeRequeteSelectUnique("select idsite from rece where idrece =" & m_id, -1), Integer)
        Dim doctype As New CDocType
        Dim idsubtype As Integer
        doctype.setDBAccess(m_dba)
        idsubtype = CType(doctype.getFormatSubTypeDoc("ORD", "BD_Receipt", IDSite).Tables(0).Rows(0).Item(0), Integer)
        doctype.tryToAnnuleResa(idsubtype, numdoc, 0)

        requete = "delete from rece where idrece = " & m_id
        m_dba.executeRequeteAction(requete, -1)
    End Sub
    Friend Overrides Function FindProcess() As CProcess
        Dim ds As System.Data.DataSet
        Dim convert As CConvert
        Dim requete As String
        Dim dr As System.Data.DataRow
        'Le process est sauvegardé sur l'une de ces colonnes sauf sur DN
        requete = "select idrep_cmdclient, idrep_cmdfour, idexc_cmdclient, idexc_cmdfour from rece where idrece = " & m_id
        ds = m_dba.executeRequeteSelect(requete, -1)
        convert = New CConvert
        dr = ds.Tables(0).Rows(0)
        If convert.ConvertDBNull(dr("idrep_cmdclient"), 0) > 0 Then
            'Retrouve le process à partir de RRQ
            FindProcess = (New CDeleteDoc_RRQ(CType(dr("idrep_cmdclient"), Integer), m_dba, 0)).FindProcess
        ElseIf convert.ConvertDBNull(dr("idrep_cmdfour"), 0) > 0 Then
            'retrouve le process à partir de RO
            FindProcess = (New CDeleteDoc_RO(CType(dr("idrep_cmdfour"), Integer), m_dba, 0)).FindProcess
        ElseIf convert.ConvertDBNull(dr("idexc_cmdclient"), 0) > 0 Then
            'retrouve le process à partir de EXCClient
            FindProcess = (New CDeleteDoc_EXCClient(CType(dr("idexc_cmdclient"), Integer), m_dba, 0)).FindProcess
        ElseIf convert.ConvertDBNull(dr("idexc_cmdfour"), 0) > 0 Then
            'retrouve le process à partir de EO
            FindProcess = (New CDeleteDoc_EO(CType(dr("idexc_cmdfour"), Integer), m_dba, 0)).FindProcess
        Else
            ' When no parent link is set, the function result is never assigned, so Nothing is
            ' returned.
            dr = Nothing
        End If
    End Function
    Friend Overrides Function loadInfos() As CDeleteDoc_Infos
        Dim requete As String
        Dim numdoc As String
        requete = "select numdoc from rece where idrece = " & m_id
        numdoc = CType(m_dba.executeRequeteSelectUnique(requete, -1), String)
        Return New CDeleteDoc_Infos(m_id, numdoc, m_creationOrder, CDeleteDoc_Infos.eTypeDocument.RF)
    End Function
    Friend Overrides Sub updateLinkedDocOnDelete()
        Dim idtype As Integer
        Dim idStatut As Integer
        Dim requete As String
        ' Each parent is reset through a subquery on this receipt. When the link column is null,
        ' id = null matches no row, so only the parent that is actually linked changes.
        requete = "update rep_cmdclient set idstatut = " & Statut.RRQ.EnAttenteDeReception & " where id = (select idrep_cmdclient from rece where idrece = " & m_id & ")"
        m_dba.executeRequeteAction(requete, -1)

        requete = "update rep_cmdfour set idstatut = " & Statut.RO.EnAttenteDeRetour & " where id = (select idrep_cmdfour from rece where idrece = " & m_id & ")"
        m_dba.executeRequeteAction(requete, -1)

        requete = "update exc_cmdfour set idstatut = " & Statut.EO.EnAttenteDeReception & " where id = (select idexc_cmdfour from rece where idrece = " & m_id & ")"
        m_dba.executeRequeteAction(requete, -1)

        ' The left join plus isnull turn a missing customer exchange into 0. Types 1 and 3 get the
        ' stock status and types 2 and 4 the vendor status, the same split CProcess_EXC uses. Any
        ' other value throws before the update runs. Example: idexctype 4 gives
        ' EXC_Vendor.EnAttenteDeReception.
        requete = "select isnull(idexctype,0) from rece left join exc_cmdclient on exc_cmdclient.id = rece.idexc_cmdclient where idrece = " & m_id & ""
        idtype = CType(m_dba.executeRequeteSelectUnique(requete, -1), Integer)
        If idtype = 0 Then
            'sup allemand
        ElseIf idtype = 1 Or idtype = 3 Then
            'cb
            idStatut = Statut.EXC_Stock.EnAttenteDeReception
        ElseIf idtype = 2 Or idtype = 4 Then
            'wac

            idStatut = Statut.EXC_Vendor.EnAttenteDeReception

        Else
            Throw New Exception("CTreeElementBase_DN.updateLinkedDocs : idType '" & idtype & "' non géré.")
        End If

        ' For type 0, idStatut keeps its default of 0. With no exchange linked, the subquery
        ' yields null and no row is updated.
        requete = "update exc_cmdclient set idstatut = " & idStatut & " where id = (select idexc_cmdclient from rece where idrece = " & m_id & ")"
        m_dba.executeRequeteAction(requete, -1)

    End Sub

    Friend Overrides Sub updateResaOnDelete()
        ' This is the same delete as the resestock step of deleteInternal. It only finds rows
        ' while the lgne lines of the receipt still exist.
        Dim requete As String = "delete from resestock where idlgne in (select idlgne from lgne where idrece = " & m_id & ")"
        m_dba.executeRequeteAction(requete, -1)
    End Sub

    Friend Overrides Sub deleteResaOnCloture()
        updateResaOnDelete()
    End Sub

    Friend Overrides Sub updateStatutAsClosedNotSettled()
        'nothing to do for RF
    End Sub
#End Region

End Class
