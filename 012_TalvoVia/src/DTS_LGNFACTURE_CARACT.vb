''' <summary>
''' Characteristics of the lines of a customer invoice (table LGNFACTURE_CARACT),
''' loaded and saved by CCustomerInvoice through a CDataSetAdapter.
''' </summary>
<Global.System.Serializable()> _
Public Class DTS_LGNFACTURE_CARACT
    Inherits Global.System.Data.DataSet

    ''' <summary>
    ''' Builds the typed dataset with its single table. Every table lookup below depends on that
    ''' table being added here.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.DataSetName = "DTS_LGNFACTURE_CARACT"
        Me.Tables.Add(New TBL_LGNFACTURE_CARACTDataTable())
    End Sub

    ''' <summary>
    ''' Builds the tables, then reads the rows sent across (remoting).
    ''' </summary>
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        ' Chaining to the parameterless constructor first means the typed table exists under its
        ' expected name before the serialized data is read.
        Me.New()
        Me.GetSerializationData(info, context)
    End Sub

    Public ReadOnly Property TBL_LGNFACTURE_CARACT() As TBL_LGNFACTURE_CARACTDataTable
        Get
            ' The name must match the TableName set in the table constructor. A missing table
            ' gives Nothing, and a table of another type makes CType throw.
            Return CType(Me.Tables("TBL_LGNFACTURE_CARACT"), TBL_LGNFACTURE_CARACTDataTable)
        End Get
    End Property

    <Global.System.Serializable()> _
    Public Class TBL_LGNFACTURE_CARACTDataTable
        Inherits Global.System.Data.TypedTableBase(Of TBL_LGNFACTURE_CARACTRow)

        Public Sub New()
            MyBase.New()
            Me.TableName = "TBL_LGNFACTURE_CARACT"
            ' All four columns accept DBNull by default. No primary key is set, so rows with the
            ' same ID are all accepted.
            Me.Columns.Add("ID", GetType(Integer))
            Me.Columns.Add("IDLGNFACTURE", GetType(Integer))
            Me.Columns.Add("CARACT", GetType(String))
            Me.Columns.Add("CONTENU", GetType(String))
        End Sub

        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            ' The DataTable serialization constructor restores the name and columns from info,
            ' which is why the column setup above is not repeated here.
            MyBase.New(info, context)
        End Sub

        ''' <summary>
        ''' Valid indexes run from 0 to Rows.Count - 1. Any other index throws
        ''' IndexOutOfRangeException.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As TBL_LGNFACTURE_CARACTRow
            Get
                Return CType(Me.Rows(index), TBL_LGNFACTURE_CARACTRow)
            End Get
        End Property

        ''' <summary>
        ''' Each column accessor looks its column up by name and returns Nothing if that column is
        ''' absent.
        ''' </summary>
        Public ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.Columns("ID")
            End Get
        End Property

        Public ReadOnly Property IDLGNFACTUREColumn() As Global.System.Data.DataColumn
            Get
                Return Me.Columns("IDLGNFACTURE")
            End Get
        End Property

        Public ReadOnly Property CARACTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.Columns("CARACT")
            End Get
        End Property

        Public ReadOnly Property CONTENUColumn() As Global.System.Data.DataColumn
            Get
                Return Me.Columns("CONTENU")
            End Get
        End Property

        Public Function NewTBL_LGNFACTURE_CARACTRow() As TBL_LGNFACTURE_CARACTRow
            ' NewRow creates its row through NewRowFromBuilder, so the cast always succeeds. The
            ' row stays detached until AddTBL_LGNFACTURE_CARACTRow is called.
            Return CType(Me.NewRow(), TBL_LGNFACTURE_CARACTRow)
        End Function

        Public Overloads Sub AddTBL_LGNFACTURE_CARACTRow(ByVal row As TBL_LGNFACTURE_CARACTRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' DataTable calls this when it copies or clones the table, so those copies keep the typed
        ''' class.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TBL_LGNFACTURE_CARACTDataTable()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TBL_LGNFACTURE_CARACTRow(builder)
        End Function

        ''' <summary>
        ''' DataTable uses this type when it builds row arrays, such as the results of Select.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TBL_LGNFACTURE_CARACTRow)
        End Function
    End Class

    Public Class TBL_LGNFACTURE_CARACTRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property ID() As Integer
            Get
                ' Reading a DBNull value makes CType throw InvalidCastException, so callers check
                ' IsIDNull first. The same holds for every property of this row.
                Return CType(Me("ID"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ID") = value
            End Set
        End Property

        Public Function IsIDNull() As Boolean
            Return Me.IsNull("ID")
        End Function

        Public Sub SetIDNull()
            ' Convert.DBNull is DBNull.Value, so after this call IsIDNull returns True.
            Me("ID") = Global.System.Convert.DBNull
        End Sub

        Public Property IDLGNFACTURE() As Integer
            Get
                Return CType(Me("IDLGNFACTURE"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("IDLGNFACTURE") = value
            End Set
        End Property

        Public Function IsIDLGNFACTURENull() As Boolean
            Return Me.IsNull("IDLGNFACTURE")
        End Function

        Public Sub SetIDLGNFACTURENull()
            Me("IDLGNFACTURE") = Global.System.Convert.DBNull
        End Sub

        Public Property CARACT() As String
            Get
                ' CType of DBNull to String also throws, so IsCARACTNull guards this getter as
                ' well.
                Return CType(Me("CARACT"), String)
            End Get
            Set(ByVal value As String)
                Me("CARACT") = value
            End Set
        End Property

        Public Function IsCARACTNull() As Boolean
            Return Me.IsNull("CARACT")
        End Function

        Public Sub SetCARACTNull()
            Me("CARACT") = Global.System.Convert.DBNull
        End Sub

        Public Property CONTENU() As String
            Get
                Return CType(Me("CONTENU"), String)
            End Get
            Set(ByVal value As String)
                ' Assigning Nothing stores DBNull, so after that assignment IsCONTENUNull returns
                ' True.
                Me("CONTENU") = value
            End Set
        End Property

        Public Function IsCONTENUNull() As Boolean
            Return Me.IsNull("CONTENU")
        End Function

        Public Sub SetCONTENUNull()
            Me("CONTENU") = Global.System.Convert.DBNull
        End Sub
    End Class

End Class
