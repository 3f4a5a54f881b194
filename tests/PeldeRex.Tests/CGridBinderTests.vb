Imports System.Data.SqlClient
Imports PeldeRex
Imports Xunit

''' <summary>
''' The grid jobs of PeldeRex as the lists of SPM use them: a CGridBinder lays out a DataGridView from
''' the grid descriptor stored in SPREAD/SPREADCOLONNE, its filter row narrows the rows that
''' CDataSetAdapter reads, and the layout the user leaves is saved in PREFSPREAD for that user.
''' </summary>
<Collection("Database")>
Public Class CGridBinderTests

    Private Const ID_USER As Integer = 7
    Private Shared s_seeded As Boolean
    Private ReadOnly m_db As SqlServerFixture

    ''' <summary>Returns the text as it is (no translation table in these tests).</summary>
    Private Class CTextTranslator
        Implements ITextTranslator
        Public Function getLocalStr(ByVal toTranslate As String) As String Implements ITextTranslator.getLocalStr
            Return toTranslate
        End Function
        Public Function TraductBack(ByVal traducted As String) As String Implements ITextTranslator.TraductBack
            Return ""
        End Function
    End Class

    Private Class CLocalLoad
        Implements IGridLocalLoad
        Public Sub setObsolete(ByVal obsolete As Boolean) Implements IGridLocalLoad.setObsolete
        End Sub
    End Class

    Public Sub New(ByVal db As SqlServerFixture)
        m_db = db
        ' CAllGridDescriptor reads every grid once per process, so the grids are stored before the
        ' first binder.
        If s_seeded Then Return
        For Each idSpread As Integer In {9101, 9103}
            exec("insert into SPREAD (IDSPREAD, NOM, NEW, NOMTABLE, NOMVUE, FIXE, READONLY, ISPROC, ISOBJET) values (@p0, @p1, 1, 'STATUT', '', 0, 0, 0, 0)", idSpread, "TEST_" & idSpread)
            ' Stored order LIBELLE, TYPEDOC, IDSTATUT with widths 150, 80, 40.
            addColonne(idSpread * 10 + 1, idSpread, "IDSTATUT", 2, 40, False)
            addColonne(idSpread * 10 + 2, idSpread, "LIBELLE", 0, 150, True)
            addColonne(idSpread * 10 + 3, idSpread, "TYPEDOC", 1, 80, True)
        Next
        s_seeded = True
    End Sub

    Private Sub addColonne(ByVal idColonne As Integer, ByVal idSpread As Integer, ByVal nomChamps As String, ByVal rang As Integer, ByVal width As Integer, ByVal texte As Boolean)
        exec("insert into SPREADCOLONNE (IDCOLONNE, IDSPREAD, HEADER, RANGDEFAUT, LOCK, NOMCHAMPS, COLUMNTYPE, READONLY, HALIGN, PRIVATE, VISIBLEDEFAUT, WIDTHDEFAUT, COMPULSORY, TOSAVE, PRIMARYKEY, FLAGTEXT, FLAGFILTRE) " &
             "values (@p0, @p1, @p2, @p3, 0, @p2, 'T', 0, 'L', 0, 1, @p4, 0, 1, @p5, @p6, 0)", idColonne, idSpread, nomChamps, rang, width, Not texte, texte)
    End Sub

    Private Sub exec(ByVal sql As String, ByVal ParamArray values() As Object)
        Using cn As New SqlConnection(m_db.ConnectionString), cmd As New SqlCommand(sql, cn)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            cn.Open()
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>A grid on a shown form (a DataGridView makes rows only once it has a handle).</summary>
    Private Function newGrid() As DataGridView
        Dim f As New Form
        Dim g As New DataGridView
        f.Controls.Add(g)
        f.Show()
        Return g
    End Function

    Private Function loadStatuts(ByVal idSpread As Integer, Optional ByVal ligneFiltre As IList(Of DataRow) = Nothing) As DataSet
        Dim dts As New DataSet
        Dim tbl As DataTable = dts.Tables.Add("STATUT")
        tbl.Columns.Add("IDSTATUT", GetType(Integer))
        tbl.Columns.Add("LIBELLE", GetType(String))
        tbl.Columns.Add("TYPEDOC", GetType(String))
        Dim dba As New AMS_DBTools.CDBAccess
        Dim adapter As New CDataSetAdapter(idSpread, dba, CAllGridDescriptor.getInstance(), CDataSetAdapter.ETypeFiltrage.FULL)
        adapter.setBlockingMode(eModeLoading.eFirstLoad)
        dba.openBase()
        adapter.load(tbl, ligneFiltre)
        dba.closeBase()
        Return dts
    End Function

    <Fact>
    Public Sub BoundGridShowsTheStoredColumnOrderAndWidths()
        Dim g As DataGridView = newGrid()
        Dim gb As New CGridBinder(9101, g, New CTextTranslator, Nothing, ID_USER, Nothing)
        Dim dts As DataSet = loadStatuts(9101)
        gb.setDataSource(dts)

        Dim cols = g.Columns.Cast(Of DataGridViewColumn)().OrderBy(Function(c) c.DisplayIndex).ToList()
        Assert.Equal({"LIBELLE", "TYPEDOC", "IDSTATUT"}, cols.Select(Function(c) c.Name).ToArray())
        Assert.Equal({150, 80, 40}, cols.Select(Function(c) c.Width).ToArray())
        Assert.True(dts.Tables(0).Rows.Count > 0)
        Assert.Equal(dts.Tables(0).Rows.Count, g.Rows.Count)
    End Sub

    <Fact>
    Public Sub FilterRowNarrowsTheRowsReadFromTheDatabase()
        Dim g As DataGridView = newGrid()
        Dim gb As New CGridBinder(9101, g, New CTextTranslator, Nothing, ID_USER, Nothing)
        Dim tous As DataSet = loadStatuts(9101)
        gb.setDataSource(tous)
        gb.setModeFiltre(New CLocalLoad)
        Dim attendus = tous.Tables(0).Rows.Cast(Of DataRow)().Where(Function(r) r("filtre") Is DBNull.Value AndAlso CStr(r("LIBELLE")).StartsWith("Quotation_E")).Select(Function(r) CStr(r("LIBELLE"))).OrderBy(Function(l) l).ToArray()

        ' Row 0 is the filter row: the user types the start of a label, then the list reloads with
        ' the filter row as its criteria.
        g.Rows(0).Cells("LIBELLE").Value = "Quotation_E"
        gb.setDataSource(loadStatuts(9101, gb.getDataSetFiltre().Tables(0).Rows.Cast(Of DataRow)().ToList()))

        Dim libelles = DirectCast(gb.Bind.DataSource, DataSet).Tables(0).Rows.Cast(Of DataRow)().
            Where(Function(r) r("filtre") Is DBNull.Value).Select(Function(r) CStr(r("LIBELLE"))).OrderBy(Function(l) l).ToArray()
        Assert.NotEmpty(libelles)
        Assert.True(libelles.Length < tous.Tables(0).Rows.Count - 2)
        Assert.Equal(attendus, libelles)
    End Sub

    <Fact>
    Public Sub ColumnPreferencesAreSavedAndReadBackForTheUser()
        Dim g As DataGridView = newGrid()
        Dim gb As New CGridBinder(9103, g, New CTextTranslator, Nothing, ID_USER, Nothing)
        gb.setDataSource(loadStatuts(9103))

        ' The user widens LIBELLE, moves IDSTATUT and hides TYPEDOC, then leaves the list.
        g.Columns("LIBELLE").Width = 222
        g.Columns("IDSTATUT").DisplayIndex = 0
        g.Columns("TYPEDOC").Visible = False
        gb.updateDescriptor()
        CAllGridDescriptor.getInstance().save(ID_USER)

        Dim prefs As DTS_SpreadColonnes = CAllGridDescriptor.getInstance().loadGridDescriptors(ID_USER)
        For Each col As DataGridViewColumn In g.Columns
            Dim pref = prefs.TBL_SpreadColonne.Cast(Of DTS_SpreadColonnes.TBL_SpreadColonneRow)().Single(Function(r) r.IDSPREAD = 9103 AndAlso r.NOMCHAMPS = col.Name)
            Assert.Equal(col.Width, pref.width)
            Assert.Equal(col.DisplayIndex, pref.rang)
            Assert.Equal(col.Visible, pref.visible)
        Next
        Assert.Equal(222, prefs.TBL_SpreadColonne.Cast(Of DTS_SpreadColonnes.TBL_SpreadColonneRow)().Single(Function(r) r.IDSPREAD = 9103 AndAlso r.NOMCHAMPS = "LIBELLE").width)
        ' Another user still has no preference for this grid.
        Dim other As DTS_SpreadColonnes = CAllGridDescriptor.getInstance().loadGridDescriptors(ID_USER + 1)
        Assert.True(other.TBL_SpreadColonne.Cast(Of DTS_SpreadColonnes.TBL_SpreadColonneRow)().Where(Function(r) r.IDSPREAD = 9103).All(Function(r) r.IswidthNull()))
    End Sub

    <Fact>
    Public Sub ARowDeletedFromTheListIsGoneFromTheListAndTheDatabaseOnceSaved()
        exec("insert into STATUT (IDSTATUT, LIBELLE, TYPEDOC) values (@p0, @p1, @p2)", 9901, "Test_ToDelete", "TEST")
        Dim tbl As DataTable = loadStatuts(9101).Tables(0)
        tbl.Select("IDSTATUT = 9901")(0).Delete()

        Dim dba As New AMS_DBTools.CDBAccess
        Dim adapter As New CDataSetAdapter(9101, dba, CAllGridDescriptor.getInstance(), CDataSetAdapter.ETypeFiltrage.FULL)
        dba.openBase()
        adapter.save(ID_USER, tbl)
        dba.closeBase()

        Assert.Empty(tbl.Select("IDSTATUT = 9901"))
        Assert.Empty(loadStatuts(9101).Tables(0).Select("IDSTATUT = 9901"))
    End Sub

    <Fact>
    Public Sub FilterModeSetAgainWhenTheListIsShownKeepsTheFilterRow()
        ' FRM_DocListe sets the filter mode in its constructor, before the form is shown, and again
        ' on its first activation.
        Dim f As New Form
        Dim g As New DataGridView
        f.Controls.Add(g)
        Dim gb As New CGridBinder(9101, g, New CTextTranslator, Nothing, ID_USER, Nothing)
        Dim dts As DataSet = loadStatuts(9101)
        gb.setDataSource(dts)
        gb.setModeFiltre(New CLocalLoad)
        f.Show()
        gb.setModeFiltre(New CLocalLoad)

        Assert.False(g.Columns("filtre").Visible)
        Assert.Equal(20, CInt(g.Rows(0).Cells("filtre").Value))
        Assert.Single(dts.Tables(0).Select("filtre = 20"))
    End Sub

End Class
