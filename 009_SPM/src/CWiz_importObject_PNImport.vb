' Holds the state of a wizard step that imports part numbers from a DataSet: the raw data, a
' filtered copy without the leading rows, which column holds each field, and the constant used
' when a field has no column. DtsRaw builds the filtered copy from rowIndex, so rowIndex must be
' set before DtsRaw is assigned. The serialise, reparable and rotable flags cascade: setting
' rotable to True also sets reparable, which sets serialise. Each flag setter then writes its
' value onto every CImportPN in Result, so Result must be assigned before any flag is set.
Imports TalvoVia

Public Class CWiz_importObject_PNImport
    Inherits CWiz_importObject

    ''' <summary>
    ''' Copy of m_dtsRaw whose first table has its first rowIndex rows removed; it is rebuilt only
    ''' by updateDtsRawFiltre.
    ''' </summary>
    Private m_dtsRawFiltre As DataSet
    Private m_dtsRaw As DataSet
    Private m_rowIndex As Integer
    Private m_colIndex As Integer
    ''' <summary>
    ''' Like the other column indexes except m_colFab, this starts at 0 and not at -1, so it points
    ''' at the first column until it is set.
    ''' </summary>
    Private m_colPNIndex As Integer
    Private m_colDESCIndex As Integer
    Private m_UpdateDESC As Boolean

    'Proprietes famille
    Private m_colFamille As Integer '-1 si pas de correlation, >=0 si correlation
    Private m_ConstIDFamille As Decimal 'Contient l'identifiant si une constante est définie pour toutes les lignes
    Private m_ConstFamille As String
    Private m_colFab As Integer = -1 'Si -1, pas de fabriquant specifié
    Private m_ConstIDFAB As Integer
    Private m_ConstFab As String

    'Proprietes UOM
    Private m_colUOM As Integer  '-1 si pas de correlation, >=0 si correlation
    Private m_ConstIDUOM As Decimal
    Private m_ConstUOM As String

    'Proprietes Effectivité
    Private m_colEffectivite As Integer  '-1 si pas de correlation, >=0 si correlation
    Private m_ConstEffectivite As String
    Private m_ConstIDEffectivity As Decimal

    'Proprietes serialisable
    Private m_colSerialise As Integer  '-1 si pas de correlation, >=0 si correlation
    Private m_FlgSerialise As Boolean
    Private m_FlgValidSerialise As Boolean

    'Proprietes reparable
    Private m_colReparable As Integer  '-1 si pas de correlation, >=0 si correlation
    Private m_FlgReparable As Boolean
    Private m_FlgValidReparable As Boolean

    'Proprietes rotable
    Private m_colRotable As Integer  '-1 si pas de correlation, >=0 si correlation
    Private m_FlgRotable As Boolean
    Private m_FlgValidRotable As Boolean

    ''' <summary>
    ''' Nothing until assigned from outside; the class never fills it.
    ''' </summary>
    Private m_ListDescriptionInconnu As List(Of String)

    ''' <summary>
    ''' Nothing until assigned; the flag setters loop over it, so it must be set before any flag.
    ''' </summary>
    Private m_result As List(Of CImportPN)
    Private m_resultat_fin As CImportPN_Result

    ''' <summary>
    ''' Throws if m_dtsRaw is Nothing, or if rowIndex is larger than the number of rows in the first
    ''' table.
    ''' </summary>
    Public Sub updateDtsRawFiltre()
        ' Works on a full copy so that m_dtsRaw keeps every row, including the skipped ones.
        m_dtsRawFiltre = m_dtsRaw.Copy
        ' Drops the rows above the data start. For example, with rowIndex = 2, raw rows 0 and 1 go
        ' and raw row 2 becomes row 0 of the filtered table. With rowIndex = 0 the loop does not
        ' run and the copy is unchanged.
        For i As Integer = 0 To rowIndex - 1
            m_dtsRawFiltre.Tables(0).Rows(i).Delete()
        Next

        ' Commits the deletions so the marked rows leave the table and later row indexes count
        ' only the kept rows.
        m_dtsRawFiltre.AcceptChanges()
    End Sub

    Public ReadOnly Property DtsRawFiltre() As DataSet
        Get
            Return m_dtsRawFiltre
        End Get
    End Property
    Public Property DtsRaw() As DataSet
        Get
            Return m_dtsRaw
        End Get
        Set(ByVal value As DataSet)
            ' Assigning the data rebuilds the filtered copy at once, using the current rowIndex.
            m_dtsRaw = value
            updateDtsRawFiltre()
        End Set
    End Property

    ''' <summary>
    ''' Changing this after DtsRaw is set does not refresh DtsRawFiltre; updateDtsRawFiltre must be
    ''' called again.
    ''' </summary>
    Public Property rowIndex() As Integer
        Get
            Return m_rowIndex
        End Get
        Set(ByVal value As Integer)
            m_rowIndex = value
        End Set
    End Property
    Public Property ColIndex() As Integer
        Get
            Return m_colIndex
        End Get
        Set(ByVal value As Integer)
            m_colIndex = value
        End Set
    End Property
    Public Property ColPNIndex() As Integer
        Get
            Return m_colPNIndex
        End Get
        Set(ByVal value As Integer)
            m_colPNIndex = value
        End Set
    End Property
    Public Property ColDESCIndex() As Integer
        Get
            Return m_colDESCIndex
        End Get
        Set(ByVal value As Integer)
            m_colDESCIndex = value
        End Set
    End Property
    Public Property UpdateDESC() As Boolean
        Get
            Return m_UpdateDESC
        End Get
        Set(ByVal value As Boolean)
            m_UpdateDESC = value
        End Set
    End Property

    Public Property colFamille() As Integer
        Get
            Return m_colFamille
        End Get
        Set(ByVal value As Integer)
            m_colFamille = value
        End Set
    End Property
    Public Property ConstIDFamille() As Decimal
        Get
            Return m_ConstIDFamille
        End Get
        Set(ByVal value As Decimal)
            m_ConstIDFamille = value
        End Set
    End Property
    Public Property ConstFamille() As String
        Get
            Return m_ConstFamille
        End Get
        Set(ByVal value As String)
            m_ConstFamille = value
        End Set
    End Property
    Public Property ColFab() As Integer
        Get
            Return m_colFab
        End Get
        Set(ByVal value As Integer)
            m_colFab = value
        End Set
    End Property
    Public Property ConstIDFAB() As Integer
        Get
            Return m_ConstIDFAB
        End Get
        Set(ByVal value As Integer)
            m_ConstIDFAB = value
        End Set
    End Property
    Public Property ConstFab() As String
        Get
            Return m_ConstFab
        End Get
        Set(ByVal value As String)
            m_ConstFab = value
        End Set
    End Property
    Public Property colUOM() As Integer
        Get
            Return m_colUOM
        End Get
        Set(ByVal value As Integer)
            m_colUOM = value
        End Set
    End Property
    Public Property ConstIDUOM() As Decimal
        Get
            Return m_ConstIDUOM
        End Get
        Set(ByVal value As Decimal)
            m_ConstIDUOM = value
        End Set
    End Property
    Public Property ConstUOM() As String
        Get
            Return m_ConstUOM
        End Get
        Set(ByVal value As String)
            m_ConstUOM = value
        End Set
    End Property
    Public Property colEffectivite() As Integer
        Get
            Return m_colEffectivite
        End Get
        Set(ByVal value As Integer)
            m_colEffectivite = value
        End Set
    End Property
    Public Property ConstEffectivite() As String
        Get
            Return m_ConstEffectivite
        End Get
        Set(ByVal value As String)
            m_ConstEffectivite = value
        End Set
    End Property
    Public Property ConstIDEffectivity() As Decimal
        Get
            Return m_ConstIDEffectivity
        End Get
        Set(ByVal value As Decimal)
            m_ConstIDEffectivity = value
        End Set
    End Property

    Public Property colSerialise() As Integer
        Get
            Return m_colSerialise
        End Get
        Set(ByVal value As Integer)
            m_colSerialise = value
        End Set
    End Property
    Public Property FlgSerialise() As Boolean
        Get
            Return m_FlgSerialise
        End Get
        Set(ByVal value As Boolean)
            m_FlgSerialise = value
            ' Pushes the new value onto every imported item, so an item's own setting is
            ' overwritten each time the global flag changes.
            For Each i As CImportPN In Result
                i.FlgSerialise = value
            Next
        End Set
    End Property
    Public Property FlgValidSerialise() As Boolean
        Get
            Return m_FlgValidSerialise
        End Get
        Set(ByVal value As Boolean)
            m_FlgValidSerialise = value
        End Set
    End Property

    Public Property colReparable() As Integer
        Get
            Return m_colReparable
        End Get
        Set(ByVal value As Integer)
            m_colReparable = value
        End Set
    End Property
    Public Property FlgReparable() As Boolean
        Get
            Return m_FlgReparable
        End Get
        Set(ByVal value As Boolean)
            m_FlgReparable = value
            ' A reparable part is forced serialisable. Setting this to False leaves FlgSerialise
            ' unchanged.
            If value Then FlgSerialise = True
            ' This runs after the cascade, so items get FlgSerialise first and then FlgReparable.
            For Each i As CImportPN In Result
                i.FlgReparable = value
            Next
        End Set
    End Property
    Public Property FlgValidReparable() As Boolean
        Get
            Return m_FlgValidReparable
        End Get
        Set(ByVal value As Boolean)
            m_FlgValidReparable = value
        End Set
    End Property

    Public Property colRotable() As Integer
        Get
            Return m_colRotable
        End Get
        Set(ByVal value As Integer)
            m_colRotable = value
        End Set
    End Property
    Public Property FlgRotable() As Boolean
        Get
            Return m_FlgRotable
        End Get
        Set(ByVal value As Boolean)
            m_FlgRotable = value
            ' Starts the chain: FlgRotable = True sets FlgReparable = True, which sets
            ' FlgSerialise = True, and each step updates every item in Result. Clearing FlgRotable
            ' clears neither of the other two.
            If value Then FlgReparable = True
            For Each i As CImportPN In Result
                i.FlgRotable = value
            Next
        End Set
    End Property
    Public Property FlgValidRotable() As Boolean
        Get
            Return m_FlgValidRotable
        End Get
        Set(ByVal value As Boolean)
            m_FlgValidRotable = value
        End Set
    End Property

    Public Property ListDescriptionInconnu() As List(Of String)
        Get
            Return m_ListDescriptionInconnu
        End Get
        Set(ByVal value As List(Of String))
            m_ListDescriptionInconnu = value
        End Set
    End Property

    Public Property Result() As List(Of CImportPN)
        Get
            Return m_result
        End Get
        Set(ByVal value As List(Of CImportPN))
            m_result = value
        End Set
    End Property
    Public Property resultat_fin() As CImportPN_Result
        Get
            Return m_resultat_fin
        End Get
        Set(ByVal value As CImportPN_Result)
            m_resultat_fin = value
        End Set
    End Property

End Class
