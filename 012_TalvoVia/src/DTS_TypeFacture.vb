''' <summary>
''' Invoice types (ID, NOM) of one CONST_TYPEFACTURE* table, read by RSCache.
''' </summary>
<Global.System.Serializable()> _
Public Class DTS_TypeFacture
    Inherits Global.System.Data.DataSet

    Public Sub New()
        MyBase.New()
        ' The dataset holds one table only; the property lookup depends on the name set here and
        ' on the table name set by the table's constructor.
        Me.DataSetName = "DTS_TypeFacture"
        Me.Tables.Add(New TBL_CONST_TYPEFACTUREDataTable())
    End Sub

    ''' <summary>
    ''' Builds the tables, then reads the rows sent across (remoting).
    ''' </summary>
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        ' The typed table is created before the serialized content is read into the dataset.
        Me.New()
        Me.GetSerializationData(info, context)
    End Sub

    Public ReadOnly Property TBL_CONST_TYPEFACTURE() As TBL_CONST_TYPEFACTUREDataTable
        Get
            ' This gives Nothing if no table named TBL_CONST_TYPEFACTURE is present.
            Return CType(Me.Tables("TBL_CONST_TYPEFACTURE"), TBL_CONST_TYPEFACTUREDataTable)
        End Get
    End Property

    <Global.System.Serializable()> _
    Public Class TBL_CONST_TYPEFACTUREDataTable
        Inherits Global.System.Data.TypedTableBase(Of TBL_CONST_TYPEFACTURERow)

        Public Sub New()
            MyBase.New()
            Me.TableName = "TBL_CONST_TYPEFACTURE"
            ' There are two columns, ID then NOM, with no primary key or AllowDBNull setting, so
            ' duplicate IDs and DBNull values are accepted.
            Me.Columns.Add("ID", GetType(Integer))
            Me.Columns.Add("NOM", GetType(String))
        End Sub

        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As TBL_CONST_TYPEFACTURERow
            Get
                ' An index outside 0 to Rows.Count - 1 throws.
                Return CType(Me.Rows(index), TBL_CONST_TYPEFACTURERow)
            End Get
        End Property

        Public ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.Columns("ID")
            End Get
        End Property

        Public ReadOnly Property NOMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.Columns("NOM")
            End Get
        End Property

        Public Function NewTBL_CONST_TYPEFACTURERow() As TBL_CONST_TYPEFACTURERow
            ' The row returned is detached, so it is not counted in Rows until it is added.
            Return CType(Me.NewRow(), TBL_CONST_TYPEFACTURERow)
        End Function

        Public Overloads Sub AddTBL_CONST_TYPEFACTURERow(ByVal row As TBL_CONST_TYPEFACTURERow)
            Me.Rows.Add(row)
        End Sub

        Public Overloads Function AddTBL_CONST_TYPEFACTURERow(ByVal ID As Integer, ByVal NOM As String) As TBL_CONST_TYPEFACTURERow
            Dim row As TBL_CONST_TYPEFACTURERow = Me.NewTBL_CONST_TYPEFACTURERow()
            ' ID and NOM are placed by position, matching the column order of the constructor: ID
            ' 4 with NOM "A" becomes {4, "A"}.
            row.ItemArray = New Object() {ID, NOM}
            Me.Rows.Add(row)
            Return row
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            ' This lets the base class's Clone and Copy produce a table of this typed class.
            Return New TBL_CONST_TYPEFACTUREDataTable()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Each row the table creates is of the typed row class, which the casts in Item and
            ' NewTBL_CONST_TYPEFACTURERow need.
            Return New TBL_CONST_TYPEFACTURERow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TBL_CONST_TYPEFACTURERow)
        End Function
    End Class

    Public Class TBL_CONST_TYPEFACTURERow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property ID() As Integer
            Get
                ' CType fails on DBNull with InvalidCastException, so IsIDNull tells whether the
                ' ID can be read.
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
            Me("ID") = Global.System.Convert.DBNull
        End Sub

        Public Property NOM() As String
            Get
                ' NOM has no fallback for DBNull either, so a type without a name throws here;
                ' check IsNOMNull first.
                Return CType(Me("NOM"), String)
            End Get
            Set(ByVal value As String)
                Me("NOM") = value
            End Set
        End Property

        Public Function IsNOMNull() As Boolean
            Return Me.IsNull("NOM")
        End Function

        Public Sub SetNOMNull()
            ' After this runs, NOM cannot be read until a value is set again.
            Me("NOM") = Global.System.Convert.DBNull
        End Sub
    End Class

End Class
