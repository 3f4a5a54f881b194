' Holds the state that the stock import wizard's pages share through the process data object: the
' raw imported DataSet, the row where the data starts, the column or constant chosen for each
' imported field, and the per-row CImportPN results, plus site, store and date values. Assigning
' DtsRaw or rowIndex rebuilds DtsRawFiltre, a copy of the raw data with the leading rows removed.
' Pages that read rows by position should therefore use DtsRawFiltre. The bin page writes
' Result(i) for filtered row i, so Result is kept in step with the rows of DtsRawFiltre.
Imports TalvoVia
Public Class CWiz_StockImportObject

    ''' <summary>
    ''' Set by the bin page from its radio buttons to letPreviousPosition, createAndSetNewPosition
    ''' or forceCreateAndSetNewPosition.
    ''' </summary>
    Private m_binUpdateMode As TalvoVia.CPN.eBinUpdateMode
    Private m_dtsRaw As DataSet
    Private m_rowIndex As Integer
    Private m_colIndex As Integer
    ''' <summary>
    ''' Derived from m_dtsRaw by updateDtsRawFiltre and exposed only through the read-only
    ''' DtsRawFiltre property.
    ''' </summary>
    Private m_dtsRawFiltre As DataSet
    Private m_qty As Decimal
    Private m_qtyCol As Integer
    Private m_colUOM As Integer
    Private m_ConstIDUOM As Integer
    Private m_ConstUOM As String
    Private m_snCol As Integer
    Private m_bnCol As Integer
    ''' <summary>
    ''' One entry per row of DtsRawFiltre: the bin page writes IDBin and Bin into entry i for
    ''' filtered row i, so the list must be at least as long as the filtered table.
    ''' </summary>
    Private m_result As List(Of CImportPN)
    Private m_resultat_fin As CImportPN_Result
    Private m_INCol As Integer
    Private m_colCond As Integer
    Private m_constCond As String
    Private m_constIDCond As Integer
    Private m_ColPrice As Integer
    Private m_constCurrency As String
    Private m_colCurrency As Integer
    Private m_ConstIDCurrency As Integer
    Private m_idSite As Integer
    Private m_idStore As Integer
    Private m_importDate As Date
    Private m_store As String
    ''' <summary>
    ''' Column index holding bin numbers, or -1 when the bin page uses a constant; in that case
    ''' ConstIDBin and ConstBin carry the value (1 and "SP" as set there).
    ''' </summary>
    Private m_colBin As Integer
    Private m_constIDBin As Integer
    Private m_constBin As String
    Private m_dtsFin As DataSet

    Public Property BinUpdateMode() As TalvoVia.CPN.eBinUpdateMode
        Get
            Return m_binUpdateMode
        End Get
        Set(ByVal value As TalvoVia.CPN.eBinUpdateMode)
            m_binUpdateMode = value
        End Set
    End Property

    Public Property DtsRaw As DataSet
        Get
            Return m_dtsRaw
        End Get
        Set(ByVal value As DataSet)
            ' Setting the raw data immediately rebuilds the filtered copy using the current
            ' rowIndex.
            m_dtsRaw = value
            updateDtsRawFiltre()
        End Set
    End Property

    ''' <summary>
    ''' Rebuilds DtsRawFiltre as a full copy of DtsRaw minus the first rowIndex rows of table 0; for
    ''' example a 10-row table with rowIndex 2 gives 8 rows, and filtered row 0 is raw row 2. DtsRaw
    ''' must be set and rowIndex must not exceed its row count, since the copy is taken from
    ''' m_dtsRaw and rows 0 to rowIndex - 1 are deleted by position. With rowIndex 0 the loop does
    ''' nothing and the copy is kept whole.
    ''' </summary>
    Public Sub updateDtsRawFiltre()
        m_dtsRawFiltre = m_dtsRaw.Copy
        For i As Integer = 0 To rowIndex - 1
            m_dtsRawFiltre.Tables(0).Rows(i).Delete()

        Next

        ' Commits the deletions so the marked rows are removed from the copy and later positional
        ' reads see only the kept rows.
        m_dtsRawFiltre.AcceptChanges()
    End Sub

    Public Property rowIndex() As Integer
        Get
            Return m_rowIndex
        End Get
        Set(ByVal value As Integer)
            m_rowIndex = value
            ' Changing the start row re-filters at once, which is why DtsRaw has to be assigned
            ' before rowIndex.
            updateDtsRawFiltre()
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

    ''' <summary>
    ''' Resets the two indices through their fields, bypassing the rowIndex setter, so DtsRawFiltre
    ''' is not rebuilt and keeps its earlier rows until DtsRaw or rowIndex is assigned again.
    ''' </summary>
    Public Sub clearFromImport()
        m_rowIndex = 0
        m_colIndex = 0
    End Sub

    Public ReadOnly Property DtsRawFiltre As DataSet
        Get
            Return m_dtsRawFiltre
        End Get
    End Property

    '*******************************************
    'QTY
    Public Property Qty() As Decimal
        Get
            Return m_qty
        End Get
        Set(ByVal value As Decimal)
            m_qty = value
        End Set
    End Property

    Public Property QtyCol() As Integer
        Get
            Return m_qtyCol
        End Get
        Set(ByVal value As Integer)
            m_qtyCol = value
        End Set
    End Property


    'UOM
    Public Property colUOM() As Integer
        Get
            Return m_colUOM
        End Get
        Set(ByVal value As Integer)
            m_colUOM = value
        End Set
    End Property

    Public Property ConstIDUOM() As Integer
        Get
            Return m_ConstIDUOM
        End Get
        Set(ByVal value As Integer)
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

    'SN
    Public Property SNCol() As Integer
        Get
            Return m_snCol
        End Get
        Set(ByVal value As Integer)
            m_snCol = value
        End Set
    End Property


    'BN
    Public Property BNCol() As Integer
        Get
            Return m_bnCol
        End Get
        Set(ByVal value As Integer)
            m_bnCol = value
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
    Public Property INCol() As Integer
        Get
            Return m_INCol
        End Get
        Set(ByVal value As Integer)
            m_INCol = value
        End Set
    End Property

    'Cond
    Public Property ColCond() As Integer
        Get
            Return m_colCond
        End Get
        Set(ByVal value As Integer)
            m_colCond = value
        End Set
    End Property

    Public Property ConstCond() As String
        Get
            Return m_constCond
        End Get
        Set(ByVal value As String)
            m_constCond = value
        End Set
    End Property


    Public Property ConstIDCond() As Integer
        Get
            Return m_constIDCond
        End Get
        Set(ByVal value As Integer)
            m_constIDCond = value
        End Set
    End Property


    'Price
    Public Property ColPrice() As Integer
        Get
            Return m_ColPrice
        End Get
        Set(ByVal value As Integer)
            m_ColPrice = value
        End Set
    End Property

    'Devise
    Public Property ConstCurrency() As String
        Get
            Return m_constCurrency
        End Get
        Set(ByVal value As String)
            m_constCurrency = value
        End Set
    End Property
    Public Property ColCurrency() As Integer
        Get
            Return m_colCurrency
        End Get
        Set(ByVal value As Integer)
            m_colCurrency = value
        End Set
    End Property
    Public Property ConstIDCurrency() As Integer
        Get
            Return m_ConstIDCurrency
        End Get
        Set(ByVal value As Integer)
            m_ConstIDCurrency = value
        End Set
    End Property

    Public Property IDSite() As Integer
        Get
            Return m_idSite
        End Get
        Set(ByVal value As Integer)
            m_idSite = value
        End Set
    End Property

    Public Property IDStore() As Integer
        Get
            Return m_idStore
        End Get
        Set(ByVal value As Integer)
            m_idStore = value
        End Set
    End Property

    Public Property ImportDate() As Date
        Get
            Return m_importDate
        End Get
        Set(ByVal value As Date)
            m_importDate = value
        End Set
    End Property

    Public Property Store() As String
        Get
            Return m_store
        End Get
        Set(ByVal value As String)
            m_store = value
        End Set
    End Property

    'Bin
    Public Property ColBin() As Integer
        Get
            Return m_colBin
        End Get
        Set(ByVal value As Integer)
            m_colBin = value
        End Set
    End Property

    Public Property ConstIDBin() As Integer
        Get
            Return m_constIDBin
        End Get
        Set(ByVal value As Integer)
            m_constIDBin = value
        End Set
    End Property

    Public Property ConstBin() As String
        Get
            Return m_constBin
        End Get
        Set(ByVal value As String)
            m_constBin = value
        End Set
    End Property


    Public Property DtsFin As DataSet
        Get
            Return m_dtsFin
        End Get
        Set(ByVal value As DataSet)
            m_dtsFin = value
        End Set
    End Property



End Class
