'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("dts_stat_req_evaluation_perCustomer"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class dts_stat_req_evaluation_perCustomer
    Inherits Global.System.Data.DataSet
    
    Private tableTBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMER As TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERDataTable
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMER")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERDataTable(ds.Tables("TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMER")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMER() As TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERDataTable
        Get
            Return Me.tableTBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMER
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As dts_stat_req_evaluation_perCustomer = CType(MyBase.Clone,dts_stat_req_evaluation_perCustomer)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMER")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERDataTable(ds.Tables("TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMER")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableTBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMER = CType(MyBase.Tables("TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMER"),TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMER) Is Nothing) Then
                Me.tableTBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMER.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "dts_stat_req_evaluation_perCustomer"
        Me.Prefix = ""
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableTBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMER = New TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERDataTable()
        MyBase.Tables.Add(Me.tableTBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMER)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMER() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As dts_stat_req_evaluation_perCustomer = New dts_stat_req_evaluation_perCustomer()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Try 
                Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                dsSchema.Write(s1)
                Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                    s2.SetLength(0)
                    schema.Write(s2)
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0
                        
                        Do While ((s1.Position <> s1.Length)  _
                                    AndAlso (s1.ReadByte = s2.ReadByte))
                            
                            
                        Loop
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If
                    
                Loop
            Finally
                If (Not (s1) Is Nothing) Then
                    s1.Close
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close
                End If
            End Try
        End If
        xs.Add(dsSchema)
        Return type
    End Function
    
    Public Delegate Sub TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERRowChangeEventHandler(ByVal sender As Object, ByVal e As TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnidclient As Global.System.Data.DataColumn
        
        Private columnCUSTOMER_CODE As Global.System.Data.DataColumn
        
        Private columnCUSTOMER_NAME As Global.System.Data.DataColumn
        
        Private columnNB_CMD_REQ As Global.System.Data.DataColumn
        
        Private columnNB_LINES As Global.System.Data.DataColumn
        
        Private columnNB_LINES_DELAYED As Global.System.Data.DataColumn
        
        Private columnPERCENTAGE_OF_LINES_DELAYED As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMER"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idclientColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidclient
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CUSTOMER_CODEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCUSTOMER_CODE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CUSTOMER_NAMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCUSTOMER_NAME
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NB_CMD_REQColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNB_CMD_REQ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NB_LINESColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNB_LINES
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NB_LINES_DELAYEDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNB_LINES_DELAYED
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PERCENTAGE_OF_LINES_DELAYEDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPERCENTAGE_OF_LINES_DELAYED
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERRow
            Get
                Return CType(Me.Rows(index),TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERRow)
            End Get
        End Property
        
        Public Event TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERRowChanging As TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERRowChangeEventHandler
        
        Public Event TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERRowChanged As TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERRowChangeEventHandler
        
        Public Event TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERRowDeleting As TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERRowChangeEventHandler
        
        Public Event TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERRowDeleted As TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddTBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERRow(ByVal row As TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddTBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERRow(ByVal idclient As Integer, ByVal CUSTOMER_CODE As String, ByVal CUSTOMER_NAME As String, ByVal NB_CMD_REQ As Integer, ByVal NB_LINES As Integer, ByVal NB_LINES_DELAYED As Integer, ByVal PERCENTAGE_OF_LINES_DELAYED As Decimal) As TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERRow
            Dim rowTBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERRow As TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERRow = CType(Me.NewRow,TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERRow)
            Dim columnValuesArray() As Object = New Object() {idclient, CUSTOMER_CODE, CUSTOMER_NAME, NB_CMD_REQ, NB_LINES, NB_LINES_DELAYED, PERCENTAGE_OF_LINES_DELAYED}
            rowTBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERRow)
            Return rowTBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERDataTable = CType(MyBase.Clone,TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnidclient = MyBase.Columns("idclient")
            Me.columnCUSTOMER_CODE = MyBase.Columns("CUSTOMER_CODE")
            Me.columnCUSTOMER_NAME = MyBase.Columns("CUSTOMER_NAME")
            Me.columnNB_CMD_REQ = MyBase.Columns("NB_CMD_REQ")
            Me.columnNB_LINES = MyBase.Columns("NB_LINES")
            Me.columnNB_LINES_DELAYED = MyBase.Columns("NB_LINES_DELAYED")
            Me.columnPERCENTAGE_OF_LINES_DELAYED = MyBase.Columns("PERCENTAGE_OF_LINES_DELAYED")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnidclient = New Global.System.Data.DataColumn("idclient", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidclient)
            Me.columnCUSTOMER_CODE = New Global.System.Data.DataColumn("CUSTOMER_CODE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCUSTOMER_CODE)
            Me.columnCUSTOMER_NAME = New Global.System.Data.DataColumn("CUSTOMER_NAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCUSTOMER_NAME)
            Me.columnNB_CMD_REQ = New Global.System.Data.DataColumn("NB_CMD_REQ", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNB_CMD_REQ)
            Me.columnNB_LINES = New Global.System.Data.DataColumn("NB_LINES", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNB_LINES)
            Me.columnNB_LINES_DELAYED = New Global.System.Data.DataColumn("NB_LINES_DELAYED", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNB_LINES_DELAYED)
            Me.columnPERCENTAGE_OF_LINES_DELAYED = New Global.System.Data.DataColumn("PERCENTAGE_OF_LINES_DELAYED", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENTAGE_OF_LINES_DELAYED)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewTBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERRow() As TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERRow
            Return CType(Me.NewRow,TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERRowChanged(Me, New TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERRowChangeEvent(CType(e.Row,TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERRowChanging(Me, New TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERRowChangeEvent(CType(e.Row,TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERRowDeleted(Me, New TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERRowChangeEvent(CType(e.Row,TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERRowDeleting(Me, New TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERRowChangeEvent(CType(e.Row,TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveTBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERRow(ByVal row As TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dts_stat_req_evaluation_perCustomer = New dts_stat_req_evaluation_perCustomer()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERRow
        Inherits Global.System.Data.DataRow
        
        Private tableTBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMER As TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMER = CType(Me.Table,TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idclient() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMER.idclientColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'idclient' dans la table 'TBL_STAT_REQ_LEADTIME_EVALUATION_P" & _
                            "ER_CUSTOMER' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMER.idclientColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CUSTOMER_CODE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMER.CUSTOMER_CODEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'CUSTOMER_CODE' dans la table 'TBL_STAT_REQ_LEADTIME_EVALUA" & _
                            "TION_PER_CUSTOMER' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMER.CUSTOMER_CODEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CUSTOMER_NAME() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMER.CUSTOMER_NAMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'CUSTOMER_NAME' dans la table 'TBL_STAT_REQ_LEADTIME_EVALU" & _
                            "ATION_PER_CUSTOMER' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMER.CUSTOMER_NAMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NB_CMD_REQ() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMER.NB_CMD_REQColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NB_CMD_REQ' dans la table 'TBL_STAT_REQ_LEADTIME_EVALUATI" & _
                            "ON_PER_CUSTOMER' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMER.NB_CMD_REQColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NB_LINES() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMER.NB_LINESColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NB_LINES' dans la table 'TBL_STAT_REQ_LEADTIME_EVALUATION" & _
                            "_PER_CUSTOMER' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMER.NB_LINESColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NB_LINES_DELAYED() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMER.NB_LINES_DELAYEDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NB_LINES_DELAYED' dans la table 'TBL_STAT_REQ_LEADTIME_EV" & _
                            "ALUATION_PER_CUSTOMER' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMER.NB_LINES_DELAYEDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PERCENTAGE_OF_LINES_DELAYED() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMER.PERCENTAGE_OF_LINES_DELAYEDColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PERCENTAGE_OF_LINES_DELAYED' dans la table 'TBL_STAT_REQ_" & _
                            "LEADTIME_EVALUATION_PER_CUSTOMER' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMER.PERCENTAGE_OF_LINES_DELAYEDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidclientNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMER.idclientColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidclientNull()
            Me(Me.tableTBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMER.idclientColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCUSTOMER_CODENull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMER.CUSTOMER_CODEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCUSTOMER_CODENull()
            Me(Me.tableTBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMER.CUSTOMER_CODEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCUSTOMER_NAMENull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMER.CUSTOMER_NAMEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCUSTOMER_NAMENull()
            Me(Me.tableTBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMER.CUSTOMER_NAMEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNB_CMD_REQNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMER.NB_CMD_REQColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNB_CMD_REQNull()
            Me(Me.tableTBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMER.NB_CMD_REQColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNB_LINESNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMER.NB_LINESColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNB_LINESNull()
            Me(Me.tableTBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMER.NB_LINESColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNB_LINES_DELAYEDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMER.NB_LINES_DELAYEDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNB_LINES_DELAYEDNull()
            Me(Me.tableTBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMER.NB_LINES_DELAYEDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPERCENTAGE_OF_LINES_DELAYEDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMER.PERCENTAGE_OF_LINES_DELAYEDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPERCENTAGE_OF_LINES_DELAYEDNull()
            Me(Me.tableTBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMER.PERCENTAGE_OF_LINES_DELAYEDColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As TBL_STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMERRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
