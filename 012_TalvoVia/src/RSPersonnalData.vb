Imports DRADEREX_DBTools
Imports PeldeRex
''' <summary>
''' Persistence service for a user's grid preferences: filter sets per spread, column layout, header
''' lists, color values and miscellaneous settings. Every public method opens the shared dbAccess
''' connection for its own duration and closes it before returning. The write methods wrap all their
''' statements in one transaction, so a failure part way leaves the tables as they were.
''' </summary>
Public Class RSPersonnalData
    Inherits RSSPM
    Implements ICAllGridDescriptorLoaderSaver

    ''' <summary>
    ''' Single connection helper shared by all methods; the write methods also keep their
    ''' transaction on it, so two calls on the same instance must not run at the same time.
    ''' </summary>
    Private dbAccess As CDBAccess

    Public Sub New()
        ' Created once here; each method calls openBase and closeBase around its own use rather
        ' than keeping the connection open.
        dbAccess = New CDBAccess
    End Sub

#Region "Filtres"

    ''' <summary>
    ''' For each grid descriptor in list, replaces every stored filter of iduser on that spread:
    ''' deletes the old rows, inserts each live filter, then its column filters, all inside one
    ''' transaction committed after the last descriptor.
    ''' </summary>
    Public Sub saveFiltres(ByVal iduser As Integer, ByVal list As List(Of CGridDescriptor)) Implements ICAllGridDescriptorLoaderSaver.saveFiltres
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction
        Try
            Dim requete As String
            Dim idfg As Integer = 0
            For Each gd As CGridDescriptor In list
                ' Clears the user's existing filters for this spread before reinserting, so saving
                ' a list fully replaces what was stored rather than merging with it.
                requete = "delete from filtregrid where idspread = " & gd.idSpread & " and iduser = " & iduser
                dbAccess.executeRequeteAction(requete)
                ' Maps each filter's in-memory ID to the identity the database assigns, so column
                ' rows can be linked to their new parent; e.g. a local ID of -1 inserted as row 57
                ' maps -1 to 57.
                Dim correspondance As New Dictionary(Of Integer, Integer)
                For Each fgrowdata As DTS_SpreadColonnes.FILTREGRIDRow In gd.DTS.FILTREGRID.Rows
                    ' Rows marked deleted in the dataset are not reinserted; because the delete
                    ' above already removed them, they disappear from the database.
                    If fgrowdata.RowState = DataRowState.Deleted Then
                        Continue For
                    End If
                    Dim tri As String
                    ' Fills a null DEFAUT in the caller's row with False so the insert never
                    ' writes an empty flag; this changes the dataset that was passed in.
                    If fgrowdata.IsDEFAUTNull = True Then fgrowdata.DEFAUT = False
                    ' A null sort is written as SQL null; otherwise single quotes are doubled so
                    ' the text stays inside the literal.
                    If fgrowdata.IsTRINull = True Then tri = "null" Else tri = "'" & Replace(fgrowdata.TRI, "'", "''") & "'"
                    ' Values follow the table's column order without column names;
                    ' Convert.ToSingle turns the Boolean DEFAUT into 1 or 0.
                    requete = "insert into filtregrid values (" & fgrowdata.IDSPREAD & ", " & iduser & ", " & Convert.ToSingle(fgrowdata.DEFAUT) & ", '" & Replace(fgrowdata.NOM, "'", "''") & "', " & tri & ")"
                    dbAccess.executeRequeteAction(requete)
                    ' Reads the identity just generated on this connection, so it must come
                    ' directly after the insert it belongs to.
                    idfg = dbAccess.executeRequeteSelectUnique("select @@identity from filtregrid")
                    ' Add throws if two filters share a local ID; the Catch then rolls back the
                    ' whole save.
                    correspondance.Add(fgrowdata.ID, idfg)
                Next
                For Each fgrowcolumn As DTS_SpreadColonnes.FILTREGRIDCOLUMNRow In gd.DTS.FILTREGRIDCOLUMN.Rows
                    If fgrowcolumn.RowState = DataRowState.Deleted Then
                        Continue For
                    End If
                    ' Column filters whose parent was not inserted in this pass are dropped, as
                    ' are null or empty filter texts, so only real criteria are stored.
                    If correspondance.ContainsKey(fgrowcolumn.IDFILTREGRID) = False Then Continue For
                    If fgrowcolumn.IsFILTRENull = True Then Continue For
                    If fgrowcolumn.FILTRE = "" Then Continue For
                    requete = "insert into filtregridcolumn values (" & correspondance.Item(fgrowcolumn.IDFILTREGRID) & ", " & fgrowcolumn.IDSPREADCOLUMN & ", '" & Replace(fgrowcolumn.FILTRE, "'", "''") & "')"
                    dbAccess.executeRequeteAction(requete)
                Next
                correspondance.Clear()
            Next
            ' Commit happens once, after every descriptor, so either all grids are saved or none
            ' are.
            dbAccess.transaction.Commit()
        Catch ex As Exception
            ' Any failure, whether from SQL or from reading the dataset, undoes every delete and
            ' insert made so far before the exception is passed on.
            dbAccess.transaction.Rollback()
            Throw ex
        Finally
            ' Runs after both commit and rollback, so the connection is released on every path.
            dbAccess.closeBase()
        End Try
    End Sub

    ''' <summary>
    ''' Loads the user's filters and column filters for one spread into a fresh dataset through
    ''' typed table adapters. The adapters are pointed at the same database as dbAccess but use
    ''' their own connections, so openBase is not needed here.
    ''' </summary>
    Public Function getFiltres(ByVal iduser As Integer, ByVal idspread As Integer) As DTS_SpreadColonnes Implements ICAllGridDescriptorLoaderSaver.getFiltres
        Dim filtreGridAdapter As New DTS_SpreadColonnesTableAdapters.FILTREGRIDTableAdapter
        Dim filtreGridColumnAdapter As New DTS_SpreadColonnesTableAdapters.FILTREGRIDCOLUMNTableAdapter
        filtreGridAdapter.Connection.ConnectionString = dbAccess.getConnectionString
        filtreGridColumnAdapter.Connection.ConnectionString = dbAccess.getConnectionString
        Dim tempTable As New DTS_SpreadColonnes
        filtreGridAdapter.FillByIDUSER(tempTable.FILTREGRID, iduser, idspread)
        filtreGridColumnAdapter.FillByIDUSER(tempTable.FILTREGRIDCOLUMN, iduser, idspread)
        Return tempTable
    End Function

#End Region

    ''' <summary>
    ''' Hands the opened connection to c so its save runs on it; the Finally closes the connection
    ''' even when save throws. No transaction is started here.
    ''' </summary>
    Public Function updateUnstraducedHeaders(ByVal c As CUntraductedHeader) As Object
        dbAccess.openBase()
        Try
            c.setDBAccess(dbAccess)
            c.save()
        Finally
            dbAccess.closeBase()
        End Try
    End Function

    ''' <summary>
    ''' Returns the table name recorded for the spread; the scalar result is converted implicitly to
    ''' String.
    ''' </summary>
    Public Function getNomTable(ByVal idSpread As Integer) As String
        Dim requete As String = "select nomtable from spread where idspread = " & idSpread

        dbAccess.openBase()
        getNomTable = dbAccess.executeRequeteSelectUnique(requete)
        dbAccess.closeBase()
    End Function

    ''' <summary>
    ''' Same lookup as getNomTable, but reads the view name column.
    ''' </summary>
    Public Function getNomVue(ByVal idSpread As Integer) As String
        Dim requete As String = "select nomvue from spread where idspread = " & idSpread

        dbAccess.openBase()
        getNomVue = dbAccess.executeRequeteSelectUnique(requete)
        dbAccess.closeBase()
    End Function

    ''' <summary>
    ''' Resets the column preferences: DeletePref removes the user's stored preferences for the
    ''' spread, then FillByIdSpread reloads the spread's columns for that user, giving the layout
    ''' seen after a reset.
    ''' </summary>
    Public Function initPref(ByVal idSpread As Integer, ByVal idUser As Integer) As DTS_SpreadColonnes Implements ICAllGridDescriptorLoaderSaver.initPref
        Dim Adaptater As New DTS_SpreadColonnesTableAdapters.TBA_SpreadColonne()
        Adaptater.Connection.ConnectionString = dbAccess.getConnectionString
        Adaptater.DeletePref(idUser, idSpread)
        Dim dts As New DTS_SpreadColonnes
        Adaptater.FillByIdSpread(dts.TBL_SpreadColonne, idUser, idSpread)
        initPref = dts
    End Function

    ''' <summary>
    ''' Rewrites the user's column preferences from dts, with one delete-and-insert pair per column
    ''' row, all in one transaction.
    ''' </summary>
    Public Sub saveSpreadColonne(ByVal dts As DTS_SpreadColonnes, ByVal idUser As Integer) Implements ICAllGridDescriptorLoaderSaver.saveSpreadColonne
        Dim requete As String
        Dim temp As String
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction
        Try
        For x As Int32 = 0 To dts.TBL_SpreadColonne.Rows.Count - 1 Step 1
            Dim ligne As DTS_SpreadColonnes.TBL_SpreadColonneRow = dts.TBL_SpreadColonne.Rows(x)
            ' Deleting first makes the following insert act as an upsert, so a column that was
            ' already saved is not duplicated.
            requete = "delete from prefspread where idcolonne = " & ligne.IDCOLONNE & " and idutilisateur = " & idUser
            dbAccess.executeRequeteAction(requete)
            temp = "null"
            If Not ligne.IsCOLORNull Then
                temp = "'" & Replace(ligne.COLOR, "'", "''") & "'"
            End If
            ' Positional insert of user, column, rank, visible as 1 or 0, two null slots, width,
            ' spread, then the quoted color or null; e.g. column 12 at rank 3, visible, width 80
            ' on spread 4 with no color gives (user, 12, 3, 1, null, null, 80, 4, null).
            requete = "insert into prefspread values (" & idUser & ", " & ligne.IDCOLONNE & ", " & ligne.rang & ", " & Convert.ToSingle(ligne.visible) & ", null, null, " & ligne.width & ", " & ligne.IDSPREAD & ", " & temp & ")"
            dbAccess.executeRequeteAction(requete)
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
    ''' Wraps the same dataset that getSpreadColonne returns in a CDatasetBinarySerializer, for
    ''' callers that need it in binary form.
    ''' </summary>
    Public Function getSpreadColonneSerialized(ByVal idUser As Integer) As CDatasetBinarySerializer Implements ICAllGridDescriptorLoaderSaver.getSpreadColonneSerialized
        Return New CDatasetBinarySerializer(getSpreadColonne(idUser))
    End Function
    Public Function getSpreadColonne(ByVal idUser As Integer) As DTS_SpreadColonnes Implements ICAllGridDescriptorLoaderSaver.getSpreadColonne
        ' Delegates to the shared CAllGridDescriptor instance instead of querying through
        ' dbAccess.
        Return CAllGridDescriptor.getInstance.loadGridDescriptors(idUser)
    End Function

#Region "Preference headers list"

    ''' <summary>
    ''' Returns the user's header preferences for the spread named Spread. The twelve listed names
    ''' get two tables: PARENT for top-level columns and FILS for child columns that carry
    ''' IDCOLPARENT. Any other name gets the single result set of one query. Rows are ordered by
    ''' rank, then by weight.
    ''' </summary>
    Public Function getListeHeaders(ByVal Spread As String, ByVal IDUser As Integer) As DataSet

        Dim vue As Integer
        If Spread = "QUOTATION_PN" OrElse Spread = "REQUISITION_PN" OrElse Spread = "RFQ_PN" _
        OrElse Spread = "PO_PN" OrElse Spread = "RECEIPT_PN" OrElse Spread = "DELIVERY_PN" _
        OrElse Spread = "REPAIRQUOTATION_PN" OrElse Spread = "REPAIRQUOTATION_KIT" _
        OrElse Spread = "REPAIRREQUISITION_PN" OrElse Spread = "REPAIRREQUISITION_KIT" _
        OrElse Spread = "VENDORINVOICE_PN" OrElse Spread = "CUSTOMERINVOICE_PN" Then
            vue = 0
        Else
            vue = 1
        End If

        ' The Integer is converted to Boolean: 1 takes the single-query branch and 0 takes the
        ' parent and child split.
        If vue Then
            Dim FinalTable As New DataSet

            dbAccess.openBase()

            ' Embedded double quotes in the spread name are doubled to match the double-quoted
            ' literal the name is placed in.
            FinalTable = dbAccess.executeRequeteSelect("SELECT SPREADCOLONNE.IDCOLONNE, SPREADCOLONNE.HEADER, SPREADCOLONNE.LOCK, " _
                & "SPREADCOLONNE.POIDS, PREFSPREAD.VISIBLE, PREFSPREAD.RANG, PREFSPREAD.SELECTTOP, " _
                & "PREFSPREAD.ASCDESC FROM UTILISATEUR INNER JOIN PREFSPREAD ON UTILISATEUR.IDUTILISATEUR " _
                & "= PREFSPREAD.IDUTILISATEUR INNER JOIN SPREADCOLONNE ON SPREADCOLONNE.IDCOLONNE = PREFSPREAD.IDCOLONNE " _
                & "INNER JOIN SPREAD ON SPREAD.IDSPREAD = SPREADCOLONNE.IDSPREAD WHERE UTILISATEUR.IDUTILISATEUR = " _
                & IDUser & " AND SPREAD.NOM = """ & Replace(Spread, """", """""") & """ ORDER BY RANG ASC, POIDS ASC")

            dbAccess.closeBase()

            getListeHeaders = FinalTable
        Else
            Dim PreparentTable As DataTable
            Dim FilsTable As DataTable
            Dim FinalTable As New DataSet

            dbAccess.openBase()

            PreparentTable = dbAccess.executeRequeteSelect("SELECT SPREADCOLONNE.IDCOLONNE, SPREADCOLONNE.HEADER, SPREADCOLONNE.LOCK, " _
                & "SPREADCOLONNE.POIDS, PREFSPREAD.VISIBLE, PREFSPREAD.RANG, PREFSPREAD.SELECTTOP, " _
                & "PREFSPREAD.ASCDESC FROM UTILISATEUR INNER JOIN PREFSPREAD ON UTILISATEUR.IDUTILISATEUR " _
                & "= PREFSPREAD.IDUTILISATEUR INNER JOIN SPREADCOLONNE ON SPREADCOLONNE.IDCOLONNE = PREFSPREAD.IDCOLONNE " _
                & "INNER JOIN SPREAD ON SPREAD.IDSPREAD = SPREADCOLONNE.IDSPREAD WHERE UTILISATEUR.IDUTILISATEUR = " _
                & IDUser & " AND SPREAD.NOM = """ & Replace(Spread, """", """""") & """ AND IDCOLPARENT IS NULL ORDER BY RANG ASC, POIDS ASC").Tables(0)
            PreparentTable.TableName = "PARENT"

            ' Copy is needed because a DataTable can belong to only one DataSet, and this one
            ' still belongs to the set returned by executeRequeteSelect.
            FinalTable.Tables.Add(PreparentTable.Copy)

            ' Uses the same joins and filter as the parent query, plus IDCOLPARENT so each child
            ' row can be tied to its parent row.
            FilsTable = dbAccess.executeRequeteSelect("SELECT SPREADCOLONNE.IDCOLONNE, SPREADCOLONNE.HEADER, SPREADCOLONNE.LOCK, " _
                & "SPREADCOLONNE.POIDS, SPREADCOLONNE.IDCOLPARENT, PREFSPREAD.VISIBLE, PREFSPREAD.RANG, PREFSPREAD.SELECTTOP, " _
                & "PREFSPREAD.ASCDESC FROM UTILISATEUR INNER JOIN PREFSPREAD ON UTILISATEUR.IDUTILISATEUR " _
                & "= PREFSPREAD.IDUTILISATEUR INNER JOIN SPREADCOLONNE ON SPREADCOLONNE.IDCOLONNE = PREFSPREAD.IDCOLONNE " _
                & "INNER JOIN SPREAD ON SPREAD.IDSPREAD = SPREADCOLONNE.IDSPREAD WHERE UTILISATEUR.IDUTILISATEUR = " _
                & IDUser & " AND SPREAD.NOM = """ & Replace(Spread, """", """""") & """ AND IDCOLPARENT IS NOT NULL ORDER BY RANG ASC, POIDS ASC").Tables(0)
            FilsTable.TableName = "FILS"

            FinalTable.Tables.Add(FilsTable.Copy)

            dbAccess.closeBase()

            getListeHeaders = FinalTable
        End If

    End Function

    ''' <summary>
    ''' Writes back rank, visibility, top selection and sort direction for every row of every table
    ''' in Preferences, in the shape getListeHeaders returns, in one transaction. Only existing
    ''' PREFSPREAD rows are updated; none are inserted.
    ''' </summary>
    Public Sub saveColumnsPref(ByVal IDUser As Integer, ByVal Spread As String, ByVal Preferences As DataSet)

        dbAccess.openBase()

        dbAccess.transaction = dbAccess.connection.BeginTransaction

        Try
            Dim adder As Integer = dbAccess.executeRequeteSelectUnique("SELECT NBCOLCACHEES FROM SPREAD WHERE NOM = """ & Replace(Spread, """", """""") & """")

            ' DELIVERY_PN goes through the branch that updates two columns per row; every other
            ' spread updates one column per row.
            If Spread <> "DELIVERY_PN" Then
                For i As Integer = 0 To Preferences.Tables.Count - 1 Step 1

                    For x As Integer = 0 To Preferences.Tables(i).Rows.Count - 1 Step 1
                        ' A null SELECTTOP is written as SQL NULL explicitly, since
                        ' Convert.ToInt32 throws on DBNull.
                        If TypeOf Preferences.Tables(i).Rows(x).Item("SELECTTOP") Is DBNull Then
                            dbAccess.executeRequeteAction("UPDATE PREFSPREAD SET RANG = " & Convert.ToInt32(Preferences.Tables(i).Rows(x).Item("RANG")) _
                                                          & ", VISIBLE = " & Convert.ToSingle(Preferences.Tables(i).Rows(x).Item("VISIBLE")) _
                                                          & ", SELECTTOP = NULL, ASCDESC = """ & Replace(Convert.ToString(Preferences.Tables(i).Rows(x).Item("ASCDESC")), """", """""") _
                                                          & """ WHERE IDUTILISATEUR = " & IDUser & " AND IDCOLONNE = " _
                                                          & Convert.ToInt32(Preferences.Tables(i).Rows(x).Item("IDCOLONNE")))
                        Else
                            dbAccess.executeRequeteAction("UPDATE PREFSPREAD SET RANG = " & Convert.ToInt32(Preferences.Tables(i).Rows(x).Item("RANG")) _
                                                    & ", VISIBLE = " & Convert.ToSingle(Preferences.Tables(i).Rows(x).Item("VISIBLE")) _
                                                    & ", SELECTTOP = " & Convert.ToInt32(Preferences.Tables(i).Rows(x).Item("SELECTTOP")) _
                                                    & ", ASCDESC = """ & Replace(Convert.ToString(Preferences.Tables(i).Rows(x).Item("ASCDESC")), """", """""") _
                                                    & """ WHERE IDUTILISATEUR = " & IDUser & " AND IDCOLONNE = " _
                                                    & Convert.ToInt32(Preferences.Tables(i).Rows(x).Item("IDCOLONNE")))
                        End If
                    Next
                Next
            Else
                ' Offset between the first column of the spread named Spread plus "RESE" and the
                ' first column of Spread itself. E.g. minimum IDs of 500 and 200 give 300, so
                ' saving column 205 also updates column 505. This depends on the two spreads'
                ' columns being numbered in the same order.
                Dim adder2 As Integer = dbAccess.executeRequeteSelectUnique("SELECT MIN(SPREADCOLONNE.IDCOLONNE) FROM SPREADCOLONNE " _
                        & "INNER JOIN SPREAD ON SPREADCOLONNE.IDSPREAD = SPREAD.IDSPREAD WHERE SPREAD.NOM = """ & Replace(Spread, """", """""") & "RESE""") _
                        - dbAccess.executeRequeteSelectUnique("SELECT MIN(SPREADCOLONNE.IDCOLONNE) FROM SPREADCOLONNE " _
                        & "INNER JOIN SPREAD ON SPREADCOLONNE.IDSPREAD = SPREAD.IDSPREAD WHERE SPREAD.NOM = """ & Replace(Spread, """", """""") & """")

                For i As Integer = 0 To Preferences.Tables.Count - 1 Step 1

                    For x As Integer = 0 To Preferences.Tables(i).Rows.Count - 1 Step 1

                        If TypeOf Preferences.Tables(i).Rows(x).Item("SELECTTOP") Is DBNull Then
                            dbAccess.executeRequeteAction("UPDATE PREFSPREAD SET RANG = " & Convert.ToInt32(Preferences.Tables(i).Rows(x).Item("RANG")) _
                                                          & ", VISIBLE = " & Convert.ToSingle(Preferences.Tables(i).Rows(x).Item("VISIBLE")) _
                                                          & ", SELECTTOP = NULL, ASCDESC = """ & Replace(Convert.ToString(Preferences.Tables(i).Rows(x).Item("ASCDESC")), """", """""") _
                                                          & """ WHERE IDUTILISATEUR = " & IDUser & " AND IDCOLONNE IN (" _
                                                          & Convert.ToInt32(Preferences.Tables(i).Rows(x).Item("IDCOLONNE")) & ", " _
                                                          & Convert.ToInt32(Preferences.Tables(i).Rows(x).Item("IDCOLONNE")) + adder2 & ")")
                        Else
                            dbAccess.executeRequeteAction("UPDATE PREFSPREAD SET RANG = " & Convert.ToInt32(Preferences.Tables(i).Rows(x).Item("RANG")) _
                                                          & ", VISIBLE = " & Convert.ToSingle(Preferences.Tables(i).Rows(x).Item("VISIBLE")) _
                                                          & ", SELECTTOP = " & Convert.ToInt32(Preferences.Tables(i).Rows(x).Item("SELECTTOP")) _
                                                          & ", ASCDESC = """ & Replace(Convert.ToString(Preferences.Tables(i).Rows(x).Item("ASCDESC")), """", """""") _
                                                          & """ WHERE IDUTILISATEUR = " & IDUser & " AND IDCOLONNE IN (" _
                                                          & Convert.ToInt32(Preferences.Tables(i).Rows(x).Item("IDCOLONNE")) & ", " _
                                                          & Convert.ToInt32(Preferences.Tables(i).Rows(x).Item("IDCOLONNE")) + adder2 & ")")
                        End If
                    Next
                Next
            End If

            ' Committed only after every table and row has been written.
            dbAccess.transaction.Commit()
        Catch ex As Exception
            dbAccess.transaction.Rollback()
            Throw ex
        Finally
            dbAccess.closeBase()
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Returns the user's stored R, V and B channel values for every color in category Cat,
    ''' together with the color name from COULEUR.
    ''' </summary>
    Public Function getListeColors(ByVal Cat As String, ByVal IDUser As Integer) As DataSet
        Dim FinalTable As New DataSet

        dbAccess.openBase()

        FinalTable = dbAccess.executeRequeteSelect("SELECT PREFCOULEUR.IDCOULEUR, PREFCOULEUR.R, PREFCOULEUR.V, " _
            & "PREFCOULEUR.B, COULEUR.NOM FROM UTILISATEUR INNER JOIN PREFCOULEUR ON UTILISATEUR.IDUTILISATEUR = " _
            & "PREFCOULEUR.IDUTILISATEUR INNER JOIN COULEUR ON COULEUR.IDCOULEUR = PREFCOULEUR.IDCOULEUR INNER JOIN CATCOULEUR ON CATCOULEUR.IDCAT = COULEUR.IDCAT WHERE UTILISATEUR.IDUTILISATEUR = " _
            & IDUser & " AND CATCOULEUR.NOM = """ & Replace(Cat, """", """""") & """")

        dbAccess.closeBase()

        getListeColors = FinalTable
    End Function

    ''' <summary>
    ''' Updates R, V and B of each color listed in the first table of Preferences for the user.
    ''' Other tables are ignored, and colors without an existing PREFCOULEUR row are not created.
    ''' </summary>
    Public Sub saveColorsPref(ByVal IDUser As Integer, ByVal Preferences As DataSet)

        dbAccess.openBase()

        dbAccess.transaction = dbAccess.connection.BeginTransaction

        Try

            For x As Integer = 0 To Preferences.Tables(0).Rows.Count - 1 Step 1

                dbAccess.executeRequeteAction("UPDATE PREFCOULEUR SET R = " & Convert.ToInt32(Preferences.Tables(0).Rows(x).Item("R")) _
                                              & ", V = " & Convert.ToInt32(Preferences.Tables(0).Rows(x).Item("V")) _
                                              & ", B = " & Convert.ToInt32(Preferences.Tables(0).Rows(x).Item("B")) _
                                              & " WHERE IDUTILISATEUR = " & IDUser & " AND IDCOULEUR = " _
                                              & Convert.ToInt32(Preferences.Tables(0).Rows(x).Item("IDCOULEUR")))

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
    ''' Returns each miscellaneous parameter the user has a stored value for, with its name; because
    ''' of the inner join, parameters without a PREFDIVERS row for the user do not appear.
    ''' </summary>
    Public Function getVariousPref(ByVal IDUser As Integer) As DataSet
        Dim FinalTable As New DataSet

        dbAccess.openBase()

        FinalTable = dbAccess.executeRequeteSelect("SELECT PARAMDIVERS.IDPARAMDIVERS, PARAMDIVERS.NOM, PREFDIVERS.VALEUR FROM PREFDIVERS INNER JOIN PARAMDIVERS ON PREFDIVERS.IDPARAMDIVERS = PARAMDIVERS.IDPARAMDIVERS WHERE PREFDIVERS.IDUTILISATEUR = " & IDUser)

        dbAccess.closeBase()

        getVariousPref = FinalTable
    End Function

    ''' <summary>
    ''' Stores VALEUR as text for each parameter in the first table. Convert.ToString turns a DBNull
    ''' value into empty text, so a cleared value is saved as text rather than null.
    ''' </summary>
    Public Sub saveVariousPref(ByVal IDUser As Integer, ByVal Preferences As DataSet)

        dbAccess.openBase()

        dbAccess.transaction = dbAccess.connection.BeginTransaction

        Try

            For x As Integer = 0 To Preferences.Tables(0).Rows.Count - 1 Step 1

                dbAccess.executeRequeteAction("UPDATE PREFDIVERS SET VALEUR = """ & Replace(Convert.ToString(Preferences.Tables(0).Rows(x).Item("VALEUR")), """", """""") _
                                              & """ WHERE IDUTILISATEUR = " & IDUser & " AND IDPARAMDIVERS = " _
                                              & Convert.ToInt32(Preferences.Tables(0).Rows(x).Item("IDPARAMDIVERS")))
            Next

            ' Committed once after all rows, so one failing row leaves every value unchanged.
            dbAccess.transaction.Commit()
        Catch ex As Exception
            dbAccess.transaction.Rollback()
            Throw ex
        Finally
            dbAccess.closeBase()
        End Try

    End Sub

    ''' <summary>
    ''' Returns Me.ToString, which is the runtime type's full name unless RSSPM or this class
    ''' overrides ToString.
    ''' </summary>
    Public Overrides Function GetServiceName() As String
        Return Me.ToString
    End Function

End Class
