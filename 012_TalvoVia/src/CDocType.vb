' Manages document numbering formats and the counters behind them, and lists document types,
' subtypes and formats from the database. Format definitions are loaded and saved as typed tables
' through a grid adapter keyed by 2090, 2091 or 2092. Number generation and cancellation run SQL
' directly against FORMATTYPECOMPTEUR, FORMAT, SOUSTYPEDOC and NUMDOC. getNextDocNumber builds a
' number from the subtype root and the format's counter parts, then advances the stored counter.
' tryToAnnuleResa either rolls that counter back or parks the cancelled number in NUMDOC, and
' getUnusedDocNumber lists parked numbers for reuse. All queries and saves go through the dbAccess
' field.
Option Strict Off
Option Explicit On
Imports TalvoVia.NSDocType
Imports System.Collections.Generic
Imports System.Text

<Serializable()> Public Class CDocType

    '-----------------------------------------------------------------
    '                       Fields
    '-----------------------------------------------------------------
    <NonSerialized()> Private dbAccess As DRADEREX_DBTools.CDBAccess

    '-----------------------------------------------------------------
    '                       Functions
    '-----------------------------------------------------------------
    Public Sub New()
        ' Each instance creates its own CDBAccess unless setDBAccess later replaces it.
        dbAccess = New DRADEREX_DBTools.CDBAccess
    End Sub
    ''' <summary>
    ''' Lets a caller share its connection object; the CDocSubType and CFormat objects built later
    ''' by this class receive the same one.
    ''' </summary>
    Public Sub setDBAccess(ByVal dba As DRADEREX_DBTools.CDBAccess)
        dbAccess = dba
    End Sub

    ''' <summary>
    ''' Saves in a fixed order: subtypes first, then formats with permanent ids, then counter parts
    ''' relinked to those ids. The relink needs the temporary-to-permanent map built while saving
    ''' formats.
    ''' </summary>
    Friend Function saveNumdocFormat(ByVal soustypedoc As DTS_SousTypeDoc, ByVal format As DTS_format, ByVal formattypecompteur1 As DTS_formatTypeCompteur, ByVal formattypecompteur2 As DTS_formatTypeCompteur, ByVal iduser As Integer)
        Dim adapter As PeldeRex.CDataSetAdapter
        adapter = New PeldeRex.CDataSetAdapter(2090, dbAccess, PeldeRex.CAllGridDescriptor.getInstance)
        adapter.save(iduser, soustypedoc.TBL_SOUSTYPEDOC)
        ' New ids start one past the highest stored idformat. With an empty table isnull gives 0,
        ' so the first id is 1.
        Dim idformat As Integer = CInt(dbAccess.executeRequeteSelectUnique("select isnull(max(idformat), 0) + 1 from format"))
        Dim idformat_newid As New Hashtable
        For Each row As DTS_format.TBL_FORMATRow In format.TBL_FORMAT.Rows
            If row.RowState = DataRowState.Added Then
                ' An Added row whose temporary id was already seen is marked Unchanged. The
                ' adapter then skips it, so only the first row per temporary id is inserted.
                If idformat_newid.ContainsKey(row.IDFORMAT) Then
                    row.AcceptChanges()
                Else
                    ' Key is the temporary id and value the permanent one. For example, temporary
                    ' ids -1 and -2 with a stored maximum of 7 become 8 and 9.
                    idformat_newid.Add(row.IDFORMAT, idformat)

                    row.IDFORMAT = idformat
                    idformat += 1
                End If
            End If
        Next
        ' The format table is saved only after the renumbering, so inserted rows carry permanent
        ' ids.
        adapter = New PeldeRex.CDataSetAdapter(2091, dbAccess, PeldeRex.CAllGridDescriptor.getInstance)
        adapter.save(iduser, format.TBL_FORMAT)
        Dim rowAdd As Integer
        For Each idf As Integer In idformat_newid.Keys
            rowAdd = 0
            ' Counter rows still holding the temporary id are relinked. Only the first two per
            ' format get the new id; any further row is accepted, so it is neither inserted nor
            ' given an id in the next loop.
            For Each row As DTS_formatTypeCompteur.TBL_FORMATTYPECOMPTEURRow In formattypecompteur1.TBL_FORMATTYPECOMPTEUR.Select("idformat = " & idf)
                If rowAdd >= 2 Then
                    row.AcceptChanges()
                Else
                    row.IDFORMAT = CInt(idformat_newid.Item(idf))
                    rowAdd += 1
                End If
            Next
        Next
        ' Same max-plus-one scheme as for idformat, applied only to rows still in the Added state.
        Dim idtypecpt As Integer = CInt(dbAccess.executeRequeteSelectUnique("select isnull(max(idformattypecompteur),0) + 1 from formattypecompteur"))
        For Each row As DTS_formatTypeCompteur.TBL_FORMATTYPECOMPTEURRow In formattypecompteur1.TBL_FORMATTYPECOMPTEUR.Rows
            If row.RowState = DataRowState.Added Then
                row.IDFORMATTYPECOMPTEUR = idtypecpt
                idtypecpt += 1
            End If
        Next
        ' Counter parts are saved last, so the format rows they point to already exist.
        adapter = New PeldeRex.CDataSetAdapter(2092, dbAccess, PeldeRex.CAllGridDescriptor.getInstance)
        adapter.save(iduser, formattypecompteur1.TBL_FORMATTYPECOMPTEUR)
    End Function

    ''' <summary>
    ''' Builds a fresh dataset and fills it through the same adapter id that saveNumdocFormat saves
    ''' with, so an edited table can be passed back to it.
    ''' </summary>
    Friend Function getSousTypeDoc() As DTS_SousTypeDoc
        Dim adapter As PeldeRex.CDataSetAdapter
        adapter = New PeldeRex.CDataSetAdapter(2090, dbAccess, PeldeRex.CAllGridDescriptor.getInstance)
        Dim soustypedoc As New DTS_SousTypeDoc
        adapter.load(soustypedoc.TBL_SOUSTYPEDOC)
        Return soustypedoc
    End Function

    ''' <summary>
    ''' Loads the format table through adapter 2091, the one used when saving formats.
    ''' </summary>
    Friend Function getFormat() As DTS_format
        Dim adapter As PeldeRex.CDataSetAdapter
        adapter = New PeldeRex.CDataSetAdapter(2091, dbAccess, PeldeRex.CAllGridDescriptor.getInstance)
        Dim format As New DTS_format
        adapter.load(format.TBL_FORMAT)
        Return format
    End Function

    ''' <summary>
    ''' Loads counter parts through adapter 2092, matching the save in saveNumdocFormat.
    ''' </summary>
    Friend Function getFormatTypeCompteur() As DTS_formatTypeCompteur
        Dim adapter As PeldeRex.CDataSetAdapter
        adapter = New PeldeRex.CDataSetAdapter(2092, dbAccess, PeldeRex.CAllGridDescriptor.getInstance)
        Dim formattypecompteur As New DTS_formatTypeCompteur
        adapter.load(formattypecompteur.TBL_FORMATTYPECOMPTEUR)
        Return formattypecompteur
    End Function

    Public Sub incremente(ByVal idformat As Integer)
        Dim requete As String

        ' VALEUR is stored as text, so the server converts it to int, adds one and converts it
        ' back; a non-numeric value makes the update fail. This targets the part of rang 1,
        ' whereas getNextDocNumber updates the part with idtypecompteur 2.
        requete = "update formattypecompteur set valeur = convert(varchar, convert(int, valeur) + 1) where idformat = " & idformat & " and rang = 1"
        dbAccess.executeRequeteAction(requete)
    End Sub

    Public Function getFormatTypeDoc(ByVal IDTypeDoc As Integer) As DataSet
        Dim ds As New DataSet

        ' The query result replaces the empty DataSet created above.
        ds = dbAccess.executeRequeteSelect("SELECT FORMAT.IDFORMAT, FORMAT.LIBELLE AS FORMAT " & _
                                           "FROM FORMAT " & _
                                           "WHERE FORMAT.IDTYPEDOC = " & IDTypeDoc & " " & _
                                           "ORDER BY FORMAT ASC")

        getFormatTypeDoc = ds
    End Function

    Public Function getSubDocTypeListe() As DataSet
        Dim ds As New DataSet

        ' The inner join leaves out subtypes whose IDTYPEDOC has no TYPEDOC row.
        ds = dbAccess.executeRequeteSelect("SELECT SOUSTYPEDOC.IDSOUSTYPEDOC, SOUSTYPEDOC.LIBELLE AS SOUSTYPEDOC, TYPEDOC.LIBELLE AS TYPEDOC " & _
                                           "FROM SOUSTYPEDOC " & _
                                           "INNER JOIN TYPEDOC ON TYPEDOC.IDTYPEDOC = SOUSTYPEDOC.IDTYPEDOC " & _
                                           "ORDER BY SOUSTYPEDOC ASC")

        getSubDocTypeListe = ds
    End Function

    Public Function getInfosSousTypeDoc(ByVal IDSousTypeDoc As Integer) As CDocSubType
        Dim st As New CDocSubType

        ' The id and connection are set before getInfos is called, so the returned object is
        ' filled from the same database.
        st.IDSousTypeDoc = IDSousTypeDoc
        st.setAccesBD(dbAccess)
        st.getInfos()
        Return st
    End Function

    Public Function getInfosFormat(ByVal IDFormat As Integer) As CFormat
        Dim fm As New CFormat

        ' Same pattern as getInfosSousTypeDoc: id, then connection, then getInfos.
        fm.IDFormat = IDFormat
        fm.setAccesBD(dbAccess)
        fm.getInfos()
        Return fm
    End Function

    Public Function getTypeCompteurListe() As DataSet
        Dim ds As New DataSet

        ds = dbAccess.executeRequeteSelect("SELECT TYPECOMPTEUR.IDTYPECOMPTEUR, TYPECOMPTEUR.LIBELLE " & _
                                           "FROM TYPECOMPTEUR " & _
                                           "ORDER BY TYPECOMPTEUR.LIBELLE ASC")

        getTypeCompteurListe = ds
    End Function

    ''' <summary>
    ''' Returns the number before the counter advances. For example, root "DC", a free-text part
    ''' "A/" and a counter 42 with 5 digits give "DCA/00042", and the stored counter becomes 43.
    ''' </summary>
    Public Function getNextDocNumber(ByVal IDFormat As Integer, Optional ByVal dontIncrement As Boolean = False) As String
        Dim rowsRequete As DataSet
        Dim requete As String
        Dim res As Integer

        ' Parts are ordered by RANG so they concatenate in rank order.
        rowsRequete = dbAccess.executeRequeteSelect("SELECT TYPECOMPTEUR.LIBELLE, FORMATTYPECOMPTEUR.VALEUR, FORMATTYPECOMPTEUR.NBDIGIT " & _
                                                    "FROM FORMATTYPECOMPTEUR " & _
                                                    "INNER JOIN TYPECOMPTEUR ON TYPECOMPTEUR.IDTYPECOMPTEUR = FORMATTYPECOMPTEUR.IDTYPECOMPTEUR " & _
                                                    "WHERE FORMATTYPECOMPTEUR.IDFORMAT = " & IDFormat & " " & _
                                                    "ORDER BY FORMATTYPECOMPTEUR.RANG ASC")
        res = 0
        Dim strNumDoc As New StringBuilder
        ' Reads the root of the subtype linked to the format; isnull turns a null racine into an
        ' empty string.
        Dim txt As String = CStr(dbAccess.executeRequeteSelectUnique("select isnull(soustypedoc.racine, '') " & _
                                                        "from soustypedoc " & _
                                                        "left join format on format.idsoustypedoc = soustypedoc.idsoustypedoc " & _
                                                        "where format.idformat = " & IDFormat))
        strNumDoc.Append(txt)

        For i As Integer = 0 To rowsRequete.Tables(0).Rows.Count - 1
            ' Labels other than these two are skipped and add nothing to the number.
            Select Case rowsRequete.Tables(0).Rows(i).Item("LIBELLE")
                Case "BD_FreeText"
                    strNumDoc.Append(rowsRequete.Tables(0).Rows(i).Item("VALEUR"))
                Case "BD_NumericCounter"
                    ' Pads with leading zeros to NBDIGIT, so 42 with 5 digits gives "00042"; a
                    ' value wider than NBDIGIT keeps all its digits.
                    strNumDoc.Append(Format(CInt(rowsRequete.Tables(0).Rows(i).Item("VALEUR")), New String("0"c, CInt(rowsRequete.Tables(0).Rows(i).Item("NBDIGIT")))))
                    ' With Option Strict Off the padded string converts back to Integer, so res
                    ' holds the plain value, 42. If there are several numeric parts, the last one
                    ' wins.
                    res = Format(CInt(rowsRequete.Tables(0).Rows(i).Item("VALEUR")), New String("0"c, CInt(rowsRequete.Tables(0).Rows(i).Item("NBDIGIT"))))
            End Select
        Next

        ' Preview mode: the number is built but the counter is left untouched.
        If dontIncrement Then
            Return strNumDoc.ToString
        End If

        ' Stores res + 1 in the part whose idtypecompteur is 2, whatever its label.
        ' tryToAnnuleResa relies on this value being one past the number just issued.
        requete = "update formattypecompteur set VALEUR = '" & CStr(res + 1) & "' where idformat = " & CStr(IDFormat) & " and idtypecompteur = 2"
        dbAccess.executeRequeteAction(requete)

        getNextDocNumber = strNumDoc.ToString
    End Function

    ''' <summary>
    ''' Undoes the reservation of an issued number: the last issued number rolls the counter back,
    ''' and an older one is parked in NUMDOC. nb lets the caller roll back further than the
    ''' cancelled number.
    ''' </summary>
    Public Function tryToAnnuleResa(ByVal idFormat As Integer, ByVal numero As String, Optional ByVal nb As Integer = 0)
        ' An empty number or format id 0 returns at once without touching the database.
        If numero = "" OrElse idFormat = 0 Then Exit Function
        Dim lastCpt As Integer = 0
        Dim requete As String = "select valeur from formattypecompteur where idformat = " & idFormat & " and idtypecompteur = 2"
        ' lastCpt is the next value getNextDocNumber would issue.
        lastCpt = CInt(dbAccess.executeRequeteSelectUnique(requete))
        Dim nbCpt As Integer
        Try
            ' The counter part is read from the trailing digits of the number; if that fails,
            ' the text after the first "/" is used instead, and if neither parses, nbCpt stays 0.
            nbCpt = CInt(numero.Substring(numero.TrimEnd("0123456789".ToCharArray()).Length))
        Catch ex As Exception
            ' With no "/" IndexOf gives -1, so the whole string is tried.
            Dim temp As String = numero.Substring(numero.IndexOf("/") + 1, numero.Length - (numero.IndexOf("/") + 1))
            If Integer.TryParse(temp, Nothing) Then
                nbCpt = CInt(temp)
            End If
        End Try
        If nbCpt = lastCpt Then
            'on en aurrait dejà utilisé un nouveau veut ellement dire que l'on annule la dernière ressource utilisé dans la bd... donc on la remet en utilisable.
        ElseIf nbCpt = lastCpt - 1 Then
            ' For example, after "DC00042" is issued the counter is 43; cancelling it gives nbCpt
            ' 42 = 43 - 1, so VALEUR becomes 42 and 00042 is issued again. With nb = 1 it becomes
            ' 41.
            requete = "update formattypecompteur set VALEUR = " & nbCpt - nb & " where idformat = " & idFormat & " and idtypecompteur = 2"
            dbAccess.executeRequeteAction(requete)
        Else
            ' For an older number the counter stays as it is; the number is stored in NUMDOC,
            ' where getUnusedDocNumber can offer it again.
            Dim tools As New CTools
            tools.setAccesBD(dbAccess)
            requete = "select count(idnumdoc) from numdoc where libelle = '" & Replace(numero, "'", "''") & "'"
            If dbAccess.executeRequeteSelectUnique(requete) = 0 Then
                Dim idnumdoc As Integer = tools.getFirstID("numdoc", "idnumdoc")
                ' The count is checked again after taking the new id and just before the insert.
                Dim it As Boolean = CBool(dbAccess.executeRequeteSelectUnique("select count(idnumdoc) from numdoc where libelle = '" & Replace(numero, "'", "''") & "'"))
                If Not it Then
                    Dim idStDoc As Integer = CInt(dbAccess.executeRequeteSelectUnique("select top 1 idsoustypedoc from format where idformat = " & idFormat))
                    ' Positional insert with no column list, so the values must follow NUMDOC's
                    ' column order: id, format, number, the constant 72, the current date and the
                    ' subtype.
                    requete = "insert into numdoc values (" & idnumdoc & _
                    ", " & idFormat & _
                    ", '" & Replace(numero, "'", "''") & _
                    "', 72, getdate(), " & idStDoc & ") "
                    dbAccess.executeRequeteAction(requete)
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Sums one count per document table in a single query and returns true when the number appears
    ''' in any of the ten tables.
    ''' </summary>
    Private Function isNumdocAlreadyExist(ByVal numdoc As String) As Boolean

        Dim lstDocTable As New ArrayList
        lstDocTable.Add("devisclient")
        lstDocTable.Add("devisfour")
        lstDocTable.Add("cmdclient")
        lstDocTable.Add("cmdfour")
        ' Brackets make exp a quoted identifier in the generated SQL.
        lstDocTable.Add("[exp]")
        lstDocTable.Add("rece")
        lstDocTable.Add("rep_cmdclient")
        lstDocTable.Add("rep_cmdfour")
        lstDocTable.Add("exc_cmdclient")
        lstDocTable.Add("exc_cmdfour")

        Dim requete As String = "select "
        For Each doc As String In lstDocTable
            requete = requete & "(select count(numdoc) from " & doc & " where numdoc = '" & Replace(numdoc, "'", "''") & "') + "
        Next
        ' Removes the "+" left after the last subquery. For example, "select (a) + (b) + " becomes
        ' "select (a) + (b)  ".
        requete = requete.Remove(requete.LastIndexOf("+"), 1)
        Dim nb As Integer = CInt(dbAccess.executeRequeteSelectUnique(requete))
        Return nb > 0
    End Function

    Public Function getUnusedDocNumber(ByVal IDFormat As Integer) As DataSet
        Dim ds As New DataSet

        ' The format's subtype id selects the table whose NUMDOC column is checked below.
        Dim type As Integer = CInt(dbAccess.executeRequeteSelectUnique("select format.idsoustypedoc from format " & _
                                                                       "where idformat = " & IDFormat & ""))
        Dim sType As String
        ' Ids 10 and 11 share FACTURE, and 15 and 16 share EXC_CMDCLIENT. Any id not listed, such
        ' as 7, 12 or 13, throws.
        Select Case type
            Case 1
                sType = "DEVISCLIENT"
            Case 2
                sType = "CMDCLIENT"
            Case 3
                sType = "DEVISFOURPRINCIPAL"
            Case 4
                sType = "CMDFOUR"
            Case 5
                sType = "DISCREPANCY"
            Case 6
                sType = "EXP"
            Case 9
                sType = "RECE"
            Case 10
                sType = "FACTURE"
            Case 11
                sType = "FACTURE"
            Case 8
                sType = "REP_CMDCLIENT"
            Case 14
                sType = "REP_CMDFOUR"
            Case 15
                sType = "EXC_CMDCLIENT"
            Case 16
                sType = "EXC_CMDCLIENT"
            Case 17
                sType = "EXC_CMDFOUR"
            Case 18
                sType = "KIT_WORKORDER"
            Case Else
                Throw New Exception("CDocType.getUnusedDocNumber : type '" & type.ToString & "' non géré.")
        End Select

        ' Returns numbers parked for this format whose id is not referenced in DEVISCLIENT and
        ' whose label is not yet used in the mapped table.
        ds = dbAccess.executeRequeteSelect("SELECT NUMDOC.IDNUMDOC, NUMDOC.LIBELLE " & _
                                           "FROM NUMDOC " & _
                                           "WHERE NUMDOC.IDNUMDOC NOT IN (SELECT IDNUMDOC FROM DEVISCLIENT) " & _
                                           "AND NUMDOC.LIBELLE NOT IN (SELECT NUMDOC FROM " & sType & ") " & _
                                           "AND IDFORMAT = " & IDFormat & " " & _
                                           "ORDER BY LIBELLE ASC")
        getUnusedDocNumber = ds
    End Function

    Public Function getFormatListe() As DataSet
        Dim ds As New DataSet

        ' The inner join leaves out formats whose IDTYPEDOC has no TYPEDOC row.
        ds = dbAccess.executeRequeteSelect("SELECT FORMAT.IDFORMAT, FORMAT.LIBELLE AS FORMAT, TYPEDOC.LIBELLE AS TYPEDOC " & _
                                           "FROM FORMAT " & _
                                           "INNER JOIN TYPEDOC ON TYPEDOC.IDTYPEDOC = FORMAT.IDTYPEDOC " & _
                                           "ORDER BY FORMAT ASC")

        getFormatListe = ds
    End Function

    Public Function getDocTypeListe() As DataSet
        Dim ds As New DataSet

        ds = dbAccess.executeRequeteSelect("SELECT TYPEDOC.IDTYPEDOC, TYPEDOC.LIBELLE " & _
                                           "FROM TYPEDOC")
        getDocTypeListe = ds
    End Function

    Public Function getSubDocTypeOfDoc(ByVal IDTypeDoc As Integer) As DataSet
        Dim ds As New DataSet

        ' Limited to one document type, sorted by subtype label.
        ds = dbAccess.executeRequeteSelect("SELECT SOUSTYPEDOC.IDSOUSTYPEDOC, SOUSTYPEDOC.LIBELLE AS SOUSTYPEDOC " & _
                                           "FROM SOUSTYPEDOC " & _
                                           "WHERE SOUSTYPEDOC.IDTYPEDOC = " & IDTypeDoc & " " & _
                                           "ORDER BY SOUSTYPEDOC ASC")

        getSubDocTypeOfDoc = ds
    End Function

    Public Function getFormatSubTypeDoc(ByVal TypeDoc As String, ByVal SousTypeDoc As String, ByVal IDSite As Integer) As DataSet
        Dim ds As New DataSet

        ' "ORD" and "DOCU" choose the type label. Any other value returns the empty DataSet
        ' created above.
        Select Case TypeDoc
            Case "ORD"
                ' Keeps formats for the requested subtype label or with IDSOUSTYPEDOC -1, limited
                ' to the site. Sorting DEFAUT descending puts the default format first.
                ds = dbAccess.executeRequeteSelect("SELECT FORMAT.IDFORMAT, FORMAT.LIBELLE, FORMAT.DEFAUT AS DEFAUT " & _
                                           "FROM FORMAT " & _
                                           "INNER JOIN TYPEDOC ON TYPEDOC.IDTYPEDOC = FORMAT.IDTYPEDOC " & _
                                           "LEFT JOIN SOUSTYPEDOC ON FORMAT.IDSOUSTYPEDOC = SOUSTYPEDOC.IDSOUSTYPEDOC " & _
                                           "WHERE TYPEDOC.LIBELLE = 'BD_Order' " & _
                                           "AND (SOUSTYPEDOC.LIBELLE = '" & Replace(SousTypeDoc, "'", "''") & "' OR FORMAT.IDSOUSTYPEDOC = -1) " & _
                                           "AND FORMAT.IDSITE = " & IDSite & " " & _
                                           "ORDER BY DEFAUT DESC")
            Case "DOCU"
                ' Same filter and sort as the ORD case, for the BD_Document type.
                ds = dbAccess.executeRequeteSelect("SELECT FORMAT.IDFORMAT, FORMAT.LIBELLE, FORMAT.DEFAUT AS DEFAUT " & _
                                           "FROM FORMAT " & _
                                           "INNER JOIN TYPEDOC ON TYPEDOC.IDTYPEDOC = FORMAT.IDTYPEDOC " & _
                                           "LEFT JOIN SOUSTYPEDOC ON FORMAT.IDSOUSTYPEDOC = SOUSTYPEDOC.IDSOUSTYPEDOC " & _
                                           "WHERE TYPEDOC.LIBELLE = 'BD_Document' " & _
                                           "AND (SOUSTYPEDOC.LIBELLE = '" & Replace(SousTypeDoc, "'", "''") & "' OR FORMAT.IDSOUSTYPEDOC = -1) " & _
                                           "AND FORMAT.IDSITE = " & IDSite & " " & _
                                           "ORDER BY DEFAUT DESC")
        End Select

        getFormatSubTypeDoc = ds
    End Function

End Class
