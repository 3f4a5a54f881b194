' Document server built on CDocServer with TBL_Test_FactureRow as header row, plus a separate
' lines dataset that this class loads and saves itself. Both constructors pass
' ETypeDocument.RepairRequisition and the same three grid ids; the second one also passes the
' document id to work on. save writes the header through saveCommande first, then the lines keyed
' by IDDocument, and returns both results in one CSaveReturn. The header and lines datasets each
' get AcceptChanges separately, in acceptChanges and endEdit.
Imports PeldeRex
Imports AMS_DBTools


Public Class CTestFacture
    Inherits CDocServer(Of dts_testfacture, dts_testfacture.TBL_Test_FactureRow, dts_testListeFacture)

    ''' <summary>
    ''' Starts as an empty lines dataset, so Ligne is not Nothing before loadLine unless Nothing is
    ''' assigned through the property.
    ''' </summary>
    Private m_dtsLignes As New dts_testLgnFacture

    Public Sub New()
        MyBase.New(ETypeDocument.RepairRequisition, New CSpiderGridIDs(2165, 2163, 2164), 0)

    End Sub

    Public Sub New(ByVal idDocument As Integer)
        MyBase.New(ETypeDocument.RepairRequisition, New CSpiderGridIDs(2165, 2163, 2164), 0, idDocument)
    End Sub

    Friend Overrides Function closeDocument() As String
    End Function

    Protected Overrides Sub getNewNumdoc(ByVal idUser As Integer, ByVal idsite As Integer)
    End Sub

    Protected Overrides Function getNumdocInfos() As CNumdocInfos
    End Function

    Protected Overrides Property IDCMD() As Integer
        Get
            Return CMD.ID
        End Get
        Set(ByVal value As Integer)
            CMD.ID = value
        End Set
    End Property

    Protected Overrides Function isIDCmdNull() As Boolean
        Return CMD.IsIDNull
    End Function

    Public Overrides Sub acceptChanges()
        MyBase.acceptChanges()
        If (Not CMD Is Nothing) Then
            CMD.AcceptChanges()
        End If
    End Sub

    ''' <summary>
    ''' Calls AcceptChanges on the lines dataset once the base edit has ended, which clears the row
    ''' states of pending line edits.
    ''' </summary>
    Public Overrides Sub endEdit()
        MyBase.endEdit()
        If (Not Ligne Is Nothing) Then
            Ligne.AcceptChanges()
        End If
    End Sub

    Friend Overridable Sub loadLine()
        Dim dataAdapter As New CDataSetAdapter(m_spiderIds.IdLignes, m_dbAccess)
        ' A new dataset replaces the old one rather than being cleared, so its first table holds
        ' only the rows that the IdLignes grid returns for IDDocument.
        m_dtsLignes = New dts_testLgnFacture
        dataAdapter.load(m_dtsLignes.Tables(0), IDDocument)
    End Sub

    Public Property Ligne() As dts_testlgnfacture
        Get
            Return Me.m_dtsLignes
        End Get
        Set(ByVal value As dts_testlgnfacture)
            m_dtsLignes = value
        End Set
    End Property

    Friend Overrides Function save(ByVal idUser As Integer) As CSaveReturn
        Dim sr As New CSaveReturn
        sr.idCmd = saveCommande(idUser)
        sr.idLgns = saveLignes(idUser)
        Return sr
    End Function

    ''' <summary>
    ''' Sauvegarde les lignes de la facture
    ''' </summary>
    Friend Overridable Function saveLignes(ByVal iduser As Integer) As ArrayList
        Dim listeId As ArrayList
        ' With no lines dataset there is nothing to write, and save then stores Nothing as idLgns.
        If (m_dtsLignes Is Nothing) Then Return Nothing
        Dim dataAdapter As New CDataSetAdapter(m_spiderIds.IdLignes, m_dbAccess)
        ' Registers this document as an observer of the adapter's requests before the save runs,
        ' so it is in place for every request the save issues.
        dataAdapter.addRequeteObservateur(Me)
        listeId = dataAdapter.save(iduser, m_dtsLignes.Tables(0), CStr(IDDocument))
        Return listeId
    End Function
End Class
