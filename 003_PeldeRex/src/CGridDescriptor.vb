''' <summary>
''' Holds the configuration of one grid: an id, a typed dataset whose TBL_SpreadColonne table has
''' one row per column, the table and view names, and boolean mode flags. Apart from the dataset,
''' these values are set only at construction. updatePref edits one column row and raises Modified.
''' setDataSet clears Modified when a new dataset replaces the old one. Filter changes are tracked
''' on their own through updateFilters and ModifiedFilters. The lookup functions scan the column
''' rows in order and return the first match, or Nothing if none matches.
''' </summary>
<Serializable()> _
Public Class CGridDescriptor
    Private m_idSpread As Integer
    Private m_dts As DTS_SpreadColonnes
    ''' <summary>
    ''' Set to True by updatePref and back to False only by setDataSet.
    ''' </summary>
    Private m_modified As Boolean
    Private m_nomTable As String
    Private m_nomVue As String
  Private m_fixe As Boolean
    Private m_readonly As Boolean
    Private m_isProc As Boolean
    Private m_isObjet As Boolean
    'Pour dire qu'on doit utiliser les tables de translation
    Private m_useTM As Boolean

    Private m_alreadyLoadedFiltres As Boolean = False

    Public Sub New(ByVal idSpread As Integer, ByVal dts As DTS_SpreadColonnes, ByVal nomTable As String, ByVal nomVue As String, ByVal fixe As Boolean, ByVal _readonly As Boolean, ByVal ISPROC As Boolean, ByVal ISOBJET As Boolean, ByVal useTM As Boolean)
        m_idSpread = idSpread
        m_dts = dts
        m_nomTable = nomTable
        m_nomVue = nomVue
        m_fixe = fixe
        m_readonly = _readonly
        m_isProc = ISPROC
        m_isObjet = ISOBJET
        Me.m_useTM = useTM
    End Sub

    Public Property AlreadyLoadedFiltre() As Boolean
        Get
            Return m_alreadyLoadedFiltres
        End Get
        Set(ByVal value As Boolean)
            m_alreadyLoadedFiltres = value
        End Set
    End Property

    Public Overloads ReadOnly Property UseTM() As Boolean
        Get
            Return Me.m_useTM
        End Get
    End Property

  Public ReadOnly Property IsObjet() As Boolean
        Get
            Return Me.m_isObjet
        End Get
    End Property
    Public ReadOnly Property IsProc() As Boolean
        Get
            Return Me.m_isProc
        End Get
    End Property
    Public ReadOnly Property idSpread() As Integer
        Get
            Return Me.m_idSpread
        End Get
    End Property
    Public ReadOnly Property Modified() As Boolean
        Get
            Return m_modified
        End Get
    End Property
    Public ReadOnly Property NomTable() As String
        Get
            Return Me.m_nomTable
        End Get
    End Property
    Public ReadOnly Property NomVue() As String
        Get
            Return Me.m_nomVue
        End Get
    End Property
    Public ReadOnly Property Fixe() As Boolean
        Get
            Return Me.m_fixe
        End Get
    End Property
    Public ReadOnly Property [ReadOnly]() As Boolean
        Get
            Return Me.m_readonly
        End Get
    End Property
    Public ReadOnly Property SpreadColonne() As DTS_SpreadColonnes.TBL_SpreadColonneDataTable
        Get
            Return m_dts.TBL_SpreadColonne
        End Get
    End Property
    ''' <summary>
    ''' Updates the first row whose NOMCHAMPS equals nomChamps. Modified is set before the search,
    ''' so it is raised even when no column matches and nothing changes.
    ''' </summary>
    Public Sub updatePref(ByVal nomChamps As String, ByVal width As Integer, ByVal visible As Boolean, ByVal rang As Integer, ByVal color As Integer)
        m_modified = True
        Dim spc As DTS_SpreadColonnes.TBL_SpreadColonneRow

        For Each spc In SpreadColonne.Rows
            If spc.NOMCHAMPS = nomChamps Then
                spc.width = width
                spc.rang = rang
                spc.visible = visible
                ' A color of 0 leaves the stored COLOR as it was, so zero can never be written.
                ' Any other value is stored as its decimal text, for example -16776961 becomes
                ' "-16776961".
                If color.ToString <> "0" Then spc.COLOR = color.ToString
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Separate from m_modified: updatePref and setDataSet never touch it. It is raised by
    ''' updateFilters and cleared only through the ModifiedFilters setter.
    ''' </summary>
    Private m_modifiedFilters As Boolean = False
    Public Sub updateFilters()
        m_modifiedFilters = True
    End Sub
    Public Property ModifiedFilters() As Boolean
        Get
            Return m_modifiedFilters
        End Get
        Set(ByVal Value As Boolean)
            m_modifiedFilters = Value
        End Set
    End Property

    ''' <summary>
    ''' Linear scan where the first match wins if field names repeat. It returns Nothing when no row
    ''' matches, so callers must test the result before using it.
    ''' </summary>
    Public Function getRow(ByVal nomChamps As String) As DTS_SpreadColonnes.TBL_SpreadColonneRow

        For Each spc As DTS_SpreadColonnes.TBL_SpreadColonneRow In SpreadColonne.Rows
            If spc.NOMCHAMPS = nomChamps Then
                Return spc
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Replacing the dataset treats its column rows as the saved state, so Modified goes back to
    ''' False. ModifiedFilters and AlreadyLoadedFiltre are left unchanged.
    ''' </summary>
    Public Sub setDataSet(ByVal dts As DTS_SpreadColonnes)
        m_dts = dts
        m_modified = False
    End Sub

    Public ReadOnly Property DTS() As DTS_SpreadColonnes
        Get
            Return Me.m_dts
        End Get
    End Property

    Public Function getPrimaryKeyRow() As DTS_SpreadColonnes.TBL_SpreadColonneRow

        For Each spc As DTS_SpreadColonnes.TBL_SpreadColonneRow In SpreadColonne.Rows
            ' The null test comes first because reading a typed column that holds DBNull throws.
            ' AndAlso stops before PRIMARYKEY is read.
            If spc.IsPRIMARYKEYNull = False AndAlso spc.PRIMARYKEY Then
                Return spc
            End If

        Next
        Return Nothing
    End Function


    Public Function getFiltreRow() As DTS_SpreadColonnes.TBL_SpreadColonneRow

        For Each spc As DTS_SpreadColonnes.TBL_SpreadColonneRow In SpreadColonne.Rows
            ' Same pattern as getPrimaryKeyRow: rows whose FLAGFILTRE is null are skipped, not
            ' read.
            If spc.IsFLAGFILTRENull = False AndAlso spc.FLAGFILTRE Then
                Return spc
            End If
        Next
        Return Nothing
    End Function

End Class
