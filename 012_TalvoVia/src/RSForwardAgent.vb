' Exposes forwarding-agent data as a service. Most methods follow one pattern: open the connection
' held in the dbAccess field, hand dbAccess to a new CForwardAgent through setAccesBD, delegate
' the work to it, then close the connection. Read methods return DataSets or the filled
' CForwardAgent. save, del and modify begin a transaction on dbAccess and commit it or roll it
' back. The report helpers never call openBase; they point generated table adapters at dbAccess's
' connection string instead.
Imports TalvoVia.Third
Imports System.Collections
Imports DRADEREX_DBTools
Imports System.Data.SqlClient
Public Class RSForwardAgent
    Inherits RSSPM

#Region " Champs "

    ''' <summary>
    ''' One connection and transaction holder shared by all methods of this instance; methods open
    ''' it at the start of their work and close it before returning normally.
    ''' </summary>
    Private dbAccess As New CDBAccess
    ''' <summary>
    ''' Used only by del to allocate an error session number; it is handed the same dbAccess.
    ''' </summary>
    Private Tool As New CTools

#End Region

    ''' <summary>
    ''' Returns the compte's libelle as a single value, with the integer id concatenated into the
    ''' SQL.
    ''' </summary>
    Public Function getNomCompte(ByVal idCompte As Integer) As String
        Dim nom As String
        dbAccess.openBase()
        nom = dbAccess.executeRequeteSelectUnique("select libelle from compte where idcompte = " & idCompte, -1)
        dbAccess.closeBase()
        Return nom
    End Function

    ''' <summary>
    ''' The connection must be open before setAccesBD and getListe, since CForwardAgent queries
    ''' through the shared dbAccess.
    ''' </summary>
    Public Function getListe(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet

        Dim ForwardAgent As New CForwardAgent
        Dim ds As New DataSet

        dbAccess.openBase()

        ForwardAgent.setAccesBD(dbAccess)

        ds = ForwardAgent.getListe(Spread, Filtre, IDUser, DisplayAll)

        dbAccess.closeBase()

        Return ds


    End Function
    ''' <summary>
    ''' Same steps as getListe, but calls CForwardAgent's parameterless getListe overload.
    ''' </summary>
    Public Function getListeCombo() As DataSet

        Dim ForwardAgent As New CForwardAgent
        Dim ds As New DataSet

        dbAccess.openBase()

        ForwardAgent.setAccesBD(dbAccess)

        ds = ForwardAgent.getListe()
        dbAccess.closeBase()

        Return ds


    End Function
    ''' <summary>
    ''' Delegates to CForwardAgent.getListeNonAffectes with the getListe filter arguments plus
    ''' IDTiers.
    ''' </summary>
    Public Function getListeNonAffectes(ByVal IDTiers As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet

        Dim ForwardAgent As New CForwardAgent
        Dim ds As New DataSet

        dbAccess.openBase()

        ForwardAgent.setAccesBD(dbAccess)

        ds = ForwardAgent.getListeNonAffectes(IDTiers, Spread, Filtre, IDUser, DisplayAll)

        dbAccess.closeBase()

        Return ds


    End Function
    ''' <summary>
    ''' IDTiers is set on the object before getGeneralInfos, which takes no key argument; the filled
    ''' object itself is returned.
    ''' </summary>
    Public Function getGeneralInfos(ByVal IDTiers As Integer) As CForwardAgent

        Dim ForwardAgent As New CForwardAgent

        ForwardAgent.IDTiers = IDTiers

        dbAccess.openBase()

        ForwardAgent.setAccesBD(dbAccess)

        ForwardAgent.getGeneralInfos()

        dbAccess.closeBase()

        Return ForwardAgent

    End Function

    ''' <summary>
    ''' Same pattern as getGeneralInfos, with Spread and IDUser passed through to the agent.
    ''' </summary>
    Public Function getPrivilegedInfos(ByVal IDTiers As Integer, ByVal Spread As String, ByVal IDUser As Integer) As CForwardAgent

        Dim ForwardAgent As New CForwardAgent

        ForwardAgent.IDTiers = IDTiers

        dbAccess.openBase()

        ForwardAgent.setAccesBD(dbAccess)

        ForwardAgent.getPrivilegedInfos(Spread, IDUser)

        dbAccess.closeBase()

        Return ForwardAgent

    End Function

    Public Function getInfosCoord(ByVal IDTiers As Integer, ByVal TypeCoord As Char, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As CCoordonnees()

        Dim ForwardAgent As New CForwardAgent

        ForwardAgent.IDTiers = IDTiers

        dbAccess.openBase()

        ForwardAgent.setAccesBD(dbAccess)

        ' The returned array is stored in Coordonnees, and that property is what the method
        ' returns.
        ForwardAgent.Coordonnees = ForwardAgent.getInfosCoord(TypeCoord, Spread, Filtre, IDUser, DisplayAll)

        dbAccess.closeBase()

        Return ForwardAgent.Coordonnees

    End Function
    ''' <summary>
    ''' Returns the tiers' nom for the given id as a single value.
    ''' </summary>
    Public Function getNameByID(ByVal id As Integer) As String
        Dim nom As String
        dbAccess.openBase()
        nom = dbAccess.executeRequeteSelectUnique("select nom from tiers where idtiers = " & id, -1)
        dbAccess.closeBase()
        Return nom
    End Function
    Public Function getInfosContact(ByVal IDTiers As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As CContact()

        Dim ForwardAgent As New CForwardAgent

        ForwardAgent.IDTiers = IDTiers

        dbAccess.openBase()

        ForwardAgent.setAccesBD(dbAccess)

        ' The return value of getInfosContact is ignored; the contacts are read back from the
        ' Contact property afterwards.
        ForwardAgent.getInfosContact(Spread, Filtre, IDUser, DisplayAll)

        dbAccess.closeBase()

        Return ForwardAgent.Contact

    End Function

    ''' <summary>
    ''' Returns the agent's IDTiers after the save. A DuplicateNameException rolls back and returns
    ''' -1; any other exception rolls back and is rethrown.
    ''' </summary>
    Public Function save(ByVal ForwardAgent As CForwardAgent, ByVal IDUser As Integer) As Integer

        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction()

        ForwardAgent.setAccesBD(dbAccess)

        Try
            ForwardAgent.save(IDUser)
            dbAccess.transaction.Commit()

        Catch ex As DuplicateNameException
            dbAccess.transaction.Rollback()
            ' -1 tells the caller a duplicate was rejected and nothing was committed.
            ForwardAgent.IDTiers = -1
        Catch ex As Exception
            dbAccess.transaction.Rollback()
            Throw ex
        Finally
            ' Runs on every path, so the connection is closed after a commit, a rollback or a
            ' rethrow.
            dbAccess.closeBase()
        End Try

        Return ForwardAgent.IDTiers

    End Function

    ''' <summary>
    ''' Deletes the given agents inside one transaction. Each message list returned by an agent's
    ''' del is written to ERREUR, and the result is the negated error session number, or 0 if no
    ''' agent reported anything. Example: ids {5, 7}, where 7 returns two messages and getFirstID
    ''' gives 12, produces rows (12, 7, msg) for each message and a return value of -12.
    ''' </summary>
    Public Function del(ByVal IDTiers() As Integer) As Integer

        Dim ID As Integer
        Dim arr As New ArrayList
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction()
        Tool.setAccesBD(dbAccess)

        Try

            Dim i, j As Integer
            Dim tmpForwardAgent As CForwardAgent

            For i = 0 To IDTiers.GetUpperBound(0)

                tmpForwardAgent = New CForwardAgent
                tmpForwardAgent.IDTiers = IDTiers(i)
                tmpForwardAgent.setAccesBD(dbAccess)

                arr = tmpForwardAgent.del

                If Not arr Is Nothing Then
                    If arr.Count > 0 Then
                        ' ID stays 0 until the first reported message, so at most one session
                        ' number is allocated per call and every error row shares it.
                        If ID = 0 Then
                            ID = Tool.getFirstID("ERREUR", "IDSESSION")
                        End If
                        For j = 0 To arr.Count - 1
                            ' Inner double quotes are doubled so the message stays inside its
                            ' double-quoted literal; a"b becomes "a""b".
                            dbAccess.executeRequeteAction("INSERT INTO ERREUR(IDSESSION, CHAMPS1, CHAMPS2) " & _
                            "VALUES(" & ID & ", " & IDTiers(i) & ", """ & Replace(CStr(arr(j)), """", """""") & """)", -1)
                        Next
                    End If
                End If
            Next
            ' A single commit covers both the deletions and the error rows.
            dbAccess.transaction.Commit()

        Catch ex As Exception

            dbAccess.transaction.Rollback()
            Throw ex

        Finally
            dbAccess.closeBase()
        End Try

        Return (0 - ID)


    End Function

    ''' <summary>
    ''' Returns 0 on success and -1 when modify raises DuplicateNameException; any other exception
    ''' rolls back and is rethrown.
    ''' </summary>
    Public Function modify(ByVal ForwardAgent As CForwardAgent, ByVal IDUser As Integer) As Integer

        Dim res As Integer

        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction()
        ForwardAgent.setAccesBD(dbAccess)

        Try
            ForwardAgent.modify(IDUser)
            dbAccess.transaction.Commit()

        Catch ex As DuplicateNameException
            dbAccess.transaction.Rollback()
            res = -1
        Catch ex As Exception
            dbAccess.transaction.Rollback()
            Throw ex
        Finally
            dbAccess.closeBase()
        End Try

        Return res

    End Function

    'For Item 6 - Au niveau de « Addresse », changer par défaut pour l’adresse du transitaire,
    ' le transitaire à choisir est par défaut le seul avec l’état actif et non retiré dans la liste des transitaires


    Public Function getDefautInfosAsDts_Transitaire(ByVal idTiers As Integer) As DTS_rep_transitaireCmdClient
        ' The adapter gets dbAccess's connection string and manages its own connection, so
        ' openBase and closeBase are not used here.
        Dim TA As New DTS_rep_transitaireCmdClientTableAdapters.TBA_REP_INFOSTRANSITAIRECMDCLIENT
        Dim dtsRep As New DTS_rep_transitaireCmdClient

        TA.Connection.ConnectionString = dbAccess.getConnectionString()
        TA.FillByTiers(dtsRep.TBL_REP_INFOSTRANSITAIRECMDCLIENT, idTiers)

        Return dtsRep
    End Function

    ''' <summary>
    ''' The untyped arguments are converted with CInt. FillByCbxTransChanged takes the customer id
    ''' first and the transitaire id second, the reverse of this method's parameter order.
    ''' </summary>
    Public Function getDefautInfosWhenCbxCustChange(ByVal idTrans, ByVal idCust)
        Dim TA As New DTS_rep_transitaireCmdClientTableAdapters.TBA_REP_INFOSTRANSITAIRECMDCLIENT
        Dim dtsRep As New DTS_rep_transitaireCmdClient

        TA.Connection.ConnectionString = dbAccess.getConnectionString()
        TA.FillByCbxTransChanged(dtsRep.TBL_REP_INFOSTRANSITAIRECMDCLIENT, CInt(idCust), CInt(idTrans))

        Return dtsRep
    End Function

    Public Function getInfosCompte(ByVal idCust As Integer, ByVal idTrans As Integer) As DTS_rep_transitaireCmdClient.COMPTEDataTable
        ' GetData returns a new COMPTE table filled for the pair, using its own connection built
        ' from dbAccess's string.
        Dim TA As New DTS_rep_transitaireCmdClientTableAdapters.COMPTETableAdapter
        TA.Connection.ConnectionString = dbAccess.getConnectionString()
        Return TA.GetData(idCust, idTrans)
    End Function

    ''' <summary>
    ''' The key is passed as an argument rather than set on the object; assigning to the function
    ''' name supplies the return value.
    ''' </summary>
    Public Function getDefautInfos(ByVal IDTiers As Integer) As CForwardAgent.SForwardingAgent

        Dim trspt As New CForwardAgent

        dbAccess.openBase()
        trspt.setAccesBD(dbAccess)

        getDefautInfos = trspt.getDefautInfo(IDTiers)

        dbAccess.closeBase()
    End Function

    Public Function getInfosCmd(ByVal IDTiers As Integer, ByVal IDTransitaire As Integer) As CForwardAgent.SForwardingAgent

        Dim trspt As New CForwardAgent
        Dim infosTrasitaire As CForwardAgent.SForwardingAgent
        ' IDTransitaire becomes the agent's IDTiers, while the IDTiers parameter is passed to
        ' getInfoCmd as its argument.
        trspt.IDTiers = IDTransitaire

        dbAccess.openBase()

        trspt.setAccesBD(dbAccess)

        infosTrasitaire = trspt.getInfoCmd(IDTiers)

        dbAccess.closeBase()

        Return infosTrasitaire

    End Function

    ''' <summary>
    ''' The service name is whatever ToString yields for this instance.
    ''' </summary>
    Public Overrides Function GetServiceName() As String
        Return Me.ToString
    End Function

End Class
