' Store service that opens the shared CDBAccess connection around each call, passes it to a
' Third.CStore or CTools helper, and closes it again. Read methods return DataSets, CStore objects
' or CDatasetBinarySerializer wrappers. Store saves, deletes and the number-filling routines run
' inside a transaction on that same connection and roll back on error. fillRF and fillDN read
' NUMDOC labels, work out the missing numbers in each sequence and insert labels for them. Bin
' locations and stock lines are created or deleted with direct SQL.
Imports TalvoVia.Third
Imports System.Data

Public Class RSStore
    Inherits RSSPM
    ''' <summary>
    ''' Shared by every method; each method opens it at the start and closes it at the end, so a
    ''' transaction never outlives one call.
    ''' </summary>
    Dim dbAccess As AMS_DBTools.CDBAccess
    ''' <summary>
    ''' Only del uses this, to allocate the ERREUR session id on the connection it has just
    ''' attached.
    ''' </summary>
    Dim Tool As CTools

    Public Sub New()
        dbAccess = New AMS_DBTools.CDBAccess
        Tool = New CTools
    End Sub

    Public Function getListeComboWPF() As dts_stores_wpf
        Dim Store As New Third.CStore

        dbAccess.openBase()
        Store.setAccesBD(dbAccess)
        getListeComboWPF = Store.getListeWPF
        dbAccess.closeBase()

    End Function

    ''' <summary>
    ''' Unlike the other readers, this attaches the connection to the CStore before opening it. The
    ''' result is wrapped in a CDatasetBinarySerializer for the caller.
    ''' </summary>
    Public Function getStockAnalysis(Optional filter As String = "") As AMS_DBTools.CDatasetBinarySerializer
        Dim Store As New Third.CStore
        Dim ds As dts_stockAnalysis

        Store.setAccesBD(dbAccess)

        dbAccess.openBase()
        ds = Store.getStockAnalysis(filter)
        dbAccess.closeBase()

        Return New AMS_DBTools.CDatasetBinarySerializer(ds)
    End Function

    ''' <summary>
    ''' One number taken from a document label. m_toSave is False for numbers already in the table
    ''' and True for gap numbers the fill routines add and must insert.
    ''' </summary>
    Private Class CDocNumber
        Public m_str As String
        Public m_toSave As Boolean

        Public Sub New(ByVal str As String, ByVal toSave As Boolean)
            m_str = str
            m_toSave = toSave

        End Sub
    End Class

    ''' <summary>
    ''' Orders entries by the integer value of m_str, so "9" sorts before "10". Text that does not
    ''' parse as an Integer makes Integer.Parse throw.
    ''' </summary>
    Private Class CDocNumberComparer
        Implements IComparer(Of CDocNumber)

        Public Function Compare(ByVal x As CDocNumber, ByVal y As CDocNumber) As Integer Implements IComparer(Of CDocNumber).Compare
            If Integer.Parse(x.m_str) < Integer.Parse(y.m_str) Then
                Return -1
            ElseIf Integer.Parse(x.m_str) > Integer.Parse(y.m_str) Then
                Return 1
            ElseIf Integer.Parse(x.m_str) = Integer.Parse(y.m_str) Then
                Return 0
            End If
        End Function

    End Class

    ''' <summary>
    ''' Fills the gaps in the RF-TLS numbering. It reads the existing labels, adds each missing
    ''' number between the lowest and highest, and inserts a NUMDOC row for every added number, all
    ''' in one transaction.
    ''' </summary>
    Public Sub fillRF()

        Dim l As New List(Of CDocNumber)
        Dim ds As DataSet
        Dim sql As String = "select * from numdoc where idnumdoc >= 102378 and libelle like 'RF-TLS%' order by libelle asc"
        Dim id As String
        Dim dr As DataRow
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction
        Try

            ds = dbAccess.executeRequeteSelect(sql)

            For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                dr = ds.Tables(0).Rows(i)
                ' Drops the first seven characters, which is the prefix plus one zero, so
                ' "RF-TLS012345" gives "12345".
                id = dr("libelle").ToString.Substring(7)
                l.Add(New CDocNumber(id, False))
            Next

            Dim sorted As Boolean = False

            ' Each pass sorts, finds the first adjacent pair that is not consecutive, and appends
            ' the successor of the lower value. For 5, 6, 9, the first pass adds 7 and the second
            ' adds 8. The third pass finds no gap and ends the loop. Only numbers between existing
            ' ones are added, never beyond the highest.
            While sorted = False

                l.Sort(New CDocNumberComparer)
                Dim existFlag As Boolean = False
                For i As Integer = 0 To l.Count - 2
                    If Integer.Parse(l(i).m_str) <> Integer.Parse(l(i + 1).m_str) - 1 Then
                        l.Add(New CDocNumber((Integer.Parse(l(i).m_str) + 1).ToString, True))
                        existFlag = True
                        Exit For
                    End If
                Next
                If existFlag = False Then
                    sorted = True
                End If

            End While

            Dim l_FromLib As New ArrayList
            For i As Integer = 0 To l.Count - 1
                Dim id_str As String = l(i).m_str
                ' Adds at most one zero, so "999" becomes "0999" and the label "RF-TLS00999".
                ' Numbers of five or more digits are left as they are.
                If id_str.Length < 5 Then
                    id_str = "0" & id_str
                End If
                ' Only gap numbers are inserted; numbers that came from the table are skipped.
                If l(i).m_toSave = True Then
                    l_FromLib.Add("RF-TLS0" & id_str)
                End If

            Next
            Dim toolBase As New CTools
            toolBase.setAccesBD(dbAccess)
            For i As Integer = 0 To l_FromLib.Count - 1
                ' A new id is taken from CTools.getFirstID on each iteration. This runs on the
                ' same transaction, so it sees the rows this loop has already inserted.
                Dim id_int = toolBase.getFirstID("NUMDOC", "IDNUMDOC")
                Dim libelle As String = l_FromLib(i)
                sql = "insert into numdoc values (" & id_int & ", 9, '" & libelle & "', 72, getdate(), -1)"
                dbAccess.executeRequeteAction(sql, -1)
            Next

            dbAccess.transaction.Commit()

        Catch ex As Exception
            ' The exception is not rethrown. After a rollback the caller gets no sign that nothing
            ' was inserted.
            dbAccess.transaction.Rollback()
        Finally
            dbAccess.closeBase()
        End Try

    End Sub

    ''' <summary>
    ''' Does the same gap filling as fillRF for DN-TLS labels, with its own starting id and type
    ''' value. It does not zero-pad before adding the "DN-TLS0" prefix.
    ''' </summary>
    Public Sub fillDN()

        Dim l As New List(Of CDocNumber)
        Dim ds As DataSet
        Dim sql As String = "select * from numdoc where idnumdoc >= 102367 and libelle like 'DN-TLS%' order by libelle asc"
        Dim id As String
        Dim dr As DataRow
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction
        Try

            ds = dbAccess.executeRequeteSelect(sql)

            For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                dr = ds.Tables(0).Rows(i)
                id = dr("libelle").ToString.Substring(7)
                l.Add(New CDocNumber(id, False))
            Next

            Dim sorted As Boolean = False

            While sorted = False

                l.Sort(New CDocNumberComparer)
                Dim existFlag As Boolean = False
                For i As Integer = 0 To l.Count - 2
                    If Integer.Parse(l(i).m_str) <> Integer.Parse(l(i + 1).m_str) - 1 Then
                        l.Add(New CDocNumber((Integer.Parse(l(i).m_str) + 1).ToString, True))
                        existFlag = True
                        Exit For
                    End If
                Next
                If existFlag = False Then
                    sorted = True
                End If

            End While

            Dim l_FromLib As New ArrayList
            For i As Integer = 0 To l.Count - 1
                If l(i).m_toSave = True Then
                    l_FromLib.Add("DN-TLS0" & l(i).m_str)
                End If

            Next
            Dim toolBase As New CTools
            toolBase.setAccesBD(dbAccess)
            For i As Integer = 0 To l_FromLib.Count - 1
                Dim id_int = toolBase.getFirstID("NUMDOC", "IDNUMDOC")
                Dim libelle As String = l_FromLib(i)
                sql = "insert into numdoc values (" & id_int & ", 12, '" & libelle & "', 72, getdate(), -1)"
                dbAccess.executeRequeteAction(sql, -1)
            Next

            dbAccess.transaction.Commit()

        Catch ex As Exception
            ' As in fillRF, the failure is swallowed after the rollback.
            dbAccess.transaction.Rollback()
        Finally
            dbAccess.closeBase()

        End Try

    End Sub

    ''' <summary>
    ''' No transaction is opened here. Each delete takes effect on its own, so a failure partway
    ''' leaves the earlier lines already deleted.
    ''' </summary>
    Public Sub deleteStockLine(ids As List(Of CDeleteLineData))

        dbAccess.openBase()
        For Each id As CDeleteLineData In ids
            Dim sql As String = "delete from stock where iddepot = " & id.idDepot & " and idref = " & id.idRef
            dbAccess.executeRequeteAction(sql, -1)
        Next
        dbAccess.closeBase()
    End Sub

    ''' <summary>
    ''' Serializable so that callers can pass a list of depot and reference pairs to
    ''' deleteStockLine.
    ''' </summary>
    <Serializable()> _
    Public Class CDeleteLineData
        Public idDepot As Integer
        Public idRef As Integer

        Public Sub New(idDepot As Integer, idRef As Integer)
            Me.idDepot = idDepot
            Me.idRef = idRef
        End Sub
    End Class

    ''' <summary>
    ''' Deletes every localisation id in one transaction. On the first failure it rolls back all the
    ''' deletes and rethrows the exception to the caller. Each element must unbox to Integer.
    ''' </summary>
    Public Sub deleteBinNumber(ids As ArrayList)
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction
        Try
            For Each id As Integer In ids
                Dim sql As String = "delete from localisation where idlocalisation = " & id
                dbAccess.executeRequeteAction(sql, -1)
            Next
            dbAccess.transaction.Commit()
        Catch ex As Exception
            dbAccess.transaction.Rollback()
            Throw ex
        Finally
            dbAccess.closeBase()
        End Try

    End Sub

    ''' <summary>
    ''' Returns False without inserting when a localisation with the same label already exists.
    ''' Otherwise it inserts the label with the user and the current server date, then returns True.
    ''' </summary>
    Public Function createBinNumber(bin As String, iduser As Integer) As Boolean
        dbAccess.openBase()

        ' Nothing is treated as an empty label, and single quotes are doubled so the text stays
        ' inside the SQL string literal.
        Dim safeBin As String = If(bin, "").Replace("'", "''")
        Dim sql As String = "select count(libelle) from localisation where libelle = '" & safeBin & "'"
        ' Both the check and the insert run outside a transaction.
        Dim count As Integer = dbAccess.executeRequeteSelectUnique(sql, -1)

        If count > 0 Then
            dbAccess.closeBase()
            Return False
        End If

        Dim binTool As New CTools
        binTool.setAccesBD(dbAccess)
        Dim id As Integer = binTool.getFirstID("localisation", "idlocalisation")

        sql = "insert into localisation values (" & id & ", " & "'" & safeBin & "', " & iduser & ", getdate())"
        dbAccess.executeRequeteAction(sql, -1)
        dbAccess.closeBase()

        Return True

    End Function

    ''' <summary>
    ''' Loads the VDETAILBINNUMBER view through its typed table adapter, using this service's
    ''' connection string. bin is matched as a prefix: "A1" becomes "A1%".
    ''' </summary>
    Public Function getBinNumber(bin As String, flagWithUnused As Boolean, Optional iddepot As Integer = -1) As AMS_DBTools.CDatasetBinarySerializer
        Dim ta As New TalvoVia.DTS_VDETAILBINNUMBERTableAdapters.VDETAILBINNUMBERTableAdapter
        ta.Connection.ConnectionString = dbAccess.getConnectionString
        Dim ds As DTS_VDETAILBINNUMBER
        ds = New DTS_VDETAILBINNUMBER

        ' An iddepot of -1 (the default) passes Nothing, so the depot is left to the adapter query
        ' instead of being given an id.
        If iddepot > -1 Then
            ta.Fill(ds.VDETAILBINNUMBER, bin & "%", iddepot, flagWithUnused)
        Else
            ta.Fill(ds.VDETAILBINNUMBER, bin & "%", Nothing, flagWithUnused)
        End If

        Return New AMS_DBTools.CDatasetBinarySerializer(ds)
    End Function

    Public Function getListe(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As System.Data.DataSet
        Dim Store As New Third.CStore
        getListe = New System.Data.DataSet

        dbAccess.openBase()
        Store.setAccesBD(dbAccess)
        getListe = Store.getListe(Spread, Filtre, IDUser, DisplayAll)
        dbAccess.closeBase()

    End Function

    Public Function getListe_WithOutlet() As System.Data.DataSet
        Dim Store As New Third.CStore
        getListe_WithOutlet = New System.Data.DataSet

        dbAccess.openBase()
        Store.setAccesBD(dbAccess)
        getListe_WithOutlet = Store.getListe_WithOutlet
        dbAccess.closeBase()
    End Function

    '20121219 - add getListeReception function
    Public Function getListeReception(ByVal IDPN As Integer,
                                        ByVal IDSite As Integer,
                                        ByVal Spread As String,
                                        ByVal Filtre() As String,
                                        ByVal IDUser As Integer,
                                        ByVal DisplayAll As Boolean) As System.Data.DataSet
        Dim Store As New Third.CStore
        getListeReception = New System.Data.DataSet

        dbAccess.openBase()
        Store.setAccesBD(dbAccess)
        getListeReception = Store.getListeReception(IDPN,
                                                    IDSite,
                                                    Spread,
                                                    Filtre,
                                                    IDUser,
                                                    DisplayAll)
        dbAccess.closeBase()

    End Function

    Public Function getListeNonAffectes(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean, allOutlet As Boolean) As System.Data.DataSet
        Dim Store As New Third.CStore
        getListeNonAffectes = New System.Data.DataSet

        dbAccess.openBase()
        Store.setAccesBD(dbAccess)
        getListeNonAffectes = Store.getListeNonAffectes(Spread, Filtre, IDUser, DisplayAll, allOutlet)
        dbAccess.closeBase()
    End Function

    ''' <summary>
    ''' Returns the CStore filled by getGeneralInfos for the given third-party id.
    ''' </summary>
    Public Function getGeneralInfos(ByVal IDTiers As Integer) As Third.CStore
        Dim Store As New Third.CStore
        Store.IDTiers = IDTiers
        dbAccess.openBase()
        Store.setAccesBD(dbAccess)
        Store.getGeneralInfos()
        dbAccess.closeBase()

        Return (Store)
    End Function

    ''' <summary>
    ''' Fills the store's contacts with the list parameters and returns only its Contact array.
    ''' </summary>
    Public Function getInfosContact(ByVal IDTiers As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As Third.CContact()
        Dim Store As New Third.CStore
        Store.IDTiers = IDTiers
        dbAccess.openBase()
        Store.setAccesBD(dbAccess)
        Store.getInfosContact(Spread, Filtre, IDUser, DisplayAll)
        dbAccess.closeBase()

        Return (Store.Contact)
    End Function

    ''' <summary>
    ''' Returns a CStore loaded through getPrivilegedInfos instead of getGeneralInfos.
    ''' </summary>
    Public Function getCoordDepot(ByVal IDTiers As Integer) As Third.CStore
        Dim Store As New Third.CStore
        Store.IDTiers = IDTiers
        dbAccess.openBase()
        Store.setAccesBD(dbAccess)
        Store.getPrivilegedInfos()
        dbAccess.closeBase()

        Return (Store)
    End Function

    Public Function getDetailsStock(ByVal IDTiers As Integer, ByVal IDRef As Integer, ByVal Spread As String,
                                    ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As System.Data.DataSet
        Dim ds As System.Data.DataSet
        Dim Store As New Third.CStore

        Store.IDTiers = IDTiers
        dbAccess.openBase()
        Store.setAccesBD(dbAccess)
        ds = Store.getDetailsStock(IDRef, Spread, Filtre, IDUser, DisplayAll)
        dbAccess.closeBase()

        Return ds

    End Function

    ''' <summary>
    ''' Saves a new store in a transaction and returns its IDTiers. A DuplicateNameException is
    ''' rolled back and reported as -1 instead of being thrown. Any other exception is rolled back
    ''' and rethrown.
    ''' </summary>
    Public Function SaveNew(ByVal store As Third.CStore, ByVal IDUser As Integer) As Integer
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction
        store.setAccesBD(dbAccess)
        Try
            store.SaveNew(IDUser)
            dbAccess.transaction.Commit()
        Catch ex As DuplicateNameException
            dbAccess.transaction.Rollback()
            store.IDTiers = -1
        Catch ex As Exception
            dbAccess.transaction.Rollback()
            Throw ex
        Finally
            dbAccess.closeBase()
        End Try
        Return (store.IDTiers)
    End Function

    ''' <summary>
    ''' Deletes each store in one transaction. Messages that a CStore.del call returns are logged in
    ''' ERREUR under one session id, which is allocated the first time a message appears. The method
    ''' returns the negated session id, or 0 when no store produced messages.
    ''' </summary>
    Public Function del(ByVal IDTiers() As Integer) As Integer
        Dim l As New ArrayList
        Dim store As Third.CStore
        Dim idError As Integer

        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction
        Tool.setAccesBD(dbAccess)

        Try

            For i As Integer = 0 To IDTiers.GetUpperBound(0)
                store = New Third.CStore
                store.IDTiers = IDTiers(i)
                store.setAccesBD(dbAccess)
                l = store.del()

                If Not l Is Nothing Then
                    If l.Count > 0 Then
                        If idError = 0 Then
                            idError = Tool.getFirstID("ERREUR", "IDSESSION")
                        End If
                        For j As Integer = 0 To l.Count - 1
                            ' Stores the third-party id in CHAMPS1 and the message in CHAMPS2,
                            ' wrapped in double quotes with any inner double quotes doubled.
                            dbAccess.executeRequeteAction("INSERT INTO ERREUR(IDSESSION, CHAMPS1, CHAMPS2) VALUES(" & idError & ", " & IDTiers(i) & ", """ & Replace(CStr(l.Item(j)), """", """""") & """)", -1)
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

        Return (-idError)
    End Function

    ''' <summary>
    ''' Returns 0 on success because the local IDTiers is only assigned on a duplicate. It returns
    ''' -1 when a DuplicateNameException was rolled back. Other exceptions are rolled back and
    ''' rethrown.
    ''' </summary>
    Public Function SaveModify(ByVal store As Third.CStore, ByVal IDUser As Integer) As Integer
        Dim IDTiers As Integer
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction
        store.setAccesBD(dbAccess)
        Try
            store.SaveModify(IDUser)
            dbAccess.transaction.Commit()
        Catch ex As DuplicateNameException
            dbAccess.transaction.Rollback()
            IDTiers = -1
        Catch ex As Exception
            dbAccess.transaction.Rollback()
            Throw ex
        Finally
            dbAccess.closeBase()
        End Try
        Return (IDTiers)
    End Function

    ''' <summary>
    ''' IDDepot is passed to the store as IDTiers, so the depot identifies the store being queried.
    ''' </summary>
    Public Function getListeLocaVides(ByVal IDDepot As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As System.Data.DataSet
        Dim Store As New Third.CStore
        Store.IDTiers = IDDepot

        dbAccess.openBase()
        Store.setAccesBD(dbAccess)
        getListeLocaVides = Store.getListeLocaVides(Spread, Filtre, IDUser, DisplayAll)
        dbAccess.closeBase()
    End Function

    'Renvoie l'historique d'une pn dans un depot
    Public Function getPNHistory(ByVal IDPN As Integer, ByVal IDDepot As Integer, ByVal Spread As String, ByVal IDUser As Integer) As System.Data.DataSet
        Dim Store As New Third.CStore
        Store.IDTiers = IDDepot

        dbAccess.openBase()
        Store.setAccesBD(dbAccess)
        getPNHistory = Store.getPNHistory(IDPN, Spread, IDUser)
        dbAccess.closeBase()
    End Function

    ''' <summary>
    ''' Reports the service name as this instance's ToString result.
    ''' </summary>
    Public Overrides Function GetServiceName() As String
        Return Me.ToString
    End Function

End Class
