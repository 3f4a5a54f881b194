Imports System.Data.OleDb
Imports System.Data
Imports DRADEREX_DBTools
Imports PeldeRex
''' <summary>
''' Exposes server-side operations on one database access object: posting and reading server
''' messages, listing users and groups, tracking each user's session id, loading statistics
''' datasets, and running a raw select. Most methods follow the same pattern of opening the
''' connection, handing the shared accessor to a helper or adapter, and closing it before returning.
''' Statistics results are wrapped in a binary serializer rather than returned as datasets. The
''' vendor statistics are the exception: they fill typed table adapters that only borrow the
''' connection string and never touch the open or close calls.
''' </summary>
Public Class RSFreeRequest
    Inherits RSSPM
    ''' <summary>
    ''' Every method shares this single accessor, and each pairs its own openBase with closeBase, so
    ''' no connection stays open between calls.
    ''' </summary>
    Dim dbAccess As CDBAccess
    Sub New()
        Me.dbAccess = New DRADEREX_DBTools.CDBAccess()

    End Sub
    ''' <summary>
    ''' The helper gets the accessor only after it is opened, so it runs its work on the already
    ''' open connection.
    ''' </summary>
    Public Sub AddMessage(ByVal message As CAddMessage, ByVal iduser As Integer)
        Me.dbAccess.openBase()
        Dim servermsg As New CServerMessage
        servermsg.setDBAccess(Me.dbAccess)
        servermsg.AddMessage(message, iduser)
        Me.dbAccess.closeBase()
    End Sub

    Public Function getUserList() As DTS_ADMIN_LISTE_USERORGROUP
        Me.dbAccess.openBase()
        Dim servermsg As New CServerMessage
        servermsg.setDBAccess(Me.dbAccess)
        Dim result As DTS_ADMIN_LISTE_USERORGROUP = servermsg.getUserList()
        Me.dbAccess.closeBase()
        Return result
    End Function


    Public Function getGroupList() As DTS_ADMIN_LISTE_USERORGROUP
        Me.dbAccess.openBase()
        Dim servermsg As New CServerMessage
        servermsg.setDBAccess(Me.dbAccess)
        Dim result As DTS_ADMIN_LISTE_USERORGROUP = servermsg.getGroupList()
        Me.dbAccess.closeBase()
        Return result
    End Function

    ''' <summary>
    ''' Stores the caller's session id and stamps the check time, replacing whatever session was
    ''' recorded before for that user.
    ''' </summary>
    Sub registerIDSession(ByVal idUser As Integer, ByVal idSession As Integer)
        Dim sSQL As String = "update utilisateur set sessionID = " & idSession & ", lastsessioncheck = getdate() where idutilisateur = " & idUser
        Me.dbAccess.openBase()
        Me.dbAccess.executeRequeteAction(sSQL, -1)
        Me.dbAccess.closeBase()
    End Sub

    ''' <summary>
    ''' Clears the session only if the caller still owns it. If 42 is stored and 42 is passed, it
    ''' becomes -1; if 17 is passed, the row is left alone because a later session replaced it. A
    ''' null column reads as 0, so passing 0 also matches a user with no session.
    ''' </summary>
    Sub unregisterIDSession(ByVal idUser As Integer, ByVal idSession As Integer)
        Dim sSQL As String = "select isnull(sessionID, 0) from utilisateur where idutilisateur = " & idUser
        Me.dbAccess.openBase()
        Dim idSessionRecord As Integer = CInt(Me.dbAccess.executeRequeteSelectUnique(sSQL, -1))
        If (idSessionRecord = idSession) Then
            sSQL = "update utilisateur set sessionID = -1 where idutilisateur = " & idUser
            Me.dbAccess.executeRequeteAction(sSQL, -1)
        End If
        Me.dbAccess.closeBase()
    End Sub

    Function getServerMessages(ByVal idUser As Integer, ByVal IDsession As Integer) As CServerMessageData
        ' The accessor is attached before it is opened; this works because the helper holds the
        ' same instance that openBase then opens.
        Dim servermsg As New CServerMessage
        servermsg.setDBAccess(Me.dbAccess)
        Me.dbAccess.openBase()
        Dim listMsg As CServerMessageData = servermsg.getMessages(idUser, IDsession)
        Me.dbAccess.closeBase()
        Return listMsg
    End Function

    Public Function getStat_InterOutletAnalysis(ByVal year As Integer, ByVal idddepot As Integer) As CDatasetBinarySerializer
        Dim dts As DTS_Stat_InterOutletAnalysis
        Dim param As String
        Dim dataAdp As CDataSetAdapter

        dts = New DTS_Stat_InterOutletAnalysis()

        Me.dbAccess.openBase()

        dataAdp = New CDataSetAdapter(2069, Me.dbAccess, CAllGridDescriptor.getInstance(), CDataSetAdapter.ETypeFiltrage.TOUS)

        ' The adapter receives its arguments as one comma-separated text, here the year followed
        ' by the depot id.
        param = year & ", " & idddepot

        dataAdp.load(dts.TBL_STAT_INTEROUTLETANALYSIS, "", param)

        Me.dbAccess.closeBase()

        Return New CDatasetBinarySerializer(dts)
    End Function

    Public Function getStat_Reappro(ByVal dateDebut As String, _
                                    ByVal iddepot As Integer, _
                                    ByVal ratio As Double, _
                                    ByVal idcust As Integer, _
                                    ByVal idFamille As Integer, _
                                    ByVal idvendor As Integer, _
                                    ByVal OptionVendorInUse As Boolean, _
                                    ByVal idmanufacturer As Integer) As CDatasetBinarySerializer
        Dim dts As DTS_Stat_Reappro
        Dim param As String
        Dim dataAdp As CDataSetAdapter

        ' The vendor id goes into exactly one of two slots depending on the option flag, and the
        ' other slot stays 0.
        Dim idFourLocalization As Integer = 0
        Dim idFourPO As Integer = 0
        If OptionVendorInUse Then
            idFourPO = idvendor
        Else
            idFourLocalization = idvendor
        End If

        dts = New DTS_Stat_Reappro()

        'open connection
        Me.dbAccess.openBase()
        dataAdp = New CDataSetAdapter(2068, Me.dbAccess, CAllGridDescriptor.getInstance(), CDataSetAdapter.ETypeFiltrage.TOUS)

        ' Quotes in the date text are doubled so it stays one quoted value. The ratio uses
        ' invariant culture so 1.5 is written as "1.5"; under a comma-decimal culture "1,5" would
        ' split into two arguments. Example result: "'text', 3, 1.5, 0, 7, 0, 12,4".
        param = "'" & dateDebut.ToString().Replace("'", "''") & "', " & iddepot & ", " & ratio.ToString(System.Globalization.CultureInfo.InvariantCulture) & ", " & idcust & ", " & idFamille & ", " & idFourLocalization & ", " & idFourPO & "," & idmanufacturer

        dataAdp.load(dts.TBL_STAT_REAPPRO, "", param)

        'close db
        Me.dbAccess.closeBase()


        'return result
        Dim bin As New CDatasetBinarySerializer(dts)
        Return bin

    End Function
    ''' <summary>
    ''' get discrepancy rate vendor per vendor
    ''' </summary>
    Public Function getDiscrepanciesPerVendor(ByVal year As Integer, ByVal idOutlet As Integer) As CDatasetBinarySerializer

        Dim dts As DTS_POPerVendor
        Dim daPO As DTS_POPerVendorTableAdapters.STAT_POPERFOURTableAdapter
        dts = New DTS_POPerVendor()

        daPO = New DTS_POPerVendorTableAdapters.STAT_POPERFOURTableAdapter()
        ' Only the connection string is copied, so the table adapter runs on its own connection,
        ' which Fill opens and closes by itself.
        daPO.Connection.ConnectionString = Me.dbAccess.getConnectionString()
        daPO.FillDiscrepanciesPerVendor(dts.STAT_POPERFOUR, year, idOutlet)

        Return New CDatasetBinarySerializer(dts)

    End Function
    ''' <summary>
    ''' get rejection rate vendor per vendor
    ''' </summary>
    Public Function getRFPerVendor(ByVal year As Integer, ByVal idOutlet As Integer) As CDatasetBinarySerializer

        Dim dts As DTS_POPerVendor
        Dim daPO As DTS_POPerVendorTableAdapters.STAT_POPERFOURTableAdapter
        dts = New DTS_POPerVendor()

        daPO = New DTS_POPerVendorTableAdapters.STAT_POPERFOURTableAdapter()
        daPO.Connection.ConnectionString = Me.dbAccess.getConnectionString()
        daPO.FillRFPerVendor(dts.STAT_POPERFOUR, year, idOutlet)

        Return New CDatasetBinarySerializer(dts)

    End Function
    ''' <summary>
    ''' get ITEM count vendor per vendor
    ''' </summary>
    Public Function getItemsPerVendor(ByVal year As Integer, ByVal idOutlet As Integer) As CDatasetBinarySerializer

        Dim dts As DTS_POPerVendor
        Dim daPO As DTS_POPerVendorTableAdapters.STAT_POPERFOURTableAdapter
        dts = New DTS_POPerVendor()

        daPO = New DTS_POPerVendorTableAdapters.STAT_POPERFOURTableAdapter()
        daPO.Connection.ConnectionString = Me.dbAccess.getConnectionString()
        daPO.FillItemsPerFour(dts.STAT_POPERFOUR, year, idOutlet)

        Return New CDatasetBinarySerializer(dts)

    End Function
    ''' <summary>
    ''' get purchase orders vendor per vendor
    ''' </summary>
    Public Function getPOPerVendor(ByVal year As Integer, ByVal idOutlet As Integer) As CDatasetBinarySerializer

        Dim dts As DTS_POPerVendor
        Dim daPO As DTS_POPerVendorTableAdapters.STAT_POPERFOURTableAdapter
        dts = New DTS_POPerVendor()

        daPO = New DTS_POPerVendorTableAdapters.STAT_POPERFOURTableAdapter()
        daPO.Connection.ConnectionString = Me.dbAccess.getConnectionString()
        daPO.FillPOPerFour(dts.STAT_POPERFOUR, year, idOutlet)

        Return New CDatasetBinarySerializer(dts)

    End Function
    ''' <summary>
    ''' The select gets a timeout of 120 instead of the -1 passed elsewhere, and Finally closes the
    ''' connection even when the query throws.
    ''' </summary>
    Public Function ExecuteRequest(ByVal Requete As String) As DataSet
        Dim ds As DataSet
        Me.dbAccess.openBase()
        Try
            ds = Me.dbAccess.executeRequeteSelect(Requete, 120)
        Finally
            Me.dbAccess.closeBase()
        End Try
        Return ds
    End Function

    Public Function GetDataTestRequest(ByVal NbCaractere As Integer) As String
        Dim txt() As Char
        Dim result As String
        ' VB sizes arrays by upper bound, so NbCaractere = 10 gives 11 elements and an
        ' 11-character string of Chr(0); -1 gives an empty string.
        ReDim txt(NbCaractere)
        result = New String(txt)
        Return result
    End Function

    Public Function SetDataTestRequest(ByVal txt As String) As Object
        'do nothing
        Return Nothing
    End Function

    ''' <summary>
    ''' The service name is whatever ToString returns for this instance.
    ''' </summary>
    Public Overrides Function GetServiceName() As String
        Return Me.ToString()
    End Function


End Class
