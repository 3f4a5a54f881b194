Imports System.Windows.Forms
''' <summary>
''' Permet de charger une base de donnees qui correspond à une requete "SPREAD_TEMPLATE", à partir d'une websource admt_spread template.
''' </summary>
Public Class CDataSetAdapter


    ''' <summary>
    ''' Primary key values read back after each insert during the last save call. It is replaced by
    ''' a new list at the start of every save.
    ''' </summary>
    Private m_newIds As ArrayList
    ''' <summary>
    ''' Column description of the grid identified by m_idSpread. It supplies the column list, the
    ''' table and view names, the primary key column and the optional filter column used in every
    ''' generated query.
    ''' </summary>
    Private m_spreadColonne As CGridDescriptor
    Private m_idSpread As Integer
    Private m_dbaccess As DRADEREX_DBTools.CDBAccess

    ''' <summary>
    ''' Filter rows, each of which becomes one OR-ed group of conditions in the select and count
    ''' queries. Rows added through load(tbl, row) accumulate here across calls.
    ''' </summary>
    Private m_filtre As IList(Of DataRow)
    ''' <summary>
    ''' Chooses, for columns that are neither "S" nor "D", whether a filter value is matched by
    ''' equality or by a prefix LIKE.
    ''' </summary>
    Private m_typeFiltrage As ETypeFiltrage
    ''' <summary>
    ''' Observers told about each executed write, with its elapsed time, and called around insert,
    ''' update and delete.
    ''' </summary>
    Private m_observateurs As New List(Of IRequeteObservateur)
    ''' <summary>
    ''' Raw SQL text appended to the end of the generated select or count, or passed as the argument
    ''' text of EXEC for stored procedure grids.
    ''' </summary>
    Private m_filtreManuel As String = ""


    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '''''''''''''''''''' GESTION DES CAS AVEC MAX LIGNES
    Public Shared NBLinesMax As Integer = 1000
    ''' <summary>
    ''' Loading strategy used by load. The shared limit above applies to every adapter instance, so
    ''' changing it affects all of them.
    ''' </summary>
    Private m_mode As eModeLoading = eModeLoading.All
    ''' <summary>
    ''' Row count from the last ExceedOnly load. It stays at -1 until such a load has run.
    ''' </summary>
    Private m_nbLines As Integer = -1
    ''' <summary>
    ''' Only the ExceedOnly mode can report false, and only after a count above NBLinesMax. Before
    ''' any count, -1 &lt;= NBLinesMax, so the property reports true.
    ''' </summary>
    Public ReadOnly Property IsNbLinesOK() As Boolean
        Get
            Select Case m_mode
                Case eModeLoading.All
                    Return True
                Case eModeLoading.ExceedOnly
                    Return m_nbLines <= NBLinesMax
                Case eModeLoading.TakeBestSample
                    Return True
                Case Else
                    Throw New System.Exception("CDatasetAdapter.IsNBLinesOK : type '" & m_mode.ToString & "' non géré.")
            End Select
        End Get
    End Property
    ''' <summary>
    ''' Last counted row total, or -1 when no ExceedOnly load has been made.
    ''' </summary>
    Public ReadOnly Property NBLines() As Integer
        Get
            Return m_nbLines
        End Get
    End Property
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''


    Public Sub setBlockingMode(ByVal mode As eModeLoading)
        m_mode = mode
    End Sub
#Region "Constructeur"
    ''' <summary>
    ''' Only _Egal and _Like are distinct values; every other member is an alias of one of them.
    ''' CFiltreObject.add therefore only needs to handle those two cases.
    ''' </summary>
    Public Enum ETypeFiltrage
        _Egal
        _Like
        ' Other names of the two modes. The lists filtered from a grid's filter row compare the
        ' typed start of the text (calcObsolete keeps loaded rows when the text only grows); the
        ' other callers pass no filter row, or ask for strict equality.
        FULL = _Like
        Generique = _Like
        LIGNE_FILTRE_CLASSIQUE = _Like
        SansFiltre = _Like
        Utilisateur = _Like
        eWildCardLeft = _Like
        CUSTOM_FILTER = _Like
        CUSTOM_FILTERS = _Like
        PAR_FILTRE = _Like
        AUCUN = _Egal
        none = _Egal
        noFiltrage = _Egal
        NORMAL = _Egal
        TOUS = _Egal
        CRITERE = _Egal
        PAR_ID = _Egal
        Spread = _Egal
        egf_User = _Egal
        eFiltreParamSession = _Egal
        parParent = _Egal
        eStrictEquality = _Egal
        tfAuCumulStricte = _Egal
    End Enum

    ''' <summary>
    ''' Builds a sort fragment whose keyword comes before the field, for example Ascending on NOM
    ''' gives "ASC NOM". SortOrder.None gives an empty string.
    ''' </summary>
    Public Shared Function CreateTriFiltre(ByVal nomChamps As String, ByVal order As SortOrder) As String
        If order = SortOrder.None Then Return ""
        Dim tri As String
        If order = SortOrder.Ascending Then tri = "ASC" Else tri = "DSC"
        tri = tri & " " & nomChamps
        Return tri
    End Function

    ''' <summary>
    ''' Observers are kept in registration order and notified in that order. Nothing removes them.
    ''' </summary>
    Public Sub addRequeteObservateur(ByVal observateur As IRequeteObservateur)
        m_observateurs.Add(observateur)
    End Sub

    ''' <summary>
    ''' Passes each executed statement and its elapsed milliseconds, measured with
    ''' Environment.TickCount, to every registered observer.
    ''' </summary>
    Private Sub notifier(ByVal requete As String, ByVal tick As Integer)
        For Each obs As IRequeteObservateur In m_observateurs
            obs.notifier(requete, tick)
        Next
    End Sub

    ''' <summary>
    ''' Leaves integer text as a bare SQL literal and turns any other text into a quoted literal
    ''' with its quotes doubled. For example "12" stays 12, and O'Neil becomes 'O''Neil'. Insert,
    ''' update, select and count all compare the filter column against this value.
    ''' </summary>
    Private Function getFormattedParam(ByVal param As String) As String
        Dim v As String = param
        Dim x As Integer = 0
        ' Integer.TryParse fails on decimals, on empty text and on values beyond Int32, so all of
        ' these are quoted as text.
        If Not Integer.TryParse(v, x) Then param = "'" & Replace(param, "'", "''") & "'"

        Return param
    End Function
    ''' <summary>
    ''' Reads the grid's column description once, at construction. Later changes to the global
    ''' descriptor are not picked up by the column lists.
    ''' </summary>
    Public Sub New(ByVal idSpread As Integer, ByRef dba As DRADEREX_DBTools.CDBAccess, Optional ByVal allGridDescriptor As CAllGridDescriptor = Nothing, Optional ByVal typeFiltrage As ETypeFiltrage = ETypeFiltrage._Egal)
        m_idSpread = idSpread
        m_dbaccess = dba
        ' When no descriptor collection is passed, the shared instance returned by
        ' CAllGridDescriptor.getInstance is used.
        loadGridDescriptor(If(allGridDescriptor, CAllGridDescriptor.getInstance()))
        m_typeFiltrage = typeFiltrage
        ' Starts with an empty filter list, so a plain load applies no per-row conditions.
        m_filtre = New List(Of DataRow)
    End Sub

    Private Sub loadGridDescriptor(ByVal allGridDescriptor As CAllGridDescriptor)
        m_spreadColonne = allGridDescriptor.getGridDescriptor(m_idSpread)
    End Sub

#End Region

    ''' <summary>
    ''' Writes pending changes of tbl to the database, one statement per changed row, and returns
    ''' the keys created by inserts. It returns Nothing when tbl is Nothing. The param value is
    ''' written into the filter column and, when that column is the primary key, used as the update
    ''' key.
    ''' </summary>
    Public Function save(ByVal iduser As Integer, ByVal tbl As DataTable, Optional ByVal param As String = "", Optional ByVal acceptChanges As Boolean = True) As ArrayList
        If tbl Is Nothing Then Return Nothing
        ' A fresh list on each call, so the returned keys belong to this save only.
        m_newIds = New ArrayList
        ' Deleted rows stay in Rows until AcceptChanges, so deletes are seen here too. Unchanged
        ' rows fall through the Select without any statement.
        For Each r As DataRow In tbl.Rows
            Select Case r.RowState
                Case DataRowState.Added
                    insert(iduser, r, param)
                Case DataRowState.Deleted
                    delete(r)
                Case DataRowState.Modified
                    update(iduser, r, param)
            End Select
        Next
        ' Committing the changes resets every RowState, so a later save does not send the same
        ' statements again. Pass False to keep the states, for example to save the same table
        ' elsewhere as well.
        If acceptChanges Then
            tbl.AcceptChanges()
        End If
        Return m_newIds
    End Function

    ''' <summary>
    ''' Loads with parameter "1", the same default value as the main overload.
    ''' </summary>
    Public Sub load(ByRef tbl As DataTable)
        load(tbl, "1")
    End Sub

    ''' <summary>
    ''' A Nothing list keeps the previous filter rows instead of clearing them.
    ''' </summary>
    Public Sub load(ByRef tbl As DataTable, ByVal filtre As IList(Of DataRow), Optional ByVal filtreManuel As String = "")
        If Not filtre Is Nothing Then m_filtre = filtre
        m_filtreManuel = filtreManuel
        load(tbl, "1", m_filtreManuel)
    End Sub
    ''' <summary>
    ''' Appends the row rather than replacing the list, so repeated calls widen the result: each row
    ''' adds one more OR-ed group.
    ''' </summary>
    Public Sub load(ByRef tbl As DataTable, ByVal r As DataRow, Optional ByVal filtreManuel As String = "")
        m_filtre.Add(r)
        m_filtreManuel = filtreManuel
        load(tbl, "1", m_filtreManuel)
    End Sub
    ''' <summary>
    ''' Replaces tbl's content according to m_mode. tbl is ByRef because fillDts may swap it for a
    ''' new table.
    ''' </summary>
    Public Sub load(ByRef tbl As DataTable, Optional ByVal param As String = "1", Optional ByVal filtreManuel As String = "")
        Dim requete As String = ""
        ' Overwrites any manual filter stored by an earlier call, including the empty string
        ' passed by default.
        m_filtreManuel = filtreManuel
        Select Case m_mode
            Case eModeLoading.All
                requete = getRequestSelect(param)
                fillDts(requete, tbl)
            Case eModeLoading.TakeBestSample
                ' Prefixes the column list with "top " and the limit, for example "select top 1000
                ' ...", so at most NBLinesMax rows are read.
                requete = getRequestSelect(param, "top " & NBLinesMax)
                fillDts(requete, tbl)
            Case eModeLoading.ExceedOnly
                requete = getRequestCount(param)
                ' When the count is above NBLinesMax, tbl is neither cleared nor filled and keeps
                ' its earlier content. Callers read IsNbLinesOK to detect this.
                m_nbLines = CInt(m_dbaccess.executeRequeteSelectUnique(requete, -1))
                If m_nbLines <= NBLinesMax Then
                    requete = getRequestSelect(param)
                    fillDts(requete, tbl)
                End If
            Case Else
                Throw New System.Exception("CDatasetAdapter.load : type '" & m_mode.ToString & "' non géré.")
        End Select
    End Sub

    ''' <summary>
    ''' Runs the select with a 120-second timeout and copies its first result table into tbl.
    ''' </summary>
    Private Sub fillDts(ByVal requete As String, ByRef tbl As DataTable)
        Dim dts As New DataSet
        dts = m_dbaccess.executeRequeteSelect(requete, 120)
        ' Clears earlier rows, so a load replaces the content rather than adding to it.
        tbl.Clear()
        If tbl.Columns.Count = 0 Then
            ' A table without columns is replaced by a full copy of the result, schema included.
            ' Because the parameter is ByRef, the caller's variable now points to that new table.
            tbl = dts.Tables(0).Copy
        Else
            Dim r As DataRow
            For Each r In dts.Tables(0).Rows
                ' ImportRow keeps each row's state and fills only the columns of tbl that exist in
                ' the result.
                tbl.ImportRow(r)
            Next
        End If
    End Sub

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' SECTION ACTION MODIFIANT LE CONTENU DS LA BASE.

    Private Sub delete(ByVal r As DataRow)
        ' The query is built first because getRequestDelete calls RejectChanges, which restores
        ' the deleted row so that its key, and its values for the observers, can be read.
        Dim requete As String = getRequestDelete(r)
        ' Observers run before the database delete, while the row still holds its values.
        beforeDelete(r)
        Dim tick As Integer = Environment.TickCount
        m_dbaccess.executeRequeteAction(requete, -1)
        tick = Environment.TickCount - tick
        ' Marks the row deleted again after RejectChanges undid that, so the table state matches
        ' the database.
        r.Delete()
        notifier(requete, tick)
    End Sub

    ''' <summary>
    ''' Builds an INSERT for the table (not the view) from the columns marked TOSAVE, in descriptor
    ''' order, plus [USER] and [DATE]. For example, with A saved, B saved and flagged as filter,
    ''' param "7" and user 5, the result is "insert into T (A, B, [USER] , [DATE] ) values ('x', 7,
    ''' 5 , getdate() )".
    ''' </summary>
    Public Function getRequestInsert(ByVal iduser As Integer, ByVal r As DataRow, ByVal param As String) As String
        param = getFormattedParam(param)
        Dim virgule As Boolean = False
        Dim requete As String = "insert into $TABLE$ ("
        ' Both loops walk the same rows with the same TOSAVE test, which keeps names and values in
        ' matching positions.
        For Each l As DTS_SpreadColonnes.TBL_SpreadColonneRow In m_spreadColonne.SpreadColonne.Rows
            If l.TOSAVE Then
                If virgule Then requete &= ", "
                requete &= l.NOMCHAMPS
                virgule = True
            End If
        Next
        ' [USER] and [DATE] are always written, so the target table must have those columns.
        requete &= ", [USER] "
        requete &= ", [DATE] "
        requete &= ") values ("

        virgule = False

        For Each l As DTS_SpreadColonnes.TBL_SpreadColonneRow In m_spreadColonne.SpreadColonne.Rows
            If l.TOSAVE Then
                If virgule Then requete &= ", "
                'Si premiere couche (si IdColonneencours = idColonneFiltre)
                If Not l.FLAGFILTRE Then
                    requete &= getFormattedValue(r, l)
                Else
                    requete &= param.ToString
                End If
                virgule = True
            End If
        Next
        ' The user id is an Integer, so it is concatenated without quotes.
        requete = requete & ", " & iduser & " "
        requete &= ", getdate() "
        requete &= ")"
        requete = replaceVariables(requete)
        Return requete
    End Function
    ''' <summary>
    ''' Doubles single and double quotes, for example ab'c becomes ab''c. The caller adds the
    ''' surrounding quotes.
    ''' </summary>
    Public Shared Function replaceInvalidChars(ByVal requete As String) As String
        requete = requete.Replace("'", "''")
        requete = requete.Replace("""", """""")
        Return requete
    End Function
    ''' <summary>
    ''' Sets every TOSAVE column, filter columns to param, plus [USER] and [DATE]. The key is the
    ''' row's primary key value, written without quotes.
    ''' </summary>
    Public Function getRequestUpdate(ByVal iduser As Integer, ByVal r As DataRow, ByVal param As String) As String
        param = getFormattedParam(param)
        Dim virgule As Boolean = False


        Dim requete As String = "update $TABLE$ set "
        For Each l As DTS_SpreadColonnes.TBL_SpreadColonneRow In m_spreadColonne.SpreadColonne.Rows
            If l.TOSAVE Then
                If virgule Then requete &= ", "
                ' As in the insert, the filter column is forced to the current parent value rather
                ' than taken from the row.
                If l.FLAGFILTRE Then
                    requete = requete & l.NOMCHAMPS & " = " & param
                Else
                    requete = requete & l.NOMCHAMPS & " = " & getFormattedValue(r, l)
                End If
                virgule = True
            End If
        Next
        requete = requete & ", [USER] = " & iduser & " "
        requete = requete & ", [DATE] = getdate() "
        ' When the filter column is the primary key itself, the row is addressed by param instead
        ' of by its own key value.
        If Not m_spreadColonne.getFiltreRow Is Nothing AndAlso m_spreadColonne.getPrimaryKeyRow.NOMCHAMPS = m_spreadColonne.getFiltreRow.NOMCHAMPS Then
            requete = requete & " where $ID$ = " & param
        Else
            requete = requete & " where $ID$ = " & r(m_spreadColonne.getPrimaryKeyRow.NOMCHAMPS).ToString
        End If
        requete = replaceVariables(requete)
        Return requete
    End Function

    ''' <summary>
    ''' Restores the row before reading its key, because a row in the Deleted state throws when its
    ''' current values are read. This also clears the pending delete, which the caller must mark
    ''' again.
    ''' </summary>
    Public Function getRequestDelete(ByVal r As DataRow) As String
        r.RejectChanges()
        Dim requete As String = "delete from $TABLE$ where $ID$ = " & r(m_spreadColonne.getPrimaryKeyRow.NOMCHAMPS).ToString
        requete = replaceVariables(requete)
        Return requete
    End Function


    ''' <summary>
    ''' Collects the conditions from one filter row, joined with AND. The select and count builders
    ''' then join the objects with OR.
    ''' </summary>
    Private Class CFiltreObject
        Private m_req As String = ""
        Private m_modeFiltre As ETypeFiltrage
        Private m_dtsAdapter As CDataSetAdapter

        ''' <summary>
        ''' The mode is fixed per object, so all non-"S", non-"D" columns of a filter row use the
        ''' same comparison.
        ''' </summary>
        Public Sub New(ByVal modeFiltre As ETypeFiltrage, ByRef datasetAdapter As CDataSetAdapter)
            m_modeFiltre = modeFiltre
            m_dtsAdapter = datasetAdapter
        End Sub

        ''' <summary>
        ''' Adds the condition for one column of the filter row. Callers only pass columns whose
        ''' value is not empty text.
        ''' </summary>
        Public Sub add(ByVal rowFiltre As DataRow, ByVal spreadRow As DTS_SpreadColonnes.TBL_SpreadColonneRow)
            ' "S" columns hold an integer id. A value of 0 means no filter for that column.
            If spreadRow.COLUMNTYPE = "S" Then
                Dim idval As Integer = CInt(rowFiltre(spreadRow.NOMCHAMPS))
                ' CInt throws when the value is not numeric, so "S" filter columns must hold
                ' numbers.
                If idval = 0 Then Return
                If Not m_req = "" Then m_req &= " and "
                m_req &= spreadRow.NOMCHAMPS & " = " & idval
            End If
            ' This test is separate from the "S" test, so an "S" column with a nonzero id also
            ' reaches the Else branch below. There it gets a second condition from the filtering
            ' mode, for example "X = 5 and X = 5".
            If spreadRow.COLUMNTYPE = "D" Then
                Dim dateval As Date = CDate(rowFiltre(spreadRow.NOMCHAMPS))
                Dim p As FilterDateFormater.Periode
                ' The date held in the filter row encodes a period. FilterDateFormater turns it
                ' into optional start and end bounds.
                p = FilterDateFormater.ExtraitPeriodeFromDateCode(dateval)
                ' A period with no filter adds nothing, and no " and " separator either.
                If p.TypeFiltre = FilterDateFormater.eFiltreDate.NoFilter Then Return
                If Not m_req = "" Then m_req &= " and "
                Dim sFilter As String
                Dim s1 As String
                Dim s2 As String

                sFilter = "("
                ' The start bound is inclusive. Dates are written as MM-dd-yy text, so the server
                ' has to read them month first.
                If p.IsStartDate Then
                    s1 = spreadRow.NOMCHAMPS & " >= '" & p.datedebut.ToString("MM-dd-yy") & "' "
                    sFilter &= s1
                End If
                If p.IsEndDate Then
                    ' The end bound is exclusive on the next day, so the whole last day is
                    ' included. For example, an end of 03-05 gives "< '03-06-yy'", which matches
                    ' any time on the 5th.
                    s2 = spreadRow.NOMCHAMPS & " < '" & p.datefin.AddDays(1).ToString("MM-dd-yy") & "'"
                    If p.IsStartDate Then
                        sFilter &= " and "
                    End If
                    sFilter &= s2
                End If

                sFilter &= ")"

                m_req &= sFilter
            Else
                ' With an empty m_req, no leading " and " is written.
                If Not m_req = "" Then m_req &= " and "
                Select Case m_modeFiltre
                    Case ETypeFiltrage._Egal
                        m_req &= spreadRow.NOMCHAMPS & " = " & m_dtsAdapter.getFormattedValue(rowFiltre, spreadRow)
                    Case ETypeFiltrage._Like
                        ' A prefix match: the typed text "abc" gives "NOM like 'abc%'". Any % or _
                        ' typed by the user keeps its LIKE meaning.
                        m_req &= spreadRow.NOMCHAMPS & " like '" & replaceInvalidChars(rowFiltre(spreadRow.NOMCHAMPS).ToString) & "%'"
                    Case Else
                        Throw New System.Exception("CDatasetAdapter.CFiltreObject.add : type de filtrage '" & m_modeFiltre.ToString & "' non géré.")
                End Select
            End If
        End Sub
        ''' <summary>
        ''' Wraps the conditions in parentheses so that the OR joining done by the caller cannot mix
        ''' them up. It returns an empty string when no condition was added.
        ''' </summary>
        Public ReadOnly Property FormattedFilter() As String
            Get
                If m_req = "" Then
                    Return ""
                Else
                    Return " (" & m_req & ") "
                End If
            End Get
        End Property
    End Class
    ''' <summary>
    ''' Builds the row count for the same filtering as getRequestSelect, without a column list, and
    ''' is used by the ExceedOnly loading mode.
    ''' </summary>
    Public Function getRequestCount(ByVal param As String) As String
        param = getFormattedParam(param)
        'Récupérer la liste de tous les filtres requis.
        Dim listeFiltres As List(Of CDataSetAdapter.CFiltreObject) = New List(Of CFiltreObject)(m_filtre.Count)
        ' One filter object per filter row, in the same order as m_filtre, so that index j links
        ' the two lists.
        For a As Integer = 0 To m_filtre.Count - 1
            listeFiltres.Add(New CFiltreObject(m_typeFiltrage, Me))
        Next
        Dim requete As String = ""
        Dim virgule As Boolean = False

        'TEST SI PROC OU PAS PROC
        If CAllGridDescriptor.getInstance.getGridDescriptor(m_idSpread).IsProc Then
            ' Stored procedure grids ignore the filter rows and the filter column. The manual
            ' filter, when present, is used as the argument text of EXEC.
            If m_filtreManuel <> "" Then
                requete = "EXEC " & "$VUE$ " & m_filtreManuel
            Else
                ' Reads the grid from the shared descriptor instance, not from the one given to
                ' the constructor.
                requete = "EXEC " & "$VUE$ " & CStoredProcTools.getAutoParamsAsString(CAllGridDescriptor.getInstance.getGridDescriptor(m_idSpread).NomVue)
            End If
        Else

            requete = "select count(*) "
            Dim premier As Boolean = False
            Dim hasOneFilter As Boolean = False
            ' Columns are walked from last to first. Columns marked as filter are left out,
            ' because they are handled by the $FILTRE$ clause.
            For i As Integer = m_spreadColonne.SpreadColonne.Rows.Count - 1 To 0 Step -1
                Dim l As DTS_SpreadColonnes.TBL_SpreadColonneRow = CType(m_spreadColonne.SpreadColonne.Rows(i), DTS_SpreadColonnes.TBL_SpreadColonneRow)
                If l.IsFLAGFILTRENull OrElse Not l.FLAGFILTRE Then

                    'Construire le filtre pour cette colonne
                    For j As Integer = 0 To m_filtre.Count - 1
                        ' Each filter row adds this column's condition to its own filter object.
                        Dim r As DataRow = m_filtre(j)
                        ' Empty values, DBNull included since its text is empty, add no condition.
                        If Not r(l.NOMCHAMPS).ToString = "" Then
                            listeFiltres(j).add(r, l)
                        End If
                    Next

                End If
            Next

            ' Reads from the view when one is defined; writes always target the table.
            requete = requete & " from $VUE$ "
            Dim hasFilter As Boolean = False
            ' A filter column limits the result to the current parent: with param 7 the clause
            ' becomes "where PARENT = 7".
            If Not m_spreadColonne.getFiltreRow Is Nothing Then
                requete = requete & " where $FILTRE$ = " & param
                hasFilter = True
            End If

            'Construire la requete effective
            Dim ouvert As Boolean = False
            ' Joins the non-empty groups. With a filter column, the result is "... = 7 and ( (g1)
            ' or (g2) )". Without one, it is "where (g1) or (g2)".
            For a As Integer = 0 To listeFiltres.Count - 1
                Dim c As CFiltreObject = listeFiltres(a)
                If c.FormattedFilter <> "" Then
                    If Not hasFilter Then
                        hasFilter = True
                        requete &= "where "
                    ElseIf Not m_spreadColonne.getFiltreRow Is Nothing AndAlso Not ouvert Then
                        ' The parenthesis is opened only once and closed after the loop, so all
                        ' OR-ed groups stay under the parent condition.
                        ouvert = True
                        requete &= " and ("
                    Else
                        requete &= " or "
                    End If
                    requete &= c.FormattedFilter
                End If
            Next
            ' Closes the group opened after the parent condition.
            If ouvert Then requete &= ")"

            'Ajoute la construction du filtre manuel

            If Not hasFilter And m_filtreManuel <> "" Then
                ' With no WHERE yet, the manual filter becomes the whole condition. A leading
                ' AND/OR is removed: "AND x" becomes " x" and "OR x" becomes "x".
                requete &= " where "

                ' The stripped text is written back to the field, so later queries built by this
                ' adapter use it too.
                If m_filtreManuel.ToUpper.StartsWith("AND ") Or m_filtreManuel.ToUpper.StartsWith("OR ") Then
                    m_filtreManuel = m_filtreManuel.Substring(3)
                End If

            End If
            ' Added as given when a WHERE already exists, so a manual filter must start with its
            ' own AND or OR there.
            requete &= m_filtreManuel

        End If

        ' Replaces the $VUE$, $TABLE$, $ID$ and $FILTRE$ markers with the names from the grid
        ' description.
        requete = replaceVariables(requete)
        ' Removes an AND left directly after WHERE. When this pattern is found, the whole query is
        ' lowercased, string literals included.
        If requete.ToLower.Contains("where and") Then requete = requete.ToLower.Replace("where and", "where ")
        If requete.ToLower.Contains("where  and") Then requete = requete.ToLower.Replace("where  and", "where ")
        Return requete
    End Function

    ''' <summary>
    ''' Builds the SELECT used by load. afterSelect is inserted right after the keyword, for example
    ''' "top 1000". Filtering rules match getRequestCount; in addition, every non-filter column is
    ''' listed, last column first.
    ''' </summary>
    Public Function getRequestSelect(ByVal param As String, Optional ByVal afterSelect As String = "") As String
        param = getFormattedParam(param)
        'Récupérer la liste de tous les filtres requis.
        Dim listeFiltres As List(Of CDataSetAdapter.CFiltreObject) = New List(Of CDataSetAdapter.CFiltreObject)(m_filtre.Count)
        ' Filter object j collects the conditions of filter row j.
        For a As Integer = 0 To m_filtre.Count - 1
            listeFiltres.Add(New CFiltreObject(m_typeFiltrage, Me))
        Next
        Dim requete As String = ""
        Dim virgule As Boolean = False

        'TEST SI PROC OU PAS PROC
        If CAllGridDescriptor.getInstance.getGridDescriptor(m_idSpread).IsProc Then
            ' For stored procedure grids, the manual filter text is the EXEC argument list, and
            ' the filter rows and afterSelect are not used.
            If m_filtreManuel <> "" Then
                requete = "EXEC " & "$VUE$ " & m_filtreManuel
            Else
                requete = "EXEC " & "$VUE$ " & CStoredProcTools.getAutoParamsAsString(CAllGridDescriptor.getInstance.getGridDescriptor(m_idSpread).NomVue)
            End If
        Else

            ' With an empty afterSelect, this gives "select  " followed by the column list.
            requete = "select " & afterSelect & " "
            Dim premier As Boolean = False
            Dim hasOneFilter As Boolean = False
            ' Walks the columns in reverse, so the result columns come out in reverse descriptor
            ' order.
            For i As Integer = m_spreadColonne.SpreadColonne.Rows.Count - 1 To 0 Step -1
                Dim l As DTS_SpreadColonnes.TBL_SpreadColonneRow = CType(m_spreadColonne.SpreadColonne.Rows(i), DTS_SpreadColonnes.TBL_SpreadColonneRow)
                ' Filter columns are not selected, since every row returned shares the param value
                ' in that column.
                If l.IsFLAGFILTRENull OrElse Not l.FLAGFILTRE Then
                    If virgule Then requete &= ", "
                    requete &= l.NOMCHAMPS
                    virgule = True

                    'Construire le filtre pour cette colonne
                    For j As Integer = 0 To m_filtre.Count - 1
                        ' Adds this column's condition to each filter row's own group.
                        Dim r As DataRow = m_filtre(j)
                        ' Skips empty values, so a blank cell in the filter row does not restrict
                        ' the result.
                        If Not r(l.NOMCHAMPS).ToString = "" Then
                            listeFiltres(j).add(r, l)
                        End If
                    Next

                End If
            Next

            ' $VUE$ becomes the view name, or the table name when no view is set.
            requete = requete & " from $VUE$ "
            Dim hasFilter As Boolean = False
            ' Present only when the grid has a filter column. Without one, the per-row groups
            ' start the WHERE.
            If Not m_spreadColonne.getFiltreRow Is Nothing Then
                requete = requete & " where $FILTRE$ = " & param
                hasFilter = True
            End If

            'Construire la requete effective
            Dim ouvert As Boolean = False
            ' The first group either starts the WHERE or opens " and (" after the parent
            ' condition. Each later group is added with " or ".
            For a As Integer = 0 To listeFiltres.Count - 1
                Dim c As CFiltreObject = listeFiltres(a)
                If c.FormattedFilter <> "" Then
                    If Not hasFilter Then
                        hasFilter = True
                        requete &= "where "
                    ElseIf Not m_spreadColonne.getFiltreRow Is Nothing AndAlso Not ouvert Then
                        ' Only reached when the parent condition exists. The parenthesis is closed
                        ' after the loop.
                        ouvert = True
                        requete &= " and ("
                    Else
                        requete &= " or "
                    End If
                    requete &= c.FormattedFilter
                End If
            Next
            ' Without this, the OR-ed groups would be left unclosed.
            If ouvert Then requete &= ")"

            'Ajoute la construction du filtre manuel
            If Not hasFilter And m_filtreManuel <> "" Then
                ' Starts the WHERE when neither a parent condition nor any group produced one.
                requete &= " where "

                ' Removes a leading connector, which is not valid directly after WHERE. "AND " is
                ' cut by three characters, so one space is left, which is harmless.
                If m_filtreManuel.ToUpper.StartsWith("AND ") Or m_filtreManuel.ToUpper.StartsWith("OR ") Then
                    m_filtreManuel = m_filtreManuel.Substring(3)
                End If

            End If
            ' Appended in every case. After an existing WHERE, the text must bring its own AND or
            ' OR.
            requete &= m_filtreManuel

        End If

        ' Marker replacement happens last, so filter text containing $VUE$ or similar is replaced
        ' as well.
        requete = replaceVariables(requete)
        ' The same cleanup as in getRequestCount. It also lowercases the whole query when the
        ' pattern is found.
        If requete.ToLower.Contains("where and") Then requete = requete.ToLower.Replace("where and", "where ")
        If requete.ToLower.Contains("where  and") Then requete = requete.ToLower.Replace("where  and", "where ")
        Return requete
    End Function

    ''' <summary>
    ''' Runs the insert, then reads back the new key, writes it into the row and records it for
    ''' save's return value.
    ''' </summary>
    Private Sub insert(ByVal iduser As Integer, ByVal r As DataRow, ByVal param As String)
        Dim requete As String = getRequestInsert(iduser, r, param)
        Dim tick As Integer = Environment.TickCount
        m_dbaccess.executeRequeteAction(requete, -1)
        tick = Environment.TickCount - tick
        notifier(requete, tick)

        'recup l'id du spread inseré.
        requete = "select $ID$ from $TABLE$ where $ID$ = @@identity"
        ' @@identity is the last identity value created in the SQL Server session, so the read
        ' must run on the same connection right after the insert.
        requete = replaceVariables(requete)
        ' CInt throws when the lookup returns nothing convertible, for example on a table without
        ' an identity column.
        Dim idItem As Integer = CInt(m_dbaccess.executeRequeteSelectUnique(requete, -1))
        ' Writing the key makes the row addressable by later updates and deletes. Observers then
        ' see the row with its key.
        r(m_spreadColonne.getPrimaryKeyRow.NOMCHAMPS) = idItem
        afterInsert(r)
        m_newIds.Add(idItem)
    End Sub

    ''' <summary>
    ''' Fills the query markers. $VUE$ becomes the view name, or the table name when the view is
    ''' empty. $TABLE$ is always the table. $ID$ is the primary key column. $FILTRE$ is the filter
    ''' column, or "1".
    ''' </summary>
    Private Function replaceVariables(ByVal requete As String) As String
        Dim nomTable As String
        If m_spreadColonne.NomVue = "" Then
            nomTable = m_spreadColonne.NomTable
        Else
            nomTable = m_spreadColonne.NomVue
        End If
        requete = requete.Replace("$VUE$", nomTable)
        ' Writes use $TABLE$, so they never go to the view even when reads do.
        requete = requete.Replace("$TABLE$", m_spreadColonne.NomTable)
        ' Without a primary key column, $ID$ is left in the text, and any query using it will fail
        ' on the server.
        If Not m_spreadColonne.getPrimaryKeyRow Is Nothing Then
            requete = requete.Replace("$ID$", m_spreadColonne.getPrimaryKeyRow.NOMCHAMPS)
        End If
        Dim nomFiltre As String
        ' With no filter column, $FILTRE$ becomes the literal 1, which keeps "where $FILTRE$ = 1"
        ' valid as "1 = 1".
        If m_spreadColonne.getFiltreRow Is Nothing Then
            nomFiltre = "1"
        Else
            nomFiltre = m_spreadColonne.getFiltreRow.NOMCHAMPS
        End If
        requete = requete.Replace("$FILTRE$", nomFiltre)
        Return requete
    End Function

    ''' <summary>
    ''' Runs the update, then calls the after-update observers before reporting the statement.
    ''' Insert does these two steps in the opposite order.
    ''' </summary>
    Private Sub update(ByVal iduser As Integer, ByVal r As DataRow, ByVal param As String)
        Dim requete As String = getRequestUpdate(iduser, r, param)
        Dim tick As Integer = Environment.TickCount
        m_dbaccess.executeRequeteAction(requete, -1)
        tick = Environment.TickCount - tick
        ' Observers receive the row still in its Modified state; save accepts the changes only
        ' after all rows are done.
        afterUpdate(r)
        notifier(requete, tick)
    End Sub

    ''' <summary>
    ''' Turns one cell into an SQL literal based on the column description: check box, text, or
    ''' number with a quoted text fallback.
    ''' </summary>
    Private Function getFormattedValue(ByVal r As DataRow, ByVal l As DTS_SpreadColonnes.TBL_SpreadColonneRow, Optional ByVal requeteStandard As Boolean = False) As String
        ' "K" columns become 1 or 0. DBNull and any value whose text is not "true" give 0, for
        ' example False gives 0.
        If l.COLUMNTYPE = "K" Then
            If r(l.NOMCHAMPS) Is DBNull.Value Then
                Return "0"
            Else
                If r(l.NOMCHAMPS).ToString.ToLower = "true" Then
                    Return "1"
                Else
                    Return "0"
                End If
            End If
        ElseIf l.FLAGTEXT Then
            ' Text columns are always quoted, even when they hold digits. DBNull gives SQL null.
            If r(l.NOMCHAMPS) Is DBNull.Value Then
                Return "null"
            Else
                Return "'" & r(l.NOMCHAMPS).ToString.Replace("'", "''") & "'"
            End If
        Else
            ' DBNull gives SQL null for every column that is neither "K" nor text.
            If r(l.NOMCHAMPS) Is DBNull.Value Then Return "null"
            Dim valeur As String = r(l.NOMCHAMPS).ToString
            ' Floating types are converted with the invariant culture, so 1,5 under a French
            ' culture becomes 1.5, which the server reads as a number.
            If TypeOf r(l.NOMCHAMPS) Is Decimal OrElse TypeOf r(l.NOMCHAMPS) Is Double OrElse TypeOf r(l.NOMCHAMPS) Is Single Then valeur = Convert.ToString(r(l.NOMCHAMPS), Globalization.CultureInfo.InvariantCulture)
            Dim nombre As Decimal
            ' Values that parse as an invariant number, exponent included, are written bare. Any
            ' other text, such as dates converted in the current culture, is quoted.
            If Decimal.TryParse(valeur, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, nombre) Then
                Return valeur
            End If
            ' Quotes are doubled, so a value such as ab'c is sent as the literal 'ab''c'.
            Return "'" & replaceInvalidChars(valeur) & "'"
        End If
    End Function

    ''' <summary>
    ''' Called once the new key is written into the row, so observers can use it.
    ''' </summary>
    Private Sub afterInsert(ByVal r As DataRow)
        For Each obs As IRequeteObservateur In m_observateurs
            obs.on_afterInsert(r)
        Next
    End Sub

    ''' <summary>
    ''' Called after the row is restored by RejectChanges and before the database delete.
    ''' </summary>
    Private Sub beforeDelete(ByVal r As DataRow)
        For Each obs As IRequeteObservateur In m_observateurs
            obs.on_beforeDelete(r)
        Next
    End Sub

    ''' <summary>
    ''' Called after the database update has succeeded; an exception from that update skips it.
    ''' </summary>
    Private Sub afterUpdate(ByVal r As DataRow)
        For Each obs As IRequeteObservateur In m_observateurs
            obs.on_afterUpdate(r)
        Next
    End Sub
End Class
