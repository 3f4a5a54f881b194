''' <summary>
''' Document statuses, loaded by RSCache.getListeStatut through grid 2149.
''' </summary>
<Global.System.Serializable()> _
Public Class dts_statut
    Inherits Global.System.Data.DataSet

    ''' <summary>
    ''' One TBL_STATUT table is created empty here, and the TBL_STATUT property finds it again by
    ''' that name.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.DataSetName = "dts_statut"
        Me.Tables.Add(New TBL_STATUTDataTable())
    End Sub

    ''' <summary>
    ''' Builds the tables, then reads the rows sent across (remoting).
    ''' </summary>
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        ' The typed table exists before GetSerializationData runs, so the content read from the
        ' stream is matched against a table already named TBL_STATUT with its three columns.
        Me.New()
        Me.GetSerializationData(info, context)
    End Sub

    Public ReadOnly Property TBL_STATUT() As TBL_STATUTDataTable
        Get
            ' Nothing is returned if the table is missing, and the cast throws if a non-typed
            ' table is stored under this name.
            Return CType(Me.Tables("TBL_STATUT"), TBL_STATUTDataTable)
        End Get
    End Property

    ''' <summary>
    ''' Deriving from TypedTableBase(Of TBL_STATUTRow) lets For Each and LINQ enumerate the rows as
    ''' TBL_STATUTRow without a cast at each use.
    ''' </summary>
    <Global.System.Serializable()> _
    Public Class TBL_STATUTDataTable
        Inherits Global.System.Data.TypedTableBase(Of TBL_STATUTRow)

        Public Sub New()
            MyBase.New()
            Me.TableName = "TBL_STATUT"
            ' No key or uniqueness is declared on IDSTATUT, so the same status ID can appear
            ' twice, and every column allows DBNull.
            Me.Columns.Add("IDSTATUT", GetType(Integer))
            Me.Columns.Add("LIBELLE", GetType(String))
            Me.Columns.Add("TYPEDOC", GetType(String))
        End Sub

        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub

        ''' <summary>
        ''' Throws for an index outside the row range; the cast to TBL_STATUTRow holds because
        ''' NewRowFromBuilder builds every row.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As TBL_STATUTRow
            Get
                Return CType(Me.Rows(index), TBL_STATUTRow)
            End Get
        End Property

        ''' <summary>
        ''' Returns Nothing if the column name changes, because the lookup is by name on each call.
        ''' </summary>
        Public ReadOnly Property IDSTATUTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.Columns("IDSTATUT")
            End Get
        End Property

        Public ReadOnly Property LIBELLEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.Columns("LIBELLE")
            End Get
        End Property

        Public ReadOnly Property TYPEDOCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.Columns("TYPEDOC")
            End Get
        End Property

        ''' <summary>
        ''' The row comes back detached with all cells DBNull, and it is not in the table until
        ''' AddTBL_STATUTRow is called.
        ''' </summary>
        Public Function NewTBL_STATUTRow() As TBL_STATUTRow
            Return CType(Me.NewRow(), TBL_STATUTRow)
        End Function

        ''' <summary>
        ''' Fails if the row was already added to this or another table.
        ''' </summary>
        Public Overloads Sub AddTBL_STATUTRow(ByVal row As TBL_STATUTRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Clone and Copy call this override, so a copied status table keeps the
        ''' TBL_STATUTDataTable type.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TBL_STATUTDataTable()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Every row made by this table passes through here, which keeps the row casts in Item
            ' and NewTBL_STATUTRow valid.
            Return New TBL_STATUTRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            ' Reports TBL_STATUTRow to the DataTable base as the row type for the typed row arrays
            ' it builds.
            Return GetType(TBL_STATUTRow)
        End Function
    End Class

    Public Class TBL_STATUTRow
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' Friend keeps outside code from building rows directly; they must come from
        ''' NewTBL_STATUTRow.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property IDSTATUT() As Integer
            Get
                ' Throws InvalidCastException when IDSTATUT holds DBNull; test IsIDSTATUTNull
                ' before reading.
                Return CType(Me("IDSTATUT"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("IDSTATUT") = value
            End Set
        End Property

        Public Function IsIDSTATUTNull() As Boolean
            Return Me.IsNull("IDSTATUT")
        End Function

        Public Sub SetIDSTATUTNull()
            Me("IDSTATUT") = Global.System.Convert.DBNull
        End Sub

        Public Property LIBELLE() As String
            Get
                ' A DBNull LIBELLE also makes this CType throw rather than return Nothing, so
                ' check IsLIBELLENull first.
                Return CType(Me("LIBELLE"), String)
            End Get
            Set(ByVal value As String)
                Me("LIBELLE") = value
            End Set
        End Property

        Public Function IsLIBELLENull() As Boolean
            Return Me.IsNull("LIBELLE")
        End Function

        Public Sub SetLIBELLENull()
            ' After this, IsLIBELLENull returns True and the LIBELLE getter throws until a value
            ' is set again.
            Me("LIBELLE") = Global.System.Convert.DBNull
        End Sub

        Public Property TYPEDOC() As String
            Get
                ' Same rule as LIBELLE: guard with IsTYPEDOCNull, because a DBNull cell makes the
                ' conversion to String throw.
                Return CType(Me("TYPEDOC"), String)
            End Get
            Set(ByVal value As String)
                Me("TYPEDOC") = value
            End Set
        End Property

        Public Function IsTYPEDOCNull() As Boolean
            Return Me.IsNull("TYPEDOC")
        End Function

        Public Sub SetTYPEDOCNull()
            Me("TYPEDOC") = Global.System.Convert.DBNull
        End Sub
    End Class

End Class
