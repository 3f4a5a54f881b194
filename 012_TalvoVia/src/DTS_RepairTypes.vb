''' <summary>
''' Repair types (ID, VALEUR, RANG) of CONST_REPAIRTYPE, read by RSCache.
''' </summary>
<Global.System.Serializable()> _
Public Class DTS_RepairTypes
    Inherits Global.System.Data.DataSet

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "DTS_RepairTypes"
        ' Only one table is added, and the TBL_CONST_REPAIRTYPE property finds it under the name
        ' that the table's constructor sets.
        Me.Tables.Add(New TBL_CONST_REPAIRTYPEDataTable())
    End Sub

    ''' <summary>
    ''' Builds the tables, then reads the rows sent across (remoting).
    ''' </summary>
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        ' The typed table is created before the serialized content is read, so the data is loaded
        ' into a dataset that already has it.
        Me.New()
        Me.GetSerializationData(info, context)
    End Sub

    Public ReadOnly Property TBL_CONST_REPAIRTYPE() As TBL_CONST_REPAIRTYPEDataTable
        Get
            ' If no table named TBL_CONST_REPAIRTYPE is in the collection, the name lookup gives
            ' Nothing and the property returns Nothing.
            Return CType(Me.Tables("TBL_CONST_REPAIRTYPE"), TBL_CONST_REPAIRTYPEDataTable)
        End Get
    End Property

    <Global.System.Serializable()> _
    Public Class TBL_CONST_REPAIRTYPEDataTable
        Inherits Global.System.Data.TypedTableBase(Of TBL_CONST_REPAIRTYPERow)

        Public Sub New()
            MyBase.New()
            Me.TableName = "TBL_CONST_REPAIRTYPE"
            ' No primary key, unique constraint or AllowDBNull setting is added, so IDs may repeat
            ' and any field may hold DBNull; AddTBL_CONST_REPAIRTYPERow relies on the column order
            ' ID, VALEUR, RANG.
            Me.Columns.Add("ID", GetType(Integer))
            Me.Columns.Add("VALEUR", GetType(String))
            Me.Columns.Add("RANG", GetType(Integer))
        End Sub

        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As TBL_CONST_REPAIRTYPERow
            Get
                ' The index must lie between 0 and Rows.Count - 1, otherwise the row collection
                ' throws.
                Return CType(Me.Rows(index), TBL_CONST_REPAIRTYPERow)
            End Get
        End Property

        Public ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.Columns("ID")
            End Get
        End Property

        Public ReadOnly Property VALEURColumn() As Global.System.Data.DataColumn
            Get
                Return Me.Columns("VALEUR")
            End Get
        End Property

        Public ReadOnly Property RANGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.Columns("RANG")
            End Get
        End Property

        Public Function NewTBL_CONST_REPAIRTYPERow() As TBL_CONST_REPAIRTYPERow
            ' The new row stays detached until it is passed to an Add overload.
            Return CType(Me.NewRow(), TBL_CONST_REPAIRTYPERow)
        End Function

        Public Overloads Sub AddTBL_CONST_REPAIRTYPERow(ByVal row As TBL_CONST_REPAIRTYPERow)
            Me.Rows.Add(row)
        End Sub

        Public Overloads Function AddTBL_CONST_REPAIRTYPERow(ByVal ID As Integer, ByVal VALEUR As String, ByVal RANG As Integer) As TBL_CONST_REPAIRTYPERow
            Dim row As TBL_CONST_REPAIRTYPERow = Me.NewTBL_CONST_REPAIRTYPERow()
            ' Values are matched to columns by position in the constructor's column order: for ID
            ' 3, VALEUR "X" and RANG 2 the array is {3, "X", 2}.
            row.ItemArray = New Object() {ID, VALEUR, RANG}
            Me.Rows.Add(row)
            Return row
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            ' The base class uses this when it clones or copies the table, so the copy keeps the
            ' typed class.
            Return New TBL_CONST_REPAIRTYPEDataTable()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' This makes every row created by this table a TBL_CONST_REPAIRTYPERow, which the
            ' casts in Item and NewTBL_CONST_REPAIRTYPERow rely on.
            Return New TBL_CONST_REPAIRTYPERow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            ' This tells the base class which row type to use for the row arrays it creates.
            Return GetType(TBL_CONST_REPAIRTYPERow)
        End Function
    End Class

    Public Class TBL_CONST_REPAIRTYPERow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property ID() As Integer
            Get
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

        Public Property VALEUR() As String
            Get
                ' There is no DBNull check here, unlike NUMDOC in DTS_LastDocuments, so a null
                ' VALEUR throws InvalidCastException; call IsVALEURNull first.
                Return CType(Me("VALEUR"), String)
            End Get
            Set(ByVal value As String)
                Me("VALEUR") = value
            End Set
        End Property

        Public Function IsVALEURNull() As Boolean
            Return Me.IsNull("VALEUR")
        End Function

        Public Sub SetVALEURNull()
            Me("VALEUR") = Global.System.Convert.DBNull
        End Sub

        Public Property RANG() As Integer
            Get
                ' The same cast rule applies to RANG: a DBNull rank throws, so check IsRANGNull
                ' before reading it.
                Return CType(Me("RANG"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("RANG") = value
            End Set
        End Property

        Public Function IsRANGNull() As Boolean
            Return Me.IsNull("RANG")
        End Function

        Public Sub SetRANGNull()
            ' This is allowed because the column accepts DBNull; after it runs, RANG cannot be
            ' read until a value is set again.
            Me("RANG") = Global.System.Convert.DBNull
        End Sub
    End Class

End Class
