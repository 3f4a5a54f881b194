' Serves customer (tiers) data and customer write operations over one database access object held
' in dbAccess. Nearly every method opens that connection, hands it to a TalvoVia.Third.CCustomer
' helper through setAccesBD or runs a single-value query itself, then closes it before returning.
' The save, del, modify and DuplicateToVendor methods set dbAccess.transaction, commit on success
' and roll back on an exception. del and DuplicateToVendor log per-customer problems as ERREUR
' rows under one session number and return it negated. The two typed-dataset readers fill through
' table adapters that take dbAccess's connection string and skip openBase.
Option Explicit On

Imports TalvoVia.Third


Public Class RSCustomer
    Inherits RSSPM


    ''' <summary>
    ''' Shared by every method of this instance. Each method opens it on entry and closes it before
    ''' returning. Helpers receive this same object through setAccesBD, so their queries use the
    ''' connection and transaction opened here.
    ''' </summary>
    Dim dbAccess As New AMS_DBTools.CDBAccess
    ''' <summary>
    ''' Used only by del and DuplicateToVendor to draw ERREUR session numbers with getFirstID. Other
    ''' methods declare a local tool or Tool, which hides this field inside those methods.
    ''' </summary>
    Dim Tool As New CTools

    Public Function isCustomerLocked(ByVal idTiers As Integer) As Boolean
        dbAccess.openBase()

        ' isnull turns a NULL locked column into 0, so a customer with no value set counts as
        ' unlocked. CBool then maps any nonzero value to True.
        Dim b As Boolean = CBool(dbAccess.executeRequeteSelectUnique("select isnull(locked,0) from infosclient where idtiers = " & idTiers, -1))

        dbAccess.closeBase()
        Return b
    End Function

    Public Function getCustomer_packingList(ByVal idcustomer As Integer) As dts_customerPackingList
        Dim tool As New TalvoVia.Third.CCustomer
        ' setAccesBD can come before openBase because the helper keeps the same dbAccess object
        ' that is opened on the next line.
        tool.setAccesBD(dbAccess)

        dbAccess.openBase()
        Dim d As dts_customerPackingList = tool.getCustomer_packingList(idcustomer)
        dbAccess.closeBase()
        Return d
    End Function
    Public Function getJoursDefaut(ByVal idClient As Integer) As Integer
        Dim tool As New TalvoVia.Third.CCustomer
        tool.setAccesBD(dbAccess)

        dbAccess.openBase()
        Dim iJour As Integer = tool.getJoursDefaut(idClient)
        dbAccess.closeBase()
        Return iJour
    End Function
    Public Sub excludeFromStat(ByVal idTiers As Integer)
        Dim tool As New TalvoVia.Third.CCustomer
        tool.setAccesBD(dbAccess)
        dbAccess.openBase()
        tool.excludeFromStatFromID(idTiers)
        dbAccess.closeBase()
    End Sub
    ''' <summary>
    ''' idTiers has no declared type, so it arrives as Object and CInt converts it. A numeric string
    ''' such as "12" works; non-numeric text throws InvalidCastException.
    ''' </summary>
    Public Function getWebAccess(ByVal idTiers) As CCustomer.CWebAccess
        Dim tool As New TalvoVia.Third.CCustomer
        tool.setAccesBD(dbAccess)
        ' The helper reads the customer from its IDTiers property, so this must be set before
        ' getWebAccess is called.
        tool.IDTiers = CInt(idTiers)
        dbAccess.openBase()
        Dim w As CCustomer.CWebAccess = tool.getWebAccess()
        dbAccess.closeBase()
        Return w
    End Function

    Public Sub setWebAccess(ByVal w As CCustomer.CWebAccess)
        Dim tool As New TalvoVia.Third.CCustomer
        tool.setAccesBD(dbAccess)
        dbAccess.openBase()
        tool.setWebAccess(w)
        dbAccess.closeBase()
    End Sub
    Public Function getTVATiers(ByVal idtiers As Integer) As Integer
        Dim squery As String
        Dim iRes As Integer
        squery = "select idtva from tiers where idtiers = " & idtiers
        dbAccess.openBase()
        ' CInt converts the single value from the query; no remapping is done, so a stored 0 comes
        ' back as 0.
        iRes = CInt(dbAccess.executeRequeteSelectUnique(squery, -1))
        dbAccess.closeBase()
        Return iRes

    End Function
    Public Function getDeviseTiers(ByVal idtiers As Integer) As Integer
        Dim squery As String
        Dim iRes As Integer
        squery = "select iddevise from tiers where idtiers = " & idtiers
        dbAccess.openBase()
        iRes = CInt(dbAccess.executeRequeteSelectUnique(squery, -1))
        dbAccess.closeBase()
        ' A stored currency id of 0 is reported as -1. Callers therefore test only -1 for "no
        ' currency" here, unlike getTVATiers.
        If iRes = 0 Then iRes = -1

        Return iRes
    End Function

    Public Function getListe(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet

        Dim tool As New TalvoVia.Third.CCustomer
        Dim d As New DataSet


        dbAccess.openBase()
        tool.setAccesBD(dbAccess)

        d = tool.getListe(Spread, Filtre, IDUser, DisplayAll)
        dbAccess.closeBase()
        Return d

    End Function
    ''' <summary>
    ''' Returns the helper object itself, filled by getGeneralInfos. It still references dbAccess,
    ''' but that connection is closed by the time the caller gets it.
    ''' </summary>
    Public Function getGeneralInfos(ByVal IDTiers As Integer) As CCustomer
        Dim CFourn As New CCustomer

        CFourn.IDTiers = IDTiers

        dbAccess.openBase()
        CFourn.setAccesBD(dbAccess)
        CFourn.getGeneralInfos()
        dbAccess.closeBase()

        Return CFourn
    End Function
    
    ''' <summary>
    ''' TypeCoord selects the list: "F" loads CoordFact and "L" loads CoordLiv. The result is read
    ''' back from that property after the connection closes. Any other letter leaves coord
    ''' unassigned, so Nothing is returned.
    ''' </summary>
    Public Function getInfosCoord(ByVal IDTiers As Integer, ByVal TypeCoord As Char, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As CCoordonnees()
        Dim Tool As New CCustomer
        Tool.IDTiers = IDTiers

        Dim coord As TalvoVia.Third.CCoordonnees()
        dbAccess.openBase()
        Tool.setAccesBD(dbAccess)
        If TypeCoord = "F" Then Tool.CoordFact = Tool.getInfosCoord(TypeCoord, Spread, Filtre, IDUser, DisplayAll)
        If TypeCoord = "L" Then Tool.CoordLiv = Tool.getInfosCoord(TypeCoord, Spread, Filtre, IDUser, DisplayAll)
        dbAccess.closeBase()

        If TypeCoord = "F" Then
            coord = Tool.CoordFact
        ElseIf TypeCoord = "L" Then
            coord = Tool.CoordLiv
        End If

        Return coord
    End Function
    Public Function getInfosContact(ByVal IDTiers As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As CContact()
        Dim Tool As New CCustomer
        Tool.IDTiers = IDTiers
        dbAccess.openBase()
        Tool.setAccesBD(dbAccess)

        ' getInfosContact stores its result on the helper's Contact property instead of returning
        ' it, so the property is read after closing.
        Tool.getInfosContact(Spread, Filtre, IDUser, DisplayAll)
        dbAccess.closeBase()
        Return Tool.Contact
    End Function
    Public Function getInfosTrans(ByVal IDTiers As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As CThird.STransitaire()
        Dim Tool As New CCustomer
        Tool.IDTiers = IDTiers
        dbAccess.openBase()
        Tool.setAccesBD(dbAccess)

        ' Same pattern as contacts: the data lands in Tool.Transitaires, which is returned once
        ' the connection is closed.
        Tool.getInfosTrans(Spread, Filtre, IDUser, DisplayAll)
        dbAccess.closeBase()
        Return Tool.Transitaires
    End Function
    Public Function getInfosQuotations(ByVal IDTiers As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet
        Dim Tool As New CCustomer
        Tool.IDTiers = IDTiers
        dbAccess.openBase()
        Tool.setAccesBD(dbAccess)

        Dim d As DataSet = Tool.GetInfosQuotation(Spread, Filtre, IDUser, DisplayAll)
        dbAccess.closeBase()
        Return d
    End Function
    Public Function getInfosRequisitions(ByVal IDTiers As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet
        Dim Tool As New CCustomer
        Tool.IDTiers = IDTiers
        dbAccess.openBase()
        Tool.setAccesBD(dbAccess)

        Dim d As DataSet = Tool.GetInfosRequisition(Spread, Filtre, IDUser, DisplayAll)
        dbAccess.closeBase()
        Return d
    End Function
    Public Function getInfosRepairQuotation(ByVal IDTiers As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet
        Dim Tool As New CCustomer
        Tool.IDTiers = IDTiers
        dbAccess.openBase()
        Tool.setAccesBD(dbAccess)

        Dim d As DataSet = Tool.GetInfosRepairQuotation(Spread, Filtre, IDUser, DisplayAll)
        dbAccess.closeBase()
        Return d
    End Function
    Public Function getInfosRepairRequisition(ByVal IDTiers As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet
        Dim Tool As New CCustomer
        Tool.IDTiers = IDTiers
        dbAccess.openBase()
        Tool.setAccesBD(dbAccess)

        Dim d As DataSet = Tool.GetInfosRepairRequisition(Spread, Filtre, IDUser, DisplayAll)
        dbAccess.closeBase()
        Return d
    End Function
    ''' <summary>
    ''' The table adapter opens and closes its own connection from the copied connection string,
    ''' which is why dbAccess.openBase is not called. FillByIdTiers loads TBL_InfoFacturation for
    ''' that tiers.
    ''' </summary>
    Public Function getInfosDiversClientAsDTS_CoordFacturation(ByVal idTiers As Integer) As DTS_CoordFacturation
        Dim d As New DTS_CoordFacturation
        Dim adpt As New DTS_CoordFacturationTableAdapters.TBA_InfoFacturation
        adpt.Connection.ConnectionString = Me.dbAccess.getConnectionString()
        adpt.FillByIdTiers(d.TBL_InfoFacturation, idTiers)

        Return d
    End Function
    Public Function getInfosTransAsDTS_Transitaire(ByVal idTiers As Integer) As DTS_rep_transitaireCmdClient
        Return Nothing
    End Function
    Public Function getInfosDiversClientAsDTS_CoordLivraison(ByVal idTiers As Integer) As DTS_CoordLivraison
        Dim d As New DTS_CoordLivraison
        Dim adpt As New DTS_CoordLivraisonTableAdapters.TBA_InfoLivraison
        ' Same approach as the billing variant, filling TBL_InfoLivraison through an adapter-owned
        ' connection.
        adpt.Connection.ConnectionString = Me.dbAccess.getConnectionString()
        adpt.FillByIdTiers(d.TBL_InfoLivraison, idTiers)

        Return d
    End Function

    ''' <summary>
    ''' Scalar fields come from the first row only, while Devises gathers IDDEVISE from every row.
    ''' If the query returns no rows, info keeps its defaults: Nothing for the strings and Devises,
    ''' and 0 for the integers, including idincoterm.
    ''' </summary>
    Public Function getInfosDiversClient(ByVal IDClient As Integer) As CustomerSubInfo

        Dim Tool As New CCustomer
        Tool.IDTiers = IDClient
        dbAccess.openBase()
        Tool.setAccesBD(dbAccess)

        Dim d As DataSet = Tool.getInfosDivers()
        Dim toolConvert As New CConvert
        Dim info As New CustomerSubInfo
        If d.Tables(0).Rows.Count > 0 Then
            info.Prevention = CStr(toolConvert.ConvertDBNull(d.Tables(0).Rows(0).Item("LIBELLE"), ""))
            info.IDDelaisPaiement = CInt(toolConvert.ConvertDBNull(d.Tables(0).Rows(0).Item("IDDELAISPAIEMENT"), 0))
            info.IDModePaiment = CInt(toolConvert.ConvertDBNull(d.Tables(0).Rows(0).Item("IDMODEPAIEMENT"), 0))
            info.IDTVA = CInt(toolConvert.ConvertDBNull(d.Tables(0).Rows(0).Item("IDTVA"), 0))
            info.NrTVA = CStr(toolConvert.ConvertDBNull(d.Tables(0).Rows(0).Item("NRTVA"), ""))
            info.m_ExchRateDateOption = CInt(toolConvert.ConvertDBNull(d.Tables(0).Rows(0).Item("EXCHANGERATEDATEOPTION"), 0))
            ' A NULL incoterm becomes -1, unlike the other ids, which fall back to 0.
            info.idincoterm = CInt(toolConvert.ConvertDBNull(d.Tables(0).Rows(0).Item("idincoterm"), -1))

            Dim IDDev As Integer
            ' Each row can add one currency. Example: rows with IDDEVISE 3, NULL and 5 give
            ' Devises = {3, 5}, because NULL becomes 0 and 0 is skipped.
            For i As Integer = 0 To d.Tables(0).Rows.Count - 1
                IDDev = CInt(toolConvert.ConvertDBNull(d.Tables(0).Rows(i).Item("IDDEVISE"), 0))
                If IDDev <> 0 Then
                    If info.Devises Is Nothing Then
                        ' The array grows one slot at a time; the first hit creates a
                        ' single-element array, and ReDim Preserve extends it while keeping
                        ' earlier ids.
                        ReDim info.Devises(0)
                    Else
                        ReDim Preserve info.Devises(info.Devises.GetUpperBound(0) + 1)
                    End If
                    info.Devises(info.Devises.GetUpperBound(0)) = IDDev
                End If
            Next
        End If
        dbAccess.closeBase()

        Return info
    End Function
    Public Function getInfosFactures(ByVal IDTiers As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet
        Dim Tool As New CCustomer
        Tool.IDTiers = IDTiers
        dbAccess.openBase()
        Tool.setAccesBD(dbAccess)

        Dim d As DataSet = Tool.GetInfosFactures(Spread, Filtre, IDUser, DisplayAll)
        dbAccess.closeBase()

        Return d
    End Function


    ''' <summary>
    ''' Returns customer.IDTiers as left by customer.save. A DuplicateNameException is swallowed
    ''' after rollback and reported by forcing the id to -1. Any other exception is rethrown after
    ''' rollback, and Finally closes the connection in every case.
    ''' </summary>
    Public Function save(ByVal customer As CCustomer, ByVal IDUser As Integer) As Integer
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction
        customer.setAccesBD(dbAccess)
        Try
            customer.save(IDUser)
            dbAccess.transaction.Commit()
        Catch exp As DuplicateNameException
            dbAccess.transaction.Rollback()
            customer.IDTiers = -1
        Catch expc As Exception
            dbAccess.transaction.Rollback()
            Throw expc
        Finally
            dbAccess.closeBase()
        End Try

        Return customer.IDTiers
    End Function

    ''' <summary>
    ''' Deletes every id in a single transaction. Each CCustomer.del returns a list of messages, and
    ''' each message becomes an ERREUR row. The result is 0 when no messages came back, otherwise
    ''' the negated session number (session 42 gives -42). Any exception rolls back all deletions
    ''' and logged rows together.
    ''' </summary>
    Public Function del(ByVal IDTiers() As Integer) As Integer
        ' This initial list is replaced by each Cust.del result, so only the current customer's
        ' messages are written.
        Dim MesErreurs As New ArrayList
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction
        Tool.setAccesBD(dbAccess)
        Dim NumSession As Integer

        Try
            Dim Cust As CCustomer
            For i As Integer = 0 To IDTiers.GetUpperBound(0)
                Cust = New CCustomer
                Cust.IDTiers = IDTiers(i)
                Cust.setAccesBD(dbAccess)

                MesErreurs = Cust.del()
                If Not MesErreurs Is Nothing Then
                    If MesErreurs.Count > 0 Then
                        ' The session number is drawn once, on the first error, so all error rows
                        ' from one call share it.
                        If NumSession = 0 Then
                            NumSession = CInt(Tool.getFirstID("ERREUR", "IDSESSION"))
                        End If
                        ' Replace doubles each double quote so the message text stays inside the
                        ' double-quoted SQL literal.
                        For j As Integer = 0 To MesErreurs.Count - 1
                            'numero de session iDTiers message d'erreur
                            dbAccess.executeRequeteAction("INSERT INTO ERREUR(IDSESSION, CHAMPS1, CHAMPS2) VALUES(" & _
                                                                    NumSession & ", " & IDTiers(i) & ", """ & Replace(CStr(MesErreurs(j)), """", """""") & """)", -1)
                        Next
                    End If
                End If
            Next

            dbAccess.transaction.Commit()
        Catch expc As Exception
            dbAccess.transaction.Rollback()
            Throw expc
        Finally
            dbAccess.closeBase()
        End Try
        Return -NumSession
    End Function

    ''' <summary>
    ''' Returns -1 when customer.modify raises DuplicateNameException. On success the function ends
    ''' without Return, so VB yields the Integer default 0.
    ''' </summary>
    Public Function modify(ByVal customer As CCustomer, ByVal IDUser As Integer) As Integer

        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction
        customer.setAccesBD(dbAccess)
        Try
            customer.modify(IDUser)
            dbAccess.transaction.Commit()
        Catch exp As DuplicateNameException
            dbAccess.transaction.Rollback()
            Return -1
        Catch expc As Exception
            dbAccess.transaction.Rollback()
            Throw expc
        Finally
            dbAccess.closeBase()
        End Try

    End Function

    ''' <summary>
    ''' Each client gets its own transaction, so successful copies stay committed even if a later
    ''' client fails. An existing vendor (DuplicateNameException) rolls back only that client, then
    ''' logs "Error_ExistingVendor" under one shared session. The result is 0 or the negated session
    ''' number. Other exceptions roll back the current client and propagate.
    ''' </summary>
    Public Function DuplicateToVendor(ByVal clients() As Integer, ByVal IDUser As Integer) As Integer
        Dim iError As Integer

        Try
            dbAccess.openBase()
            For i As Integer = 0 To clients.GetUpperBound(0)
                Try
                    Dim c As New CCustomer
                    c.IDTiers = clients(i)
                    c.setAccesBD(dbAccess)
                    ' The transaction is set on dbAccess after c.setAccesBD; c holds the same
                    ' object, so its work still runs inside this transaction.
                    dbAccess.transaction = dbAccess.connection.BeginTransaction
                    c.DuplicateToVendor(IDUser)
                    dbAccess.transaction.Commit()

                Catch ex As DuplicateNameException
                    dbAccess.transaction.Rollback()
                    If iError = 0 Then
                        Tool.setAccesBD(dbAccess)
                        iError = Tool.getFirstID("ERREUR", "IDSESSION")
                    End If
                    ' This insert runs after the rollback with no open transaction, so the log row
                    ' persists independently of the failed copy.
                    dbAccess.executeRequeteAction("INSERT INTO ERREUR(IDSESSION, CHAMPS1, CHAMPS2) VALUES(" & _
                                    iError & ", " & clients(i) & ", ""Error_ExistingVendor"")", -1)
                Catch ex As Exception
                    dbAccess.transaction.Rollback()
                    Throw ex
                End Try
            Next
        Catch ex As Exception
            Throw ex
        Finally
            dbAccess.closeBase()
        End Try

        Return -iError
    End Function

    ''' <summary>
    ''' Me.ToString gives the full type name unless a base class overrides ToString.
    ''' </summary>
    Public Overrides Function GetServiceName() As String
        Return Me.ToString
    End Function

    ''' <summary>
    ''' Serializable value holder filled by getInfosDiversClient, so it can be passed whole to
    ''' callers.
    ''' </summary>
    <Serializable()> _
    Public Class CustomerSubInfo
        Public Prevention As String
        ''' <summary>
        ''' Stays Nothing when no row carries a nonzero currency id, so callers must check for
        ''' Nothing before reading its length.
        ''' </summary>
        Public Devises() As Integer
        Public IDModePaiment As Integer
        Public IDDelaisPaiement As Integer
        Public IDTVA As Integer
        Public NrTVA As String
        Public m_ExchRateDateOption As Integer
        Public idincoterm As Integer
    End Class


End Class
