''' <summary>
''' Requisitions and deliveries between outlets per outlet code, loaded by RSFreeRequest through grid 2069.
''' </summary>
<Global.System.Serializable()> _
Public Class DTS_Stat_InterOutletAnalysis
    Inherits Global.System.Data.DataSet

    Public Sub New()
        MyBase.New()
        ' The dataset holds a single table; the dataset name is fixed here and the table name is
        ' fixed by the table's constructor.
        Me.DataSetName = "DTS_Stat_InterOutletAnalysis"
        Me.Tables.Add(New TBL_STAT_INTEROUTLETANALYSISDataTable())
    End Sub

    ''' <summary>
    ''' Builds the tables, then reads the rows sent across (remoting).
    ''' </summary>
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        ' The parameterless constructor runs first, so the table exists before the serialized
        ' content is read.
        Me.New()
        Me.GetSerializationData(info, context)
    End Sub

    Public ReadOnly Property TBL_STAT_INTEROUTLETANALYSIS() As TBL_STAT_INTEROUTLETANALYSISDataTable
        Get
            ' This returns Nothing when no table of that name is in the collection.
            Return CType(Me.Tables("TBL_STAT_INTEROUTLETANALYSIS"), TBL_STAT_INTEROUTLETANALYSISDataTable)
        End Get
    End Property

    <Global.System.Serializable()> _
    Public Class TBL_STAT_INTEROUTLETANALYSISDataTable
        Inherits Global.System.Data.TypedTableBase(Of TBL_STAT_INTEROUTLETANALYSISRow)

        Public Sub New()
            MyBase.New()
            Me.TableName = "TBL_STAT_INTEROUTLETANALYSIS"
            ' The first column is named in lower case, unlike the others, and the codeColumn and
            ' code members use that same spelling; no constraints are set, so every column accepts
            ' DBNull and codes may repeat.
            Me.Columns.Add("code", GetType(String))
            Me.Columns.Add("NBREQ", GetType(Integer))
            Me.Columns.Add("NBDN", GetType(Integer))
        End Sub

        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As TBL_STAT_INTEROUTLETANALYSISRow
            Get
                ' This throws when index is outside 0 to Rows.Count - 1.
                Return CType(Me.Rows(index), TBL_STAT_INTEROUTLETANALYSISRow)
            End Get
        End Property

        Public ReadOnly Property codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.Columns("code")
            End Get
        End Property

        Public ReadOnly Property NBREQColumn() As Global.System.Data.DataColumn
            Get
                Return Me.Columns("NBREQ")
            End Get
        End Property

        Public ReadOnly Property NBDNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.Columns("NBDN")
            End Get
        End Property

        Public Function NewTBL_STAT_INTEROUTLETANALYSISRow() As TBL_STAT_INTEROUTLETANALYSISRow
            ' This table has no Add overload that takes values, so a row is built here, filled
            ' through code, NBREQ and NBDN, and then passed to AddTBL_STAT_INTEROUTLETANALYSISRow.
            Return CType(Me.NewRow(), TBL_STAT_INTEROUTLETANALYSISRow)
        End Function

        Public Overloads Sub AddTBL_STAT_INTEROUTLETANALYSISRow(ByVal row As TBL_STAT_INTEROUTLETANALYSISRow)
            ' Rows.Add throws if the row already belongs to a table, this one included.
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            ' Clone and Copy create the new table through this override, so copies stay typed.
            Return New TBL_STAT_INTEROUTLETANALYSISDataTable()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Every row of this table is built here, which lets the cast in Item succeed.
            Return New TBL_STAT_INTEROUTLETANALYSISRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TBL_STAT_INTEROUTLETANALYSISRow)
        End Function
    End Class

    Public Class TBL_STAT_INTEROUTLETANALYSISRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property code() As String
            Get
                ' A DBNull in code makes this cast throw, so a missing code can only be detected
                ' through IscodeNull.
                Return CType(Me("code"), String)
            End Get
            Set(ByVal value As String)
                Me("code") = value
            End Set
        End Property

        Public Function IscodeNull() As Boolean
            Return Me.IsNull("code")
        End Function

        Public Sub SetcodeNull()
            Me("code") = Global.System.Convert.DBNull
        End Sub

        Public Property NBREQ() As Integer
            Get
                ' A count left as DBNull throws here instead of reading as 0; check IsNBREQNull,
                ' and IsNBDNNull for the delivery count, before reading.
                Return CType(Me("NBREQ"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("NBREQ") = value
            End Set
        End Property

        Public Function IsNBREQNull() As Boolean
            Return Me.IsNull("NBREQ")
        End Function

        Public Sub SetNBREQNull()
            Me("NBREQ") = Global.System.Convert.DBNull
        End Sub

        Public Property NBDN() As Integer
            Get
                ' The same rule as NBREQ applies: the cast has no DBNull fallback.
                Return CType(Me("NBDN"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("NBDN") = value
            End Set
        End Property

        Public Function IsNBDNNull() As Boolean
            Return Me.IsNull("NBDN")
        End Function

        Public Sub SetNBDNNull()
            ' Setting DBNull is allowed because no column of this table refuses nulls.
            Me("NBDN") = Global.System.Convert.DBNull
        End Sub
    End Class

End Class
