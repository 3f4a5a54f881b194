' Holds one server-side document as a typed DataSet whose first table carries a single header row,
' and loads, saves, numbers and lists it through CDataSetAdapter and grid descriptors found by the
' spider grid ids. The constructors run init, which builds the dataset, adds that row with the
' optional ID and a default status, and accepts changes so a fresh document reports no
' modifications. saveCommande writes the row, takes back the ID the database settled on, calls the
' linked-document hook and then records the document number in the numdoc table. setDBAccess must
' be called before the members that use m_dbAccess, while getNumdocFromId opens a connection of
' its own. Most Friend members have a public twin that implements IDocServer and only forwards the
' call.
Imports DRADEREX.DocumentFactory
Imports DRADEREX.Tools
Imports DRADEREX.DocumentFactory.MAD
Imports DRADEREX.DocumentFactory.WO
Imports DRADEREX.DocumentFactory.REPAIR
Imports DRADEREX.DocumentFactory.SRV


Imports DRADEREX_DBTools
Imports PeldeRex

''' <summary>
''' Both dataset type parameters need a parameterless constructor that yields a table at index 0,
''' and typeRowCmd must be the row type of the command table because CMD and init cast to it. The
''' class is serializable but m_dbAccess is not, so a deserialized copy needs setDBAccess again.
''' </summary>
<Serializable()> _
Public MustInherit Class CDocServer(Of typeDtsCmd As {New, Global.System.Data.DataSet}, typeRowCmd As Global.System.Data.DataRow, typeDtsListe As {New, Global.System.Data.DataSet})
    Implements IRequeteObservateur, ICloneable, IDocServer

	''' <summary>
	''' Zero means the document has no ID yet; init writes the ID column only when this is nonzero,
	''' and saveCommande replaces it with the value from CIDAffecter.ReAffect.
	''' </summary>
	Protected m_idDocument As Integer
	Public Property IDDocument() As Integer Implements IDocServer.IDDocument
		Get
			Return m_idDocument
		End Get
		Set(ByVal value As Integer)
			m_idDocument = value
		End Set
	End Property

	Protected m_dtsCommande As typeDtsCmd
	Public Property Dataset() As typeDtsCmd
		Get
			Return Me.m_dtsCommande
		End Get
		Set(ByVal value As typeDtsCmd)
			Me.m_dtsCommande = value
		End Set
	End Property

	Public ReadOnly Property CMD() As typeRowCmd
		Get
			' Casts the first row of the first table, so it throws if that table is empty, for
			' example after the Dataset setter installs a dataset with no rows.
			Return CType(m_dtsCommande.Tables(0).Rows(0), typeRowCmd)
		End Get
	End Property
	Protected m_spiderIds As CSpiderGridIDs
	Public ReadOnly Property SpiderGridIds() As CSpiderGridIDs
		Get
			Return Me.m_spiderIds
		End Get
	End Property

	Protected MustOverride Function isIDCmdNull() As Boolean
	Protected Overridable Sub notifier(ByVal requete As String, ByVal time As Integer) Implements IRequeteObservateur.notifier
	End Sub
	Protected MustOverride Property IDCMD() As Integer
	Protected MustOverride Sub getNewNumdoc(ByVal idUser As Integer, ByVal idsite As Integer)
    ''' <summary>
    ''' Returning Nothing, or an object whose idFormat is below zero, makes saveCommande skip the
    ''' numdoc table.
    ''' </summary>
    Protected MustOverride Function getNumdocInfos() As CNumdocInfos

	''' <summary>
	''' Not serialized, so it is Nothing after deserialization until setDBAccess runs; clones share
	''' the same reference.
	''' </summary>
	<NonSerialized()> _
	Protected m_dbAccess As CDBAccess

	''' <summary>
	''' Empty observer callbacks from IRequeteObservateur that subclasses override to react to row
	''' inserts, updates and deletes.
	''' </summary>
	Friend Overridable Sub on_afterInsert(ByVal r As Global.System.Data.DataRow) Implements IRequeteObservateur.on_afterInsert

	End Sub
	Friend Overridable Sub on_afterUpdate(ByVal r As Global.System.Data.DataRow) Implements IRequeteObservateur.on_afterUpdate
	End Sub

	Friend Overridable Sub on_beforeDelete(ByVal r As Global.System.Data.DataRow) Implements IRequeteObservateur.on_beforeDelete
	End Sub

    ''' <summary>
    ''' Leaves m_idDocument at 0, so init adds a header row without writing the ID column.
    ''' </summary>
    Public Sub New(ByVal typeDocumentRepair As ETypeDocument, ByVal spiderIds As CSpiderGridIDs, ByVal idStatutDefault As Integer)
        init(typeDocumentRepair, spiderIds, idStatutDefault)
    End Sub

    Public Sub New(ByVal typeDocumentRepair As ETypeDocument, ByVal spiderids As CSpiderGridIDs, ByVal idStatutDefault As Integer, ByVal idDocument As Integer)
        MyBase.New()
        ' Must run before init, which reads IDDocument to decide whether to write the ID column.
        m_idDocument = idDocument
        init(typeDocumentRepair, spiderids, idStatutDefault)
    End Sub

    Protected Overridable Sub init(ByVal typeDocumentRepair As ETypeDocument, ByVal spiderIds As CSpiderGridIDs, ByVal idStatutDefault As Integer)
        m_spiderIds = spiderIds
        m_dtsCommande = New typeDtsCmd()
        Dim cmd As typeRowCmd = CType(m_dtsCommande.Tables(0).NewRow(), typeRowCmd)
        If Me.IDDocument <> 0 Then cmd("ID") = Me.IDDocument
        cmd("idstatut") = idStatutDefault
        m_dtsCommande.Tables(0).Rows.Add(cmd)
        ' Marks the new row Unchanged, so isModified returns False straight after construction and
        ' only later edits show up in GetChanges.
        m_dtsCommande.AcceptChanges()
    End Sub


    Public Function Clone() As Object Implements System.ICloneable.Clone
        ' MemberwiseClone is a shallow copy: the clone shares m_dtsCommande, m_spiderIds and
        ' m_dbAccess with the original, so editing the clone's dataset edits the original's too.
        Return Me.MemberwiseClone
    End Function

    'Methodes declarees dans IServerDocument
    Friend Overridable Sub load()
        Me.loadGeneralInfos()
    End Sub

    Sub Load1() Implements IDocServer.load
        load()
    End Sub

    Friend Sub loadGeneralInfos()
        ' PAR_ID filtering over the command grid loads the record whose ID equals IDDocument into
        ' the first table.
        Dim adapter As New CDataSetAdapter(m_spiderIds.IdCommande, m_dbAccess, CAllGridDescriptor.getInstance, CDataSetAdapter.ETypeFiltrage.PAR_ID)
        adapter.load(m_dtsCommande.Tables(0), IDDocument)
        Me.IDCMD = Me.IDDocument
        ' Accepts the loaded values so isModified does not report them as pending changes.
        Me.CMD.AcceptChanges()
    End Sub
    Friend Function getNumdocFromId() As String
        Dim gridDesc As CGridDescriptor = CAllGridDescriptor.getInstance.getGridDescriptor(m_spiderIds.IdCommande)
        Dim Nom_Table As String = gridDesc.NomTable
        Dim requete As String = "select numdoc from " & Nom_Table & " where id = " & Me.IDDocument
        Dim numDoc As String
        ' Uses its own CDBAccess rather than m_dbAccess, and the Finally closes it even if the
        ' select throws.
        Dim dbAccess As New CDBAccess
        dbAccess.openBase()
        Try
            numDoc = CType(dbAccess.executeRequeteSelectUnique(requete), String)
        Finally
            dbAccess.closeBase()
        End Try
        Return numDoc
    End Function
    Function getNumdocFromId1() As String Implements IDocServer.getNumdocFromId
        Return Me.getNumdocFromId
    End Function
    Friend Function getIdFromNumdoc(ByVal numdoc As String) As Integer
        Dim gridDesc As CGridDescriptor = CAllGridDescriptor.getInstance.getGridDescriptor(m_spiderIds.IdCommande)
        ' Single quotes are doubled, so a value such as O'B becomes the literal 'O''B'.
        Dim requete As String = "select id from " & gridDesc.NomTable & " where numdoc = '" & Replace(numdoc, "'", "''") & "'"
        Return CType(m_dbAccess.executeRequeteSelectUnique(requete), Integer)
    End Function

    Function getIdFromNumdoc1(ByVal numdoc As String) As Integer Implements IDocServer.getIdFromNumdoc
        Return Me.getIdFromNumdoc(numdoc)
    End Function

    Friend Function getListe(ByVal modeloading As eModeLoading, Optional ByVal ligneFiltre As Global.System.Collections.Generic.IList(Of Global.System.Data.DataRow) = Nothing, Optional ByVal filtreManuel As String = "") As CListResult
        Dim gdesc_adapter As New CDataSetAdapter(Me.m_spiderIds.IdListe, m_dbAccess, CAllGridDescriptor.getInstance, CDataSetAdapter.ETypeFiltrage.PAR_FILTRE)

        gdesc_adapter.setBlockingMode(modeloading)
        Dim dtv_liste As typeDtsListe = New typeDtsListe()
        gdesc_adapter.load(dtv_liste.Tables(0), ligneFiltre, filtreManuel)
        Return CListResult.GetListResult(gdesc_adapter, dtv_liste)
    End Function

    Function getListe1(ByVal modeloading As eModeLoading, Optional ByVal ligneFiltre As IList(Of DataRow) = Nothing, Optional ByVal filtreManuel As String = "") As CListResult Implements IDocServer.getListe
        Return Me.getListe(modeloading, ligneFiltre, filtreManuel)
    End Function

    Friend Function getListe(Optional ByVal ligneFiltre As Global.System.Collections.Generic.IList(Of Global.System.Data.DataRow) = Nothing, Optional ByVal filtreManuel As String = "") As DRADEREX_DBTools.CDatasetBinarySerializer
        Dim gdesc_adapter As New CDataSetAdapter(Me.m_spiderIds.IdListe, m_dbAccess, CAllGridDescriptor.getInstance, CDataSetAdapter.ETypeFiltrage.PAR_FILTRE)
        Dim dtv_liste As typeDtsListe = New typeDtsListe()
        gdesc_adapter.load(dtv_liste.Tables(0), ligneFiltre, filtreManuel)
        ' This overload takes no loading mode and returns the list wrapped in a
        ' CDatasetBinarySerializer instead of a CListResult.
        Return New DRADEREX_DBTools.CDatasetBinarySerializer(dtv_liste)
    End Function

    Function getListe2(Optional ByVal ligneFiltre As IList(Of DataRow) = Nothing, Optional ByVal filtreManuel As String = "") As CDatasetBinarySerializer Implements IDocServer.getListe
        Return Me.getListe(ligneFiltre, filtreManuel)
    End Function


    Friend Overridable Function save(ByVal idUser As Integer) As CSaveReturn
        Dim sRet As New CSaveReturn()
        sRet.idCmd = Me.saveCommande(idUser)
        Return sRet
    End Function
    Function save1(ByVal idUser As Integer) As CSaveReturn Implements IDocServer.save
        Return Me.save(idUser)
    End Function
    ''' <summary>
    ''' Runs after the ID is reassigned in saveCommande, so overrides see the saved IDDocument.
    ''' </summary>
    Protected Overridable Sub updateLinkedDoc()

    End Sub

    Friend Overridable Function saveCommande(ByVal iduser As Integer) As Global.System.Collections.ArrayList


        Dim adapter As New CDataSetAdapter(m_spiderIds.IdCommande, m_dbAccess, CAllGridDescriptor.getInstance, CDataSetAdapter.ETypeFiltrage.PAR_ID)
        ' The adapter receives the current ID as a string and returns an ArrayList that ReAffect
        ' combines with the table to settle the saved ID.
        Dim arrayRe As Global.System.Collections.ArrayList = adapter.save(iduser, m_dtsCommande.Tables(0), CType(Me.IDDocument, String))
        Me.IDDocument = CIDAffecter.ReAffect(m_dtsCommande.Tables(0), Me.IDDocument, arrayRe)
        updateLinkedDoc()
        Dim n As CNumdocInfos = getNumdocInfos()
        If n IsNot Nothing Then
            ' A negative format, such as -1, returns before any numdoc query runs.
            If n.idFormat < 0 Then
                Return arrayRe
            End If
            ' Counts numdoc rows whose libelle equals the number; any count above zero means it is
            ' already recorded.
            Dim existenumdoc As Boolean = m_dbAccess.executeRequeteSelectUnique("select count(idnumdoc) from numdoc where libelle = '" & Replace(n.numdoc, "'", "''") & "'") > 0
            Dim type As Integer = CType(m_dbAccess.executeRequeteSelectUnique("select top 1 idsoustypedoc from format where idformat = " & n.idFormat), Integer)
            ' The new idnumdoc is the current maximum plus one, so an empty numdoc table yields 1;
            ' the tablockx and holdlock hints keep an exclusive table lock while that maximum is
            ' read and the row inserted.
            Dim requete As String = "insert into numdoc select isnull(max(idnumdoc), 0) + 1, " & n.idFormat & ", '" & Replace(n.numdoc, "'", "''") & "', " + CStr(iduser) & ", getdate(), " + CStr(type) + " from numdoc with (tablockx, holdlock)"
            ' Only a number not yet recorded is inserted, so saving the same document twice leaves
            ' one numdoc row.
            If Not existenumdoc Then m_dbAccess.executeRequeteAction(requete)
        End If
        Return arrayRe
    End Function


	''' <summary>
	''' Must be called before load, save, getIdFromNumdoc, getListe or opendoc, which all go through
	''' m_dbAccess.
	''' </summary>
	Friend Sub setDBAccess(ByVal dbAccess As CDBAccess)
		m_dbAccess = dbAccess
	End Sub

	Sub setDBAccess1(ByVal dbAccess As CDBAccess) Implements IDocServer.setDBAccess
		Me.setDBAccess(dbAccess)
	End Sub

	Friend MustOverride Function closeDocument() As String

	Function closeDocument1() As String Implements IDocServer.closeDocument
		Return Me.closeDocument()
	End Function


	Public Overridable Sub acceptChanges()
		If Me.Dataset Is Nothing Then Exit Sub
		Me.Dataset.AcceptChanges()
	End Sub
	Public Overridable Sub endEdit()
		' Accepts all pending changes first, so the following check throws only if changes remain
		' afterwards.
		If Not Dataset Is Nothing Then Dataset.AcceptChanges()
		If isModified() Then Throw New Exception("CDocServer.acceptChanges : isModified = true")
	End Sub
	Public Overridable Function isModified() As Boolean
		Dim modif As Boolean = False
		' GetChanges returns Nothing when no row is added, modified or deleted.
		modif = Me.m_dtsCommande.GetChanges IsNot Nothing
		Return modif
	End Function

	Friend Function opendoc(ByVal num As String) As System.Data.DataSet
		Dim gridDesc As CGridDescriptor = CAllGridDescriptor.getInstance.getGridDescriptor(m_spiderIds.IdCommande)
		Dim requete As String = "select id, numdoc from " & gridDesc.NomTable & " where numdoc = '" & Replace(num, "'", "''") & "'"
		' Returns the id and numdoc of every row whose numdoc matches, with quotes doubled as in
		' getIdFromNumdoc; an unknown number gives an empty table.
		Dim dts As System.Data.DataSet = m_dbAccess.executeRequeteSelect(requete)

		Return dts
	End Function

	Function opendoc2(ByVal num As String) As DataSet Implements IDocServer.opendoc
		Return Me.opendoc(num)
	End Function

End Class

''' <summary>
''' Carries the document number and format id from getNumdocInfos to saveCommande; a negative
''' idFormat means no numdoc row is written.
''' </summary>
Public Class CNumdocInfos
	Public idFormat As Integer
	Public numdoc As String
End Class
