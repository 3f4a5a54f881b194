''' <summary>
''' Sites (ID, CODE, NAME) for the WPF site pickers, filled by CSite.getListeWPF.
''' </summary>
<Global.System.Serializable()> _
Public Class dts_sites_wpf
    Inherits Global.System.Data.DataSet

    ''' <summary>
    ''' The table is added under the name "DataTable1", the only key the DataTable1 property uses to
    ''' find it again.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.DataSetName = "dts_sites_wpf"
        Me.Tables.Add(New DataTable1DataTable())
    End Sub

    ''' <summary>
    ''' Builds the tables, then reads the rows sent across (remoting).
    ''' </summary>
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        ' The typed table is added before GetSerializationData reads the stream, so the incoming
        ' content lands beside a table that already has the expected name and columns.
        Me.New()
        Me.GetSerializationData(info, context)
    End Sub

    Public ReadOnly Property DataTable1() As DataTable1DataTable
        Get
            ' Gives Nothing when no table has this name, so a caller that reads rows straight away
            ' gets a NullReferenceException instead.
            Return CType(Me.Tables("DataTable1"), DataTable1DataTable)
        End Get
    End Property

    ''' <summary>
    ''' TypedTableBase(Of DataTable1Row) makes the table enumerable as DataTable1Row, so For Each
    ''' and LINQ see typed rows; the DataTable1DataTable nested in dts_stores_wpf is a separate type
    ''' and cannot be used in its place.
    ''' </summary>
    <Global.System.Serializable()> _
    Public Class DataTable1DataTable
        Inherits Global.System.Data.TypedTableBase(Of DataTable1Row)

        Public Sub New()
            MyBase.New()
            Me.TableName = "DataTable1"
            ' No primary key is set, so two rows may share an ID and Rows.Find cannot be used; all
            ' three columns accept DBNull.
            Me.Columns.Add("ID", GetType(Integer))
            Me.Columns.Add("CODE", GetType(String))
            Me.Columns.Add("NAME", GetType(String))
        End Sub

        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub

        ''' <summary>
        ''' An index outside 0 to Rows.Count - 1 throws; the cast holds because NewRowFromBuilder
        ''' only builds DataTable1Row objects.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As DataTable1Row
            Get
                Return CType(Me.Rows(index), DataTable1Row)
            End Get
        End Property

        ''' <summary>
        ''' The column properties look the column up by name on each call and return Nothing if it
        ''' was renamed.
        ''' </summary>
        Public ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.Columns("ID")
            End Get
        End Property

        Public ReadOnly Property CODEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.Columns("CODE")
            End Get
        End Property

        Public ReadOnly Property NAMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.Columns("NAME")
            End Get
        End Property

        ''' <summary>
        ''' The new row is detached, with every cell DBNull, until AddDataTable1Row attaches it.
        ''' </summary>
        Public Function NewDataTable1Row() As DataTable1Row
            Return CType(Me.NewRow(), DataTable1Row)
        End Function

        ''' <summary>
        ''' Rows.Add throws if the row already belongs to a table.
        ''' </summary>
        Public Overloads Sub AddDataTable1Row(ByVal row As DataTable1Row)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DataTable1DataTable()
        End Function

        ''' <summary>
        ''' Every row this table creates through NewRow is built here, which is what makes the casts
        ''' to DataTable1Row valid.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DataTable1Row(builder)
        End Function

        ''' <summary>
        ''' Tells the DataTable base which row class to use for the typed row arrays it creates.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DataTable1Row)
        End Function
    End Class

    Public Class DataTable1Row
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' Friend, so code outside the assembly gets rows only through NewDataTable1Row.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property ID() As Integer
            Get
                ' CType throws InvalidCastException when the cell holds DBNull, as on a new row
                ' whose ID was never set; call IsIDNull first.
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
            ' Writes DBNull, after which IsIDNull returns True and the ID getter throws.
            Me("ID") = Global.System.Convert.DBNull
        End Sub

        Public Property CODE() As String
            Get
                ' VB's CType from DBNull to String also throws, so an unset CODE does not read as
                ' Nothing; check IsCODENull first.
                Return CType(Me("CODE"), String)
            End Get
            Set(ByVal value As String)
                Me("CODE") = value
            End Set
        End Property

        Public Function IsCODENull() As Boolean
            Return Me.IsNull("CODE")
        End Function

        Public Sub SetCODENull()
            Me("CODE") = Global.System.Convert.DBNull
        End Sub

        Public Property NAME() As String
            Get
                Return CType(Me("NAME"), String)
            End Get
            Set(ByVal value As String)
                Me("NAME") = value
            End Set
        End Property

        Public Function IsNAMENull() As Boolean
            Return Me.IsNull("NAME")
        End Function

        Public Sub SetNAMENull()
            Me("NAME") = Global.System.Convert.DBNull
        End Sub
    End Class

End Class
