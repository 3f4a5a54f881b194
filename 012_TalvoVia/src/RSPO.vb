''' <summary>
''' Serves purchase orders as a thin facade over CPO and the shared CDBAccess connection held in
''' dbAccess. Most methods follow one sequence: create a CPO, give it dbAccess with setAccesBD, open
''' the connection, make a single CPO call, close the connection, then return either the call's
''' result or a property that the call filled in. save, modify and del wrap their work in a
''' transaction on the same connection, with commit or rollback, and close the connection in
''' Finally. allowDelete, getInfosInvoice and setPrintTraceInfo build SQL text themselves and send
''' it through dbAccess without going through CPO for the query. Every method on one RSPO instance
''' uses the same dbAccess object, so its calls open and close one shared connection in turn.
''' </summary>
Public Class RSPO
    Inherits RSSPM

    ''' <summary>
    ''' Value type that only getInfosDiversPO fills; it is marked Serializable so it can be returned
    ''' by value to callers.
    ''' </summary>
    <Serializable()> _
    Public Structure SCommande
        Dim IDSite As String
        Dim IDCriticite As Integer
        Dim Tiers As String
        Dim idTransitaire As Integer
        Dim tearDownReport As String

    End Structure

#Region "Attributes"
    ''' <summary>
    ''' Shared by every method of this instance, and every method opens and closes it around its
    ''' work. A CPO only sees it once setAccesBD has been called.
    ''' </summary>
    Dim dbAccess As New AMS_DBTools.CDBAccess
    ''' <summary>
    ''' Used only by del, which attaches it to dbAccess and asks it for an error session id;
    ''' getInfosDiversPO declares its own local Tool of another type, which hides this one.
    ''' </summary>
    Dim Tool As New CTools
#End Region

#Region "Properties"
#End Region

#Region "Constructors & Initializers"
#End Region

#Region "Methods"

    Public Function isPOClosed(ByVal idPO As Integer) As Boolean
        Dim oPO As New CPO
        oPO.setAccesBD(dbAccess)
        dbAccess.openBase()
        isPOClosed = oPO.isPOClosed(idPO)
        dbAccess.closeBase()
    End Function


    ''' <summary>
    ''' The DataSet from CPO is wrapped in a CDatasetBinarySerializer before it is returned, and the
    ''' loadReminderBy* methods below do the same.
    ''' </summary>
    Public Function loadReminderByPO(ByVal idPO As Integer) As AMS_DBTools.CDatasetBinarySerializer
        Dim oPO As New CPO

        oPO.setAccesBD(dbAccess)
        dbAccess.openBase()
        loadReminderByPO = New AMS_DBTools.CDatasetBinarySerializer(oPO.loadReminderByPO(idPO))
        dbAccess.closeBase()

    End Function

    Public Function loadReminderByVendor(ByVal idvendor As Integer) As AMS_DBTools.CDatasetBinarySerializer
        Dim oPO As New CPO
        oPO.setAccesBD(dbAccess)
        dbAccess.openBase()
        loadReminderByVendor = New AMS_DBTools.CDatasetBinarySerializer(oPO.loadReminderByVendor(idvendor))
        dbAccess.closeBase()


    End Function

    Public Function loadReminderBySite(ByVal idsite As Integer) As AMS_DBTools.CDatasetBinarySerializer
        Dim oPO As New CPO
        oPO.setAccesBD(dbAccess)
        dbAccess.openBase()
        loadReminderBySite = New AMS_DBTools.CDatasetBinarySerializer(oPO.loadReminderBySite(idsite))
        dbAccess.closeBase()
    End Function

    Public Function loadReminderByAll() As AMS_DBTools.CDatasetBinarySerializer
        Dim oPO As New CPO
        oPO.setAccesBD(dbAccess)
        dbAccess.openBase()
        loadReminderByAll = New AMS_DBTools.CDatasetBinarySerializer(oPO.loadReminderByAll())
        dbAccess.closeBase()
    End Function

    ''' <summary>
    ''' Unlike save and modify, this opens no transaction here and passes CPO's ArrayList back
    ''' unchanged.
    ''' </summary>
    Public Function saveReminder(ByVal dts As dts_reminder, ByVal iduser As Integer) As ArrayList
        Dim opo As New CPO

        opo.setAccesBD(dbAccess)
        dbAccess.openBase()
        saveReminder = opo.saveReminder(dts, iduser)
        dbAccess.closeBase()
    End Function


    ''' <summary>
    ''' When no filter DataSet is given, lstRows stays Nothing and is passed that way; when one is
    ''' given, a filter table with no rows gives an empty list instead.
    ''' </summary>
    Public Function getListe(ByVal modeloading As PeldeRex.eModeLoading, Optional ByVal ligneFiltre As System.Data.DataSet = Nothing, Optional ByVal filtreManuel As String = "") As CListResult
        Dim lstRows As List(Of DataRow) = Nothing
        Dim oBC As New CPO

        dbAccess.openBase()
        'conversion du dataset en list(of datarow)
        If ligneFiltre IsNot Nothing Then
            lstRows = New List(Of DataRow)
            Dim ligne As DataRow
            ' Only the first table of the filter DataSet is read, and any other tables are
            ' ignored.
            For Each ligne In ligneFiltre.Tables(0).Rows
                lstRows.Add(ligne)
            Next
        End If
        dbAccess.openBase()
        oBC.setAccesBD(dbAccess)
        getListe = oBC.getListe(modeloading, lstRows, filtreManuel)
        dbAccess.closeBase()

    End Function

    ''' <summary>
    ''' The empty DataSet assigned first is always replaced by the result of CPO.getListe.
    ''' </summary>
    Public Function getListe(ByVal Spread As String, ByVal Filtre As String(), ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet
        Dim oBC As New CPO
        getListe = New DataSet
        dbAccess.openBase()
        oBC.setAccesBD(dbAccess)
        getListe = oBC.getListe(Spread, Filtre, IDUser, DisplayAll)
        dbAccess.closeBase()
    End Function

    Public Function getListeReception(ByVal Spread As String, ByVal Filtre As String(), ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet
        Dim oBC As New CPO
        getListeReception = New DataSet
        dbAccess.openBase()
        oBC.setAccesBD(dbAccess)
        getListeReception = oBC.getListeReception(Spread, Filtre, IDUser, DisplayAll)
        dbAccess.closeBase()
    End Function

    ''' <summary>
    ''' Returns the CPO itself, with IDPO set before the load so getGeneralInfos knows which order
    ''' to read.
    ''' </summary>
    Public Function getGeneralInfos(ByVal IDPO As Integer, ByVal Spread As String, ByVal IDUser As Integer) As CPO
        getGeneralInfos = New CPO
        getGeneralInfos.IDPO = IDPO
        dbAccess.openBase()
        getGeneralInfos.setAccesBD(dbAccess)
        getGeneralInfos.getGeneralInfos(Spread, IDUser)
        dbAccess.closeBase()
    End Function

    ''' <summary>
    ''' The contacts are read from oPO.Contact after the connection is closed, so getInfosContact
    ''' must have stored them on the object.
    ''' </summary>
    Public Function getInfosContact(ByVal IDPO As Integer, ByVal Spread As String, ByVal IDUser As Integer) As TalvoVia.Third.CContact()
        Dim oPO As New CPO
        oPO.IDPO = IDPO
        dbAccess.openBase()
        oPO.setAccesBD(dbAccess)
        oPO.getInfosContact(Spread, IDUser)
        dbAccess.closeBase()
        Return oPO.Contact
    End Function

    Public Function getInfosReceptions(ByVal IDPO As Integer, ByVal Spread As String, ByVal IDUser As Integer) As DataSet
        Dim oPO As New CPO
        oPO.IDPO = IDPO
        dbAccess.openBase()
        oPO.setAccesBD(dbAccess)
        oPO.getInfosReceptions(Spread, IDUser)
        dbAccess.closeBase()
        Return oPO.Reception
    End Function

    ''' <summary>
    ''' Reads the vlpo_vendorinvoice view directly and keeps only rows for this order whose
    ''' idfacture is set.
    ''' </summary>
    Public Function getInfosInvoice(ByVal IDPO As Integer) As DataSet
        Dim request As String
        request = "select * from vlpo_vendorinvoice where idcmdfour = " & IDPO & "  and not idfacture is null"
        dbAccess.openBase()
        getInfosInvoice = dbAccess.executeRequeteSelect(request, -1)
        dbAccess.closeBase()
    End Function

    Public Function getInfosRequisitions(ByVal IDPO As Integer, ByVal Spread As String, ByVal IDUser As Integer) As DataSet
        Dim oPO As New CPO
        oPO.IDPO = IDPO
        dbAccess.openBase()
        oPO.setAccesBD(dbAccess)
        oPO.getInfosRequisitions(Spread, IDUser)
        dbAccess.closeBase()
        Return oPO.Reception
    End Function

    ''' <summary>
    ''' "F" returns the billing coordinates filled by getInfosCoord and "L" the delivery ones; for
    ''' any other character the function reaches its end and returns Nothing.
    ''' </summary>
    Public Function getInfosCoord(ByVal TypeCoord As Char, ByVal IDPO As Integer) As TalvoVia.Third.CCoordonnees
        Dim oPO As New CPO
        oPO.IDPO = IDPO
        dbAccess.openBase()
        oPO.setAccesBD(dbAccess)
        oPO.getInfosCoord(TypeCoord)
        dbAccess.closeBase()
        If TypeCoord = "F"c Then
            Return oPO.CoordFact
        ElseIf TypeCoord = "L"c Then
            Return oPO.CoordLiv
        End If
    End Function

    Public Function getInfosTransitaire(ByVal IDPO As Integer) As TalvoVia.Third.CForwardAgent.SForwardingAgent
        Dim oPO As New CPO
        oPO.IDPO = IDPO
        dbAccess.openBase()
        oPO.setAccesBD(dbAccess)
        getInfosTransitaire = oPO.getInfosTransitaire()
        dbAccess.closeBase()
    End Function

    Public Function getInfosLignes(ByVal IDPO As Integer, ByVal Spread As String, ByVal IDUser As Integer) As CLignePO()
        Dim oPO As New CPO
        oPO.IDPO = IDPO
        dbAccess.openBase()
        oPO.setAccesBD(dbAccess)
        oPO.getInfosLigne(Spread, IDUser)
        dbAccess.closeBase()
        Return oPO.Lignes
    End Function

    ''' <summary>
    ''' Keyed by site instead of order: IDSite is set on the CPO, and the part ids are passed to
    ''' getInterchangePN.
    ''' </summary>
    Public Function getInterchangePN(ByVal IDPN As Integer(), ByVal IDSite As Integer) As CLignePO()
        Dim oPO As New CPO
        oPO.IDSite = IDSite
        dbAccess.openBase()
        oPO.setAccesBD(dbAccess)
        oPO.getInterchangePN(IDPN)
        dbAccess.closeBase()
        Return oPO.Lignes
    End Function
    ''' <summary>
    ''' The result has the same bounds as the input, and each number comes from its own open and
    ''' close through getNumeroPO. For example, input {12, 40} gives {getNumeroPO(12),
    ''' getNumeroPO(40)}, and an empty input gives an empty array because GetUpperBound is -1.
    ''' </summary>
    Public Function getNewNumberPO(ByVal IDPO() As Integer) As String()
        Dim retour(IDPO.GetUpperBound(0)) As String
        For i As Integer = 0 To IDPO.GetUpperBound(0)
            retour(i) = getNumeroPO(IDPO(i))
        Next
        Return retour
    End Function

    Public Function getNumeroPO(ByVal IDPO As Integer) As String
        Dim oPO As New CPO
        oPO.IDPO = IDPO
        dbAccess.openBase()
        oPO.setAccesBD(dbAccess)
        getNumeroPO = oPO.getNumeroPO()
        dbAccess.closeBase()
        oPO = Nothing
    End Function

    ''' <summary>
    ''' Only the first row of the first table is read. With no rows, the structure keeps its
    ''' defaults: Nothing for the strings and 0 for the integers.
    ''' </summary>
    Public Function getInfosDiversPO(ByVal IDPO As Integer) As SCommande
        Dim Tool As CConvert
        Dim ds As DataSet
        Dim oPO As New CPO
        oPO.IDPO = IDPO
        dbAccess.openBase()
        oPO.setAccesBD(dbAccess)
        ds = oPO.getInfosDivers()
        Tool = New CConvert
        getInfosDiversPO = New SCommande
        If ds.Tables(0).Rows.Count > 0 Then
            ' ConvertDBNull is given a fallback value to use when the column is null, here 0 or an
            ' empty string.
            getInfosDiversPO.IDSite = Tool.ConvertDBNull(ds.Tables(0).Rows(0).Item("IDSITE"), 0)
            getInfosDiversPO.IDCriticite = Tool.ConvertDBNull(ds.Tables(0).Rows(0).Item("IDCRITICITE"), 0)
            getInfosDiversPO.Tiers = Tool.ConvertDBNull(ds.Tables(0).Rows(0).Item("FOUR"), "")
            getInfosDiversPO.idTransitaire = Tool.ConvertDBNull(ds.Tables(0).Rows(0).Item("IDTransitaire"), 0)
        End If
        dbAccess.closeBase()
    End Function

    ''' <summary>Sauvegarde une commande</summary>
    ''' <param name="PO">La Purchase Order à enregistrer</param>
    ''' <param name="IDUser">L'utilisateur courant</param>
    ''' <returns>L'ID de la commande</returns>
    Public Function save(ByVal PO As CPO, ByRef IDNumDoc As Integer, ByVal IDUser As Integer) As Integer
        ' The transaction is placed on dbAccess before the CPO receives it, so PO.save works
        ' inside it.
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction
        PO.setAccesBD(dbAccess)
        Try
            PO.save(IDUser, True)
            ' IDNumDoc is written only on success; after a rollback the caller's value is left
            ' unchanged.
            IDNumDoc = PO.IDNumDoc
            dbAccess.transaction.Commit()
        Catch ex As DuplicateNameException
            dbAccess.transaction.Rollback()
            PO.IDPO = -1
        Catch ex As Exception
            dbAccess.transaction.Rollback()
            Throw ex
        Finally
            dbAccess.closeBase()
        End Try

        Return PO.IDPO
    End Function

    ''' <summary>Sauvegarde un tableau de commandes</summary>
    ''' <param name="PO">Le tableau de commandes</param>
    ''' <param name="IDUser">L'utilisateur courant</param>
    ''' <returns>Tableau des commandes sauvegardées</returns>
    Public Function enregistreTabPO(ByVal PO As CPO(), ByVal IDUser As Integer) As Integer()
        Dim i As Integer
        ' Each order is saved in its own transaction, so a failure does not undo orders saved
        ' before it. For example, three orders where the second is a duplicate give {id1, -1,
        ' id3}.
        Dim retour(PO.GetUpperBound(0)) As Integer
        For i = 0 To PO.GetUpperBound(0)
            ' A property passed ByRef in VB is copied back after the call, so each PO(i).IDNumDoc
            ' receives the number assigned by save.
            retour(i) = save(PO(i), PO(i).IDNumDoc, IDUser)
        Next
        Return retour
    End Function

    Public Function modify(ByVal PO As CPO, ByRef IDNumDoc As Integer, ByVal IDUser As Integer) As Integer
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction
        PO.setAccesBD(dbAccess)
        ' Follows the same transaction sequence as save, except that a duplicate returns -1
        ' directly instead of setting IDPO.
        Try
            PO.modify(IDUser, True)
            IDNumDoc = PO.IDNumDoc
            dbAccess.transaction.Commit()
        Catch ex As DuplicateNameException
            dbAccess.transaction.Rollback()
            Return -1
        Catch ex As Exception
            dbAccess.transaction.Rollback()
            Throw ex
        Finally
            dbAccess.closeBase()
        End Try

    End Function

    Public Function allowDelete(ByVal idPO As Integer) As CRetourSuppression
        Dim objectNumDoc As String = ""
        Dim ds As DataSet
        Dim dr As DataRow
        Dim request As String
        ' Collects the distinct numdoc values of receptions that have a line linked to any line of
        ' this order.
        request = "select numdoc from rece left join lgne le on le.idrece = rece.idrece where le.idlgncmdfour in (select idlgncmdfour from lgncmdfour where idcmdfour = " & idPO & ") group by numdoc"
        dbAccess.openBase()
        ds = dbAccess.executeRequeteSelect(request, -1)
        dbAccess.closeBase()
        If ds.Tables(0).Rows.Count = 0 Then
            Return New CRetourSuppression
        Else
            For Each dr In ds.Tables(0).Rows
                objectNumDoc += dr.Item(0).ToString & ", "
            Next
            ' Removes the trailing separator; for example, rows R1 and R2 build "R1, R2, ", which
            ' becomes "R1, R2".
            objectNumDoc = objectNumDoc.Remove(objectNumDoc.LastIndexOf(", "), 2)
            Return New CRetourSuppression(objectNumDoc)
        End If
    End Function

    ' Suppresion des commandes fournisseurs
    Function del(ByVal IDPO() As Integer) As Integer
        Dim lstError As New System.Collections.ArrayList
        Dim Ierror As Integer
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction
        Tool.setAccesBD(dbAccess)
        Try

            For i As Integer = 0 To IDPO.GetUpperBound(0)
                Dim oPO As New CPO
                oPO.IDPO = IDPO(i)
                oPO.setAccesBD(dbAccess)
                lstError = oPO.del(False)
                If lstError IsNot Nothing Then
                    If lstError.Count > 0 Then
                        ' The session id is fetched once, at the first error, and every later
                        ' message in the call is stored under it.
                        If Ierror = 0 Then
                            Ierror = Tool.getFirstID("ERREUR", "IDSESSION")
                        End If
                        For compter As Integer = 0 To lstError.Count - 1
                            ' Each message goes into a double-quoted SQL literal, so any double
                            ' quote inside it is doubled first, with the order id in CHAMPS1.
                            dbAccess.executeRequeteAction("INSERT INTO ERREUR(IDSESSION, CHAMPS1, CHAMPS2) VALUES(" & Ierror & ", " & IDPO(i) & ", """ & Replace(CStr(lstError.Item(compter)), """", """""") & """)", -1)

                        Next
                    End If
                End If

            Next
            dbAccess.transaction.Commit()
        Catch ex As Exception
            dbAccess.transaction.Rollback()
            Throw ex
        Finally
            dbAccess.closeBase()
        End Try

        ' Returns 0 when no order reported errors, otherwise the negated session id; for example,
        ' session 57 gives -57, which callers can use to read the ERREUR rows.
        Return -Ierror

    End Function

    ' Retounne la liste des sites et de nakasa d'existance de PO.
    Public Function getListeSites(ByVal IDUser As Integer, ByVal IDPO As Integer) As DataSet
        ' IDPO is set on the CPO, and the user id is passed to getListeSites.
        Dim oPO As New CPO
        oPO.IDPO = IDPO
        dbAccess.openBase()
        oPO.setAccesBD(dbAccess)
        getListeSites = oPO.getListeSites(IDUser)
        dbAccess.closeBase()
    End Function

    ''' <summary>
    ''' Uses one CPO for the whole array of order ids and passes the revision and PN lines through
    ''' unchanged.
    ''' </summary>
    Public Function getPrintInfos(ByVal IDPO() As Integer, ByVal Revision As Integer, ByVal LignesPN() As CDevisClient.InfoslignePN) As DataSet
        Dim oPO As New CPO
        getPrintInfos = New DataSet
        dbAccess.openBase()
        oPO.setAccesBD(dbAccess)
        getPrintInfos = oPO.getPrintInfos(IDPO, Revision, LignesPN)
        dbAccess.closeBase()

    End Function


    Function getSentInfos(ByVal IDPO As Integer) As DataSet
        '  renvoie les infos concernant une commande déjà imprimée.
        Dim opo As New CPO
        opo.IDPO = IDPO
        dbAccess.openBase()
        opo.setAccesBD(dbAccess)
        getSentInfos = opo.getSentInfos()
        dbAccess.closeBase()

    End Function
    ''' <summary>
    ''' Runs on the open connection without a transaction. The status update and the reminder update
    ''' happen only when flgUpdateStatutSend is set, while the send information is recorded in every
    ''' case.
    ''' </summary>
    Sub setPrintTraceInfo(ByVal IDPO As Integer, ByVal InfosEnvoi As CPO.SEnvoi, ByVal flgUpdateStatutSend As Boolean, ByVal dateSend As Date)
        dbAccess.openBase()
        If flgUpdateStatutSend Then ' Update du status à partir du param.
            Dim strSql As String
            ' A Date compared with Nothing is compared with its default value, so dateclot is
            ' written only when a real date was supplied.
            If dateSend <> Nothing Then
                strSql = "UPDATE CMDFOUR SET IDSTATUT = 33 , dateclot=""" & dateSend & """ WHERE IDCMDFOUR = " & IDPO

            Else
                strSql = "UPDATE CMDFOUR SET IDSTATUT = 33 WHERE IDCMDFOUR = " & IDPO
            End If


            dbAccess.executeRequeteAction(strSql, -1)
            ' Update AMS_Reminder 
            CPO.Execute_UpdateReminder(dbAccess, IDPO)
        End If

        Dim opo As New CPO
        opo.setAccesBD(dbAccess)
        opo.EnregistreInfosEnvoi(InfosEnvoi, IDPO)
        dbAccess.closeBase()

    End Sub
    ''' <summary>
    ''' Overrides the base RSSPM method and returns whatever ToString gives for this instance.
    ''' </summary>
    Public Overrides Function GetServiceName() As String
        Return Me.ToString
    End Function

#End Region

End Class
