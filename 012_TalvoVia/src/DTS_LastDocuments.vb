''' <summary>
''' Documents last opened by a user (table LASTDOCUMENTS), read and saved by RSUser.
''' </summary>
<Global.System.Serializable()> _
Public Class DTS_LastDocuments
    Inherits Global.System.Data.DataSet

    ''' <summary>
    ''' The dataset starts with exactly one table of the typed class below, so the TBL_LASTDOCUMENTS
    ''' property finds it under the table name that class sets.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.DataSetName = "DTS_LastDocuments"
        Me.Tables.Add(New TBL_LASTDOCUMENTSDataTable())
    End Sub

    ''' <summary>
    ''' Builds the tables, then reads the rows sent across (remoting).
    ''' </summary>
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        ' The parameterless constructor runs first, so the typed table already exists when the
        ' serialized content is read into the dataset.
        Me.New()
        Me.GetSerializationData(info, context)
    End Sub

    Public ReadOnly Property TBL_LASTDOCUMENTS() As TBL_LASTDOCUMENTSDataTable
        Get
            ' The table is looked up by name on each call; if no table of that name is in the
            ' collection, the lookup gives Nothing and so does this property.
            Return CType(Me.Tables("TBL_LASTDOCUMENTS"), TBL_LASTDOCUMENTSDataTable)
        End Get
    End Property

    <Global.System.Serializable()> _
    Public Class TBL_LASTDOCUMENTSDataTable
        Inherits Global.System.Data.TypedTableBase(Of TBL_LASTDOCUMENTSRow)

        Public Sub New()
            MyBase.New()
            ' Columns are added in this order and nothing sets AllowDBNull, a primary key or a
            ' unique constraint, so every column accepts DBNull and duplicate IDs are not
            ' rejected; AddTBL_LASTDOCUMENTSRow relies on this order.
            Me.TableName = "TBL_LASTDOCUMENTS"
            Me.Columns.Add("ID", GetType(Integer))
            Me.Columns.Add("IDUSER", GetType(Integer))
            Me.Columns.Add("NUMDOC", GetType(String))
            Me.Columns.Add("DATEUPDATE", GetType(Date))
            Me.Columns.Add("IDSOUSTYPEDOC", GetType(Integer))
        End Sub

        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As TBL_LASTDOCUMENTSRow
            Get
                ' The cast holds because NewRowFromBuilder makes every row of this table a
                ' TBL_LASTDOCUMENTSRow; an index outside 0 to Rows.Count - 1 throws.
                Return CType(Me.Rows(index), TBL_LASTDOCUMENTSRow)
            End Get
        End Property

        Public ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.Columns("ID")
            End Get
        End Property

        Public ReadOnly Property IDUSERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.Columns("IDUSER")
            End Get
        End Property

        Public ReadOnly Property NUMDOCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.Columns("NUMDOC")
            End Get
        End Property

        Public ReadOnly Property DATEUPDATEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.Columns("DATEUPDATE")
            End Get
        End Property

        Public ReadOnly Property IDSOUSTYPEDOCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.Columns("IDSOUSTYPEDOC")
            End Get
        End Property

        Public Function NewTBL_LASTDOCUMENTSRow() As TBL_LASTDOCUMENTSRow
            ' The row returned has this table's columns but stays detached until one of the
            ' AddTBL_LASTDOCUMENTSRow overloads or Rows.Add puts it in the table.
            Return CType(Me.NewRow(), TBL_LASTDOCUMENTSRow)
        End Function

        Public Overloads Sub AddTBL_LASTDOCUMENTSRow(ByVal row As TBL_LASTDOCUMENTSRow)
            ' The row must come from this table's NewRow and must not already be in a table, or
            ' Rows.Add throws.
            Me.Rows.Add(row)
        End Sub

        Public Overloads Function AddTBL_LASTDOCUMENTSRow(ByVal ID As Integer, ByVal IDUSER As Integer, ByVal NUMDOC As String, ByVal DATEUPDATE As Date, ByVal IDSOUSTYPEDOC As Integer) As TBL_LASTDOCUMENTSRow
            Dim row As TBL_LASTDOCUMENTSRow = Me.NewTBL_LASTDOCUMENTSRow()
            ' ItemArray fills fields by position, so the array order must match the column order
            ' of the constructor; for example the third value, NUMDOC, goes into the third column.
            row.ItemArray = New Object() {ID, IDUSER, NUMDOC, DATEUPDATE, IDSOUSTYPEDOC}
            Me.Rows.Add(row)
            Return row
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            ' The base class's Clone and Copy build the new table through this, so a copy is again
            ' of this typed class.
            Return New TBL_LASTDOCUMENTSDataTable()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Every row the table creates goes through here, which is what lets the casts to
            ' TBL_LASTDOCUMENTSRow succeed.
            Return New TBL_LASTDOCUMENTSRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TBL_LASTDOCUMENTSRow)
        End Function
    End Class

    Public Class TBL_LASTDOCUMENTSRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property ID() As Integer
            Get
                ' CType throws InvalidCastException when the field holds DBNull, so callers check
                ' IsIDNull first; the same holds for IDUSER, DATEUPDATE and IDSOUSTYPEDOC.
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
            ' Storing DBNull is allowed because the column was created without AllowDBNull set to
            ' False.
            Me("ID") = Global.System.Convert.DBNull
        End Sub

        Public Property IDUSER() As Integer
            Get
                Return CType(Me("IDUSER"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("IDUSER") = value
            End Set
        End Property

        Public Function IsIDUSERNull() As Boolean
            Return Me.IsNull("IDUSER")
        End Function

        Public Sub SetIDUSERNull()
            Me("IDUSER") = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' "" for a document listed before it has a number (a new RFQ), which IsNUMDOCNull still tells.
        ''' </summary>
        Public Property NUMDOC() As String
            Get
                ' Testing for DBNull before the cast keeps this getter from throwing, unlike the
                ' other getters of this row.
                If Me.IsNUMDOCNull Then
                    Return String.Empty
                End If
                Return CType(Me("NUMDOC"), String)
            End Get
            Set(ByVal value As String)
                Me("NUMDOC") = value
            End Set
        End Property

        Public Function IsNUMDOCNull() As Boolean
            Return Me.IsNull("NUMDOC")
        End Function

        Public Sub SetNUMDOCNull()
            Me("NUMDOC") = Global.System.Convert.DBNull
        End Sub

        Public Property DATEUPDATE() As Date
            Get
                ' A DATEUPDATE set to DBNull makes this cast throw, so check IsDATEUPDATENull
                ' before reading it.
                Return CType(Me("DATEUPDATE"), Date)
            End Get
            Set(ByVal value As Date)
                Me("DATEUPDATE") = value
            End Set
        End Property

        Public Function IsDATEUPDATENull() As Boolean
            Return Me.IsNull("DATEUPDATE")
        End Function

        Public Sub SetDATEUPDATENull()
            Me("DATEUPDATE") = Global.System.Convert.DBNull
        End Sub

        Public Property IDSOUSTYPEDOC() As Integer
            Get
                Return CType(Me("IDSOUSTYPEDOC"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("IDSOUSTYPEDOC") = value
            End Set
        End Property

        Public Function IsIDSOUSTYPEDOCNull() As Boolean
            Return Me.IsNull("IDSOUSTYPEDOC")
        End Function

        Public Sub SetIDSOUSTYPEDOCNull()
            Me("IDSOUSTYPEDOC") = Global.System.Convert.DBNull
        End Sub
    End Class

End Class
